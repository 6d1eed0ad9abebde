''' <summary>
''' The alarm window; the Configuration Page closes it and clicks its stage reset buttons.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmAlarms
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ResetStage1Button = New System.Windows.Forms.Button()
        Me.ResetStage2Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ResetStage1Button.Location = New System.Drawing.Point(10, 10)
        Me.ResetStage1Button.AutoSize = True
        Me.ResetStage1Button.Name = "ResetStage1Button"
        Me.ResetStage1Button.Text = "Reset Stage 1"
        Me.Controls.Add(Me.ResetStage1Button)
        Me.ResetStage2Button.Location = New System.Drawing.Point(10, 40)
        Me.ResetStage2Button.AutoSize = True
        Me.ResetStage2Button.Name = "ResetStage2Button"
        Me.ResetStage2Button.Text = "Reset Stage 2"
        Me.Controls.Add(Me.ResetStage2Button)
        Me.ClientSize = New System.Drawing.Size(240, 70)
        Me.Name = "frmAlarms"
        Me.Text = "Alarms"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Friend lets other forms in this assembly reach the button, and WithEvents lets Handles
    ''' clauses attach to it.
    ''' </summary>
    Friend WithEvents ResetStage1Button As System.Windows.Forms.Button
    ''' <summary>
    ''' InitializeComponent places it 30 pixels below the Stage 1 button.
    ''' </summary>
    Friend WithEvents ResetStage2Button As System.Windows.Forms.Button

End Class
