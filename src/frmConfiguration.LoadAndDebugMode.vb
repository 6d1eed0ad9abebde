' Sets up the configuration form when it loads and lets a hidden gesture switch on debug mode. On
' load, the form attaches to the main window as an MDI child and fills the model lists. It
' requests parameters only if none are held yet, refreshes the display, and enables three
' configuration buttons from flags in parameter 195. Double-clicking SC_DebugLabel calls
' DebugMode, which reveals debug-only menus and controls on this form and on several other forms,
' then asks for the parameters again. The remaining handlers pass button clicks on to PushComd or
' Firmware_Update.
Imports System.IO.Ports
Imports ALLETO.Gen2_Objects
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    Private Sub Configuration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = My.Forms.frmJALNODEXMain
        SetModelSize()
        SetModelFunction()
        SetModelRefrigerant()
        OutdoorFluidMixDropBox.Items.Clear()
        OutdoorFluidMixDropBox.Items.Add(" ")
        ' Index 0 is the only entry, the single-space placeholder just added, so the list shows a
        ' blank and stays disabled.
        OutdoorFluidMixDropBox.SelectedIndex = 0
        OutdoorFluidMixDropBox.Enabled = False
        IndoorFluidMixDropBox.Items.Clear()
        IndoorFluidMixDropBox.Items.Add(" ")
        IndoorFluidMixDropBox.SelectedIndex = 0
        IndoorFluidMixDropBox.Enabled = False
        ' Leaves debug mode off on each load; only DebugMode sets this flag back to True.
        DebugManualTemps = False
        SkipSerOnLoad = True
        ParametersLED.Focus()
        ' A read request is sent only when sizeofparameters is 0, so reopening the form with
        ' parameters already loaded sends nothing.
        If sizeofparameters = 0 Then SendReadParameters()
        ' Cleared before UpdateForm so the refresh starts with no parameter marked as changed.
        OldParameterChanged = 0
        UpdateForm()
        SetDischargeControlLimits()
        ' Fixed coordinates here override whatever position the designer gave these two controls.
        PC_Rejection_ModeDropBox.Location = New System.Drawing.Point(112, 276)
        JumperPC_Rejection_ModeLabel.Location = New System.Drawing.Point(9, 280)
        ' Enable or Disable buttons:
        'BAPIStat4
        If CheckBitParameter(195, 0) = True Then
            BAPISTAT4ConfigButton.Enabled = False
        Else
            BAPISTAT4ConfigButton.Enabled = True
        End If
        If CheckBitParameter(195, 4) = True Then
            ODflowmeterConfigButton.Enabled = False
        Else
            ODflowmeterConfigButton.Enabled = True
        End If
        If CheckBitParameter(195, 5) = True Then
            IDflowmeterConfigButton.Enabled = False
        Else
            IDflowmeterConfigButton.Enabled = True
        End If
    End Sub
    Private Sub WV_OverrideButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WV_OverrideButton.Click
        ' The command text is "WT", then the timer index from Str, then 6. Str puts a leading
        ' space before a non-negative number.
        PushComd("WT", "WT " & Str(STIMERS_E.WATER_VALVE_DELAY_TIMER) & " 6")
    End Sub
    Private Sub SC_DebugLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SC_DebugLabel.DoubleClick
        DebugMode()
    End Sub
    Public Sub DebugMode()
        DebugManualTemps = True
        SkipTstatButtons = True
        My.Forms.frmJALNODEXMain.Enable_Auto_Buttons()
        My.Forms.frmJALNODEXMain.DebugModeToolStripMenuItem.Visible = True
        My.Forms.frmJALNODEXMain.Water_LinesToolStripMenuItem.Visible = True
        My.Forms.frmJALNODEXMain.WaterLinesGraphToolStripMenuItem.Visible = True
        My.Forms.frmJALNODEXMain.TimerStateLabel.Visible = True
        My.Forms.frmJALNODEXMain.rxstatelabel.Visible = True
        My.Forms.frmJALNODEXMain.WattnodePowerMeterToolStripMenuItem.Visible = True
        My.Forms.frmJALNODEXMain.LeakDetectorGraphToolStripMenuItem.Visible = True
        ODFLOEnableButton.Enabled = True
        IDFLOEnableButton.Enabled = True
        O_INEnableButton.Enabled = True
        O_OUTEnableButton.Enabled = True
        I_INEnableButton.Enabled = True
        I_OUTEnableButton.Enabled = True
        PM1EnableButton.Enabled = True
        PM2EnableButton.Enabled = True
        CM1EnableButton.Enabled = True
        CM2EnableButton.Enabled = True
        C1StatusEnableButton.Enabled = True
        C2StatusEnableButton.Enabled = True
        MaxInfoLabel.Visible = True
        BACNetMaxInfoFramesDropBox.Visible = True
        My.Forms.frmJALNODEXMain.InputPowerGraphToolStripMenuItem.Visible = True
        My.Forms.frmGraphRefrigerationStage2.chkRefDiff1.Visible = True
        My.Forms.frmGraphRefrigerationStage2.RefDiff1.Visible = True
        My.Forms.frmGraphRefrigerationStage2.UnitsLabel5.Visible = True
        My.Forms.frmGraphVaporLines.EEV2VaporLineChkBox.Visible = True
        ' Besides being shown, the EEV2 vapor line checkbox is also checked.
        My.Forms.frmGraphVaporLines.EEV2VaporLineChkBox.Checked = True
        My.Forms.frmGraphVaporLines.EEV2VaporLine.Visible = True
        My.Forms.frmGraphVaporLines.UnitsLabel4.Visible = True
        My.Forms.frmSeries_Residential.dPLabel.Visible = True
        My.Forms.frmSeries_Residential.dP.Visible = True
        My.Forms.frmSeries_ComW.dP1Label.Visible = True
        My.Forms.frmSeries_ComW.dP1.Visible = True
        My.Forms.frmSeries_ComW.dP2Label.Visible = True
        My.Forms.frmSeries_ComW.dP2.Visible = True
        ' Parameters are requested here even when some are already held, unlike the size check on
        ' load.
        SendReadParameters()
    End Sub

    Public Sub FirmwareUpdateButton_Click(sender As Object, e As EventArgs) Handles FirmwareUpdateButton.Click
        Firmware_Update()
    End Sub

End Class
