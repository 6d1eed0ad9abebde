''' <summary>
''' The setpoint control window; a model series preset closes it.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmSetpointControl
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ClientSize = New System.Drawing.Size(240, 60)
        Me.Name = "frmSetpointControl"
        Me.Text = "Setpoint Control"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
