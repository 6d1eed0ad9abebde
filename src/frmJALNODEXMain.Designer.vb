<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJALNODEXMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MODBUSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebugModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Water_LinesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaterLinesGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WattnodePowerMeterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeakDetectorGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputPowerGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectionPanel = New System.Windows.Forms.Panel()
        Me.PortBox = New System.Windows.Forms.ComboBox()
        Me.ConnectButton = New LinkButton()
        Me.ParametersLED = New System.Windows.Forms.PictureBox()
        Me.ManualOverrideButton = New System.Windows.Forms.CheckBox()
        Me.TimerStateLabel = New System.Windows.Forms.Label()
        Me.rxstatelabel = New System.Windows.Forms.Label()
        Me.LinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ConnectionPanel.SuspendLayout()
        CType(Me.ParametersLED, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationToolStripMenuItem, Me.MODBUSToolStripMenuItem, Me.DebugModeToolStripMenuItem, Me.Water_LinesToolStripMenuItem, Me.WaterLinesGraphToolStripMenuItem, Me.WattnodePowerMeterToolStripMenuItem, Me.LeakDetectorGraphToolStripMenuItem, Me.InputPowerGraphToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'MODBUSToolStripMenuItem
        '
        Me.MODBUSToolStripMenuItem.Name = "MODBUSToolStripMenuItem"
        Me.MODBUSToolStripMenuItem.Text = "MODBUS"
        '
        'DebugModeToolStripMenuItem
        '
        Me.DebugModeToolStripMenuItem.Name = "DebugModeToolStripMenuItem"
        Me.DebugModeToolStripMenuItem.Text = "Debug Mode"
        Me.DebugModeToolStripMenuItem.Visible = False
        '
        'Water_LinesToolStripMenuItem
        '
        Me.Water_LinesToolStripMenuItem.Name = "Water_LinesToolStripMenuItem"
        Me.Water_LinesToolStripMenuItem.Text = "Water Lines"
        Me.Water_LinesToolStripMenuItem.Visible = False
        '
        'WaterLinesGraphToolStripMenuItem
        '
        Me.WaterLinesGraphToolStripMenuItem.Name = "WaterLinesGraphToolStripMenuItem"
        Me.WaterLinesGraphToolStripMenuItem.Text = "Water Lines Graph"
        Me.WaterLinesGraphToolStripMenuItem.Visible = False
        '
        'WattnodePowerMeterToolStripMenuItem
        '
        Me.WattnodePowerMeterToolStripMenuItem.Name = "WattnodePowerMeterToolStripMenuItem"
        Me.WattnodePowerMeterToolStripMenuItem.Text = "Wattnode Power Meter"
        Me.WattnodePowerMeterToolStripMenuItem.Visible = False
        '
        'LeakDetectorGraphToolStripMenuItem
        '
        Me.LeakDetectorGraphToolStripMenuItem.Name = "LeakDetectorGraphToolStripMenuItem"
        Me.LeakDetectorGraphToolStripMenuItem.Text = "Leak Detector Graph"
        Me.LeakDetectorGraphToolStripMenuItem.Visible = False
        '
        'InputPowerGraphToolStripMenuItem
        '
        Me.InputPowerGraphToolStripMenuItem.Name = "InputPowerGraphToolStripMenuItem"
        Me.InputPowerGraphToolStripMenuItem.Text = "Input Power Graph"
        Me.InputPowerGraphToolStripMenuItem.Visible = False
        '
        'ConnectionPanel
        '
        Me.ConnectionPanel.Controls.Add(Me.PortBox)
        Me.ConnectionPanel.Controls.Add(Me.ConnectButton)
        Me.ConnectionPanel.Controls.Add(Me.ParametersLED)
        Me.ConnectionPanel.Controls.Add(Me.ManualOverrideButton)
        Me.ConnectionPanel.Controls.Add(Me.TimerStateLabel)
        Me.ConnectionPanel.Controls.Add(Me.rxstatelabel)
        Me.ConnectionPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ConnectionPanel.Name = "ConnectionPanel"
        Me.ConnectionPanel.Size = New System.Drawing.Size(900, 32)
        '
        'PortBox
        '
        Me.PortBox.Location = New System.Drawing.Point(6, 5)
        Me.PortBox.Name = "PortBox"
        Me.PortBox.Size = New System.Drawing.Size(200, 21)
        '
        'ConnectButton
        '
        Me.ConnectButton.Location = New System.Drawing.Point(212, 4)
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(90, 23)
        Me.ConnectButton.Text = "Connect"
        '
        'ParametersLED
        '
        Me.ParametersLED.Image = My.Resources.Resources.green_16
        Me.ParametersLED.Location = New System.Drawing.Point(308, 8)
        Me.ParametersLED.Name = "ParametersLED"
        Me.ParametersLED.Size = New System.Drawing.Size(16, 16)
        '
        'ManualOverrideButton
        '
        Me.ManualOverrideButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.ManualOverrideButton.Enabled = False
        Me.ManualOverrideButton.Location = New System.Drawing.Point(332, 4)
        Me.ManualOverrideButton.Name = "ManualOverrideButton"
        Me.ManualOverrideButton.Size = New System.Drawing.Size(110, 23)
        Me.ManualOverrideButton.Text = "Manual Override"
        '
        'TimerStateLabel
        '
        Me.TimerStateLabel.Location = New System.Drawing.Point(450, 9)
        Me.TimerStateLabel.Name = "TimerStateLabel"
        Me.TimerStateLabel.Size = New System.Drawing.Size(40, 15)
        Me.TimerStateLabel.Visible = False
        '
        'rxstatelabel
        '
        Me.rxstatelabel.Location = New System.Drawing.Point(496, 9)
        Me.rxstatelabel.Name = "rxstatelabel"
        Me.rxstatelabel.Size = New System.Drawing.Size(400, 15)
        Me.rxstatelabel.Visible = False
        '
        'LinkTimer
        '
        Me.LinkTimer.Interval = 100
        '
        'frmJALNODEXMain
        '
        Me.ClientSize = New System.Drawing.Size(900, 700)
        Me.Controls.Add(Me.ConnectionPanel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmJALNODEXMain"
        Me.Text = "ALLETO - JALNODEX GEN2"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ConnectionPanel.ResumeLayout(False)
        CType(Me.ParametersLED, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MODBUSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Water_LinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaterLinesGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WattnodePowerMeterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeakDetectorGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputPowerGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectionPanel As System.Windows.Forms.Panel
    Friend WithEvents PortBox As System.Windows.Forms.ComboBox
    Friend WithEvents ConnectButton As LinkButton
    Friend WithEvents ParametersLED As System.Windows.Forms.PictureBox
    Friend WithEvents ManualOverrideButton As System.Windows.Forms.CheckBox
    Friend WithEvents TimerStateLabel As System.Windows.Forms.Label
    Friend WithEvents rxstatelabel As System.Windows.Forms.Label
    Friend WithEvents LinkTimer As System.Windows.Forms.Timer

End Class
