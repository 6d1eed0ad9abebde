''' <summary>
''' The pool room control window; the Configuration Page clicks its BAPI-Stat 4 set-up button.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmPoolRoomControl
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ConfigureBAPISTAT4Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ConfigureBAPISTAT4Button.Location = New System.Drawing.Point(10, 10)
        Me.ConfigureBAPISTAT4Button.AutoSize = True
        Me.ConfigureBAPISTAT4Button.Name = "ConfigureBAPISTAT4Button"
        Me.ConfigureBAPISTAT4Button.Text = "Configure BAPI-Stat 4"
        Me.Controls.Add(Me.ConfigureBAPISTAT4Button)
        Me.ClientSize = New System.Drawing.Size(240, 60)
        Me.Name = "frmPoolRoomControl"
        Me.Text = "Pool Room Control"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' It starts visible, and AutoSize fits it to its caption.
    ''' </summary>
    Friend WithEvents ConfigureBAPISTAT4Button As System.Windows.Forms.Button

End Class
