''' <summary>
''' The stage 2 refrigeration graph window; debug mode shows its refrigerant difference.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmGraphRefrigerationStage2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkRefDiff1 = New System.Windows.Forms.CheckBox()
        Me.RefDiff1 = New System.Windows.Forms.Label()
        Me.UnitsLabel5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.chkRefDiff1.Location = New System.Drawing.Point(10, 10)
        Me.chkRefDiff1.AutoSize = True
        Me.chkRefDiff1.Name = "chkRefDiff1"
        Me.chkRefDiff1.Text = "Ref Diff 1"
        Me.chkRefDiff1.Visible = False
        Me.Controls.Add(Me.chkRefDiff1)
        Me.RefDiff1.Location = New System.Drawing.Point(10, 40)
        Me.RefDiff1.Name = "RefDiff1"
        Me.RefDiff1.Text = "0"
        Me.RefDiff1.Visible = False
        Me.Controls.Add(Me.RefDiff1)
        Me.UnitsLabel5.Location = New System.Drawing.Point(10, 70)
        Me.UnitsLabel5.Name = "UnitsLabel5"
        Me.UnitsLabel5.Text = "F"
        Me.UnitsLabel5.Visible = False
        Me.Controls.Add(Me.UnitsLabel5)
        Me.ClientSize = New System.Drawing.Size(240, 100)
        Me.Name = "frmGraphRefrigerationStage2"
        Me.Text = "Refrigeration Stage 2"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' All three start hidden: RefDiff1 holds the difference, UnitsLabel5 its unit, and the
    ''' checkbox its choice.
    ''' </summary>
    Friend WithEvents chkRefDiff1 As System.Windows.Forms.CheckBox
    Friend WithEvents RefDiff1 As System.Windows.Forms.Label
    Friend WithEvents UnitsLabel5 As System.Windows.Forms.Label

End Class
