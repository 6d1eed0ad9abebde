''' <summary>
''' The commercial W series window; debug mode shows its pressure differences.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmSeries_ComW
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dP1Label = New System.Windows.Forms.Label()
        Me.dP1 = New System.Windows.Forms.Label()
        Me.dP2Label = New System.Windows.Forms.Label()
        Me.dP2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.dP1Label.Location = New System.Drawing.Point(10, 10)
        Me.dP1Label.Name = "dP1Label"
        Me.dP1Label.Text = "dP1"
        Me.dP1Label.Visible = False
        Me.Controls.Add(Me.dP1Label)
        Me.dP1.Location = New System.Drawing.Point(10, 40)
        Me.dP1.Name = "dP1"
        Me.dP1.Text = "0"
        Me.dP1.Visible = False
        Me.Controls.Add(Me.dP1)
        Me.dP2Label.Location = New System.Drawing.Point(10, 70)
        Me.dP2Label.Name = "dP2Label"
        Me.dP2Label.Text = "dP2"
        Me.dP2Label.Visible = False
        Me.Controls.Add(Me.dP2Label)
        Me.dP2.Location = New System.Drawing.Point(10, 100)
        Me.dP2.Name = "dP2"
        Me.dP2.Text = "0"
        Me.dP2.Visible = False
        Me.Controls.Add(Me.dP2)
        Me.ClientSize = New System.Drawing.Size(240, 130)
        Me.Name = "frmSeries_ComW"
        Me.Text = "Commercial W Series"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' All four start hidden: dP1 and dP2 hold the values, and the two Label fields hold their
    ''' captions.
    ''' </summary>
    Friend WithEvents dP1Label As System.Windows.Forms.Label
    Friend WithEvents dP1 As System.Windows.Forms.Label
    Friend WithEvents dP2Label As System.Windows.Forms.Label
    Friend WithEvents dP2 As System.Windows.Forms.Label

End Class
