''' <summary>
''' The "Please wait" window of the firmware update; its bar follows FirmTimeCount up to 28.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmExportDatalogPopUp
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WaitLabel = New System.Windows.Forms.Label()
        Me.WaitProgressBar = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        Me.WaitLabel.Location = New System.Drawing.Point(10, 10)
        Me.WaitLabel.Name = "WaitLabel"
        Me.WaitLabel.Size = New System.Drawing.Size(220, 20)
        Me.WaitLabel.Text = "Please wait"
        Me.Controls.Add(Me.WaitLabel)
        Me.WaitProgressBar.Location = New System.Drawing.Point(10, 35)
        Me.WaitProgressBar.Maximum = 28
        Me.WaitProgressBar.Name = "WaitProgressBar"
        Me.WaitProgressBar.Size = New System.Drawing.Size(220, 20)
        Me.Controls.Add(Me.WaitProgressBar)
        Me.ClientSize = New System.Drawing.Size(240, 65)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmExportDatalogPopUp"
        Me.Text = "Please wait"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents WaitLabel As System.Windows.Forms.Label
    Friend WithEvents WaitProgressBar As System.Windows.Forms.ProgressBar

    Public Sub UpdateForm()
        ' Math.Min keeps a FirmTimeCount past 28 from exceeding Maximum, since ProgressBar.Value
        ' throws on values beyond it.
        WaitProgressBar.Value = Math.Min(FirmTimeCount, WaitProgressBar.Maximum)
    End Sub

End Class
