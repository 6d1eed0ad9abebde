''' <summary>
''' The residential series window; debug mode shows its pressure difference.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmSeries_Residential
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dPLabel = New System.Windows.Forms.Label()
        Me.dP = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.dPLabel.Location = New System.Drawing.Point(10, 10)
        Me.dPLabel.Name = "dPLabel"
        Me.dPLabel.Text = "dP"
        Me.dPLabel.Visible = False
        Me.Controls.Add(Me.dPLabel)
        Me.dP.Location = New System.Drawing.Point(10, 40)
        Me.dP.Name = "dP"
        Me.dP.Text = "0"
        Me.dP.Visible = False
        Me.Controls.Add(Me.dP)
        Me.ClientSize = New System.Drawing.Size(240, 70)
        Me.Name = "frmSeries_Residential"
        Me.Text = "Residential Series"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Both start hidden: dP holds the value and dPLabel holds its caption.
    ''' </summary>
    Friend WithEvents dPLabel As System.Windows.Forms.Label
    Friend WithEvents dP As System.Windows.Forms.Label

End Class
