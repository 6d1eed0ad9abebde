''' <summary>
''' The vapor lines graph window; debug mode shows its EEV 2 vapor line.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmGraphVaporLines
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.EEV2VaporLineChkBox = New System.Windows.Forms.CheckBox()
        Me.EEV2VaporLine = New System.Windows.Forms.Label()
        Me.UnitsLabel4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.EEV2VaporLineChkBox.Location = New System.Drawing.Point(10, 10)
        Me.EEV2VaporLineChkBox.AutoSize = True
        Me.EEV2VaporLineChkBox.Name = "EEV2VaporLineChkBox"
        Me.EEV2VaporLineChkBox.Text = "EEV2 Vapor Line"
        Me.EEV2VaporLineChkBox.Visible = False
        Me.Controls.Add(Me.EEV2VaporLineChkBox)
        Me.EEV2VaporLine.Location = New System.Drawing.Point(10, 40)
        Me.EEV2VaporLine.Name = "EEV2VaporLine"
        Me.EEV2VaporLine.Text = "0"
        Me.EEV2VaporLine.Visible = False
        Me.Controls.Add(Me.EEV2VaporLine)
        Me.UnitsLabel4.Location = New System.Drawing.Point(10, 70)
        Me.UnitsLabel4.Name = "UnitsLabel4"
        Me.UnitsLabel4.Text = "F"
        Me.UnitsLabel4.Visible = False
        Me.Controls.Add(Me.UnitsLabel4)
        Me.ClientSize = New System.Drawing.Size(240, 100)
        Me.Name = "frmGraphVaporLines"
        Me.Text = "Vapor Lines"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' All three start hidden: EEV2VaporLine holds the value, UnitsLabel4 its unit, and the
    ''' checkbox its choice.
    ''' </summary>
    Friend WithEvents EEV2VaporLineChkBox As System.Windows.Forms.CheckBox
    Friend WithEvents EEV2VaporLine As System.Windows.Forms.Label
    Friend WithEvents UnitsLabel4 As System.Windows.Forms.Label

End Class
