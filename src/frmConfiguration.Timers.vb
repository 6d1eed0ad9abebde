' Drives this configuration form's timed device sequences with WinForms timers that disable
' themselves on each tick and are then re-enabled, either to wait another interval or to hand off
' to the next timer. Edited parameter fields are debounced: after 3 s of quiet they are all
' written with ChangeParameterValue, and 3 s later the parameters are read back. The
' firmware-update chain runs SendFirmwareUpdateTimer, DisconnectTimer and FirmwareUpdateTimer in
' that order. These three timers share FirmTimeCount as a step counter that grows by 2 per tick,
' and they refresh the progress popup while they wait. A separate chain sends a power-on reset,
' disconnects, and keeps the connect button locked until PORTimer fires.
Imports ALLETO.Gen2_Objects
Imports ALLETO.Module2
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disabling and then re-enabling the timer restarts its 3 s countdown. Repeated calls while
    ''' the user is still typing therefore push the write back until 3 s after the last call.
    ''' </summary>
    Private Sub DelayChangeReadParameters()
        DelayChangeReadParametersTimer.Enabled = False
        DelayChangeReadParametersTimer.Interval = 3000
        DelayChangeReadParametersTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the text of each listed field to its parameter number in one pass. It then stops this
    ''' timer so the writes happen once per burst of edits, and schedules the read-back.
    ''' </summary>
    Private Sub DelayChangeReadParametersTimer_Tick(sender As Object, e As EventArgs) Handles DelayChangeReadParametersTimer.Tick

        ChangeParameterValue(203, DischargeControl.Text)
        ChangeParameterValue(34, ShortCycleDelay.Text)
        ChangeParameterValue(52, HeatCoolDelay.Text)

        ChangeParameterValue(57, LPS_SCDelayHeat.Text)
        ChangeParameterValue(66, HPS_SCDelayHeat.Text)
        ChangeParameterValue(58, LPS_SCDelayCool.Text)
        ChangeParameterValue(67, HPS_SCDelayCool.Text)

        ChangeParameterValue(35, ODFLO_SCDelay.Text)
        ChangeParameterValue(39, IDFLO_SCDelay.Text)
        ChangeParameterValue(46, CM_SCDelay.Text)
        ChangeParameterValue(47, CMMaxCount.Text)
        ChangeParameterValue(48, CMCountReduceTime.Text)
        ChangeParameterValue(49, CS_SCDelay.Text)
        ChangeParameterValue(50, CSMaxCount.Text)
        ChangeParameterValue(51, CSCountReduceTime.Text)
        ChangeParameterValue(43, PM_SCDelay.Text)
        ChangeParameterValue(44, PMMaxCount.Text)
        ChangeParameterValue(45, PMCountReduceTime.Text)

        ChangeParameterValue(59, LPSMaxCount.Text)
        ChangeParameterValue(60, LPSCountReduceTime.Text)

        ChangeParameterValue(68, HPSMaxCount.Text)
        ChangeParameterValue(69, HPSCountReduceTime.Text)
        ChangeParameterValue(36, ODFLOMaxCount.Text)
        ChangeParameterValue(37, ODFLOCountReduceTime.Text)
        ChangeParameterValue(40, IDFLOMaxCount.Text)
        ChangeParameterValue(41, IDFLOCountReduceTime.Text)

        ChangeParameterValue(61, LPSIgnoreOnStartHeat.Text)
        ChangeParameterValue(62, LPSIgnoreOnStartCool.Text)
        ChangeParameterValue(38, ODFLOIgnoreOnStart.Text)
        ChangeParameterValue(42, IDFLOIgnoreOnStart.Text)
        ChangeParameterValue(53, WV_Delay.Text)

        DelayChangeReadParametersTimer.Enabled = False
        DelaySendReadParameters()
    End Sub

    ''' <summary>
    ''' Uses the same restart pattern as DelayChangeReadParameters, giving the device 3 s after the
    ''' writes before parameters are read back.
    ''' </summary>
    Private Sub DelaySendReadParameters()
        DelaySendReadParametersTimer.Enabled = False
        DelaySendReadParametersTimer.Interval = 3000
        DelaySendReadParametersTimer.Enabled = True
    End Sub

    Private Sub DelaySendReadParametersTimer_Tick(sender As Object, e As EventArgs) Handles DelaySendReadParametersTimer.Tick
        SendReadParameters()
        DelaySendReadParametersTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Each early tick adds 2 to FirmTimeCount and re-arms this timer. Once the count reaches 16,
    ''' parameter 6 is rewritten, the reset command is sent and control moves on to DisconnectTimer.
    ''' </summary>
    Private Sub SendFirmwareUpdateTimer_Tick(sender As Object, e As EventArgs) Handles SendFirmwareUpdateTimer.Tick
        SendFirmwareUpdateTimer.Enabled = False
        If FirmTimeCount >= 16 Then	'wait till timer count is = 16
            Dim Value As UInt16	'step 16 : clear dispaly 200ms
            Value = ClearBitParameter(6, 15)	'clear simulation mode
            Value = SetBitParameter(6, 3)	'enable dispaly, else display defaults to off when reset
            ChangeParameterValue(6, Value)
            PushComd("B", "B")	'step 17 : send reset
            DisconnectTimer.Enabled = True	'start 200 mS time to disconnect pc app from Mcu
            FirmTimeCount = FirmTimeCount + 2
        Else
            FirmTimeCount = FirmTimeCount + 2
            frmExportDatalogPopUp.UpdateForm()
            SendFirmwareUpdateTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Worked example: if the reset was sent at count 16, this timer first sees 18, raises it to 20
    ''' and waits once more. The next tick disconnects and leaves 22 for FirmwareUpdateTimer.
    ''' </summary>
    Private Sub DisconnectTimer_Tick(sender As Object, e As EventArgs) Handles DisconnectTimer.Tick
        DisconnectTimer.Enabled = False	'stop timer
        If FirmTimeCount >= 20 Then	'wait till timer count is = 20
            frmJALNODEXMain.ConnectButton.PerformClick()	'step 18: disconect
            FirmwareUpdateTimer.Enabled = True	'start 2 second tmie for mcu to be ready for uploading firware
            FirmTimeCount = FirmTimeCount + 2
        Else
            FirmTimeCount = FirmTimeCount + 2
            frmExportDatalogPopUp.UpdateForm()
            DisconnectTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Starting from 22, the ticks that see 22, 24 and 26 each add 2 and re-arm the timer. The tick
    ''' that sees 28 shows the ready message and closes the progress popup, ending the chain without
    ''' re-arming.
    ''' </summary>
    Private Sub FirmwareUpdateTimer_Tick(sender As Object, e As EventArgs) Handles FirmwareUpdateTimer.Tick
        Dim Title As String = "Firmware Update"
        FirmwareUpdateTimer.Enabled = False	'disable timer
        If FirmTimeCount >= 28 Then	'wait till timer count is = 28, mcu is ready for firmware update
            MsgBox("JALNODEX GEN2 Control board is now ready for firmware update", MsgBoxStyle.MsgBoxSetForeground, Title)
            frmExportDatalogPopUp.Close()
        Else
            FirmTimeCount = FirmTimeCount + 2
            frmExportDatalogPopUp.UpdateForm()
            FirmwareUpdateTimer.Enabled = True
        End If
    End Sub

    Private Sub SendPORTimer_Tick(sender As Object, e As EventArgs) Handles SendPORTimer.Tick
        SendPORTimer.Enabled = False
        PushComd("P", "P")	'send POR
        PORDisconnectTimer.Enabled = True	'start timer to disconnect pc app
    End Sub

    ''' <summary>
    ''' The button is enabled only long enough for PerformClick to act, because a disabled button
    ''' raises no Click. Disabling it again keeps the user from reconnecting while the board
    ''' restarts.
    ''' </summary>
    Private Sub PORDisconnectTimer_Tick(sender As Object, e As EventArgs) Handles PORDisconnectTimer.Tick
        PORDisconnectTimer.Enabled = False	'stop timer
        frmJALNODEXMain.ConnectButton.Enabled = True
        frmJALNODEXMain.ConnectButton.PerformClick()	'disconnect
        frmJALNODEXMain.ConnectButton.Enabled = False
        PORTimer.Enabled = True	'start timer to synce pc app to Mcu and disable latching comd
    End Sub

    Private Sub PORTimer_Tick(sender As Object, e As EventArgs) Handles PORTimer.Tick
        Dim Title As String = "Power On Reset"
        PORTimer.Enabled = False		'diable poring timer
        ' This ends the lockout set in PORDisconnectTimer_Tick.
        frmJALNODEXMain.ConnectButton.Enabled = True
        MsgBox("JALNODEX GEN2 Control board has been reset, you may now reconnect PC APP.", MsgBoxStyle.MsgBoxSetForeground, Title)
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer: after a single interval it stops and clears
    ''' SplitParamTimerRunning.
    ''' </summary>
    Private Sub SplitParamTimer_Tick(sender As Object, e As EventArgs) Handles SplitParamTimer.Tick
        SplitParamTimer.Enabled = False
        SplitParamTimerRunning = False
    End Sub
    Private Sub SystemConfigurationTab_Click(sender As Object, e As EventArgs) Handles SystemConfigurationTab.Click
        Me.BringToFront()
    End Sub

    Private Sub SystemConfigurationTab_DoubleClick(sender As Object, e As EventArgs) Handles SystemConfigurationTab.DoubleClick
        Me.SendToBack()
    End Sub

    ''' <summary>
    ''' Reads the parameters at once, without the 3 s delay used after edits.
    ''' </summary>
    Private Sub ParametersLED_DoubleClick(sender As Object, e As EventArgs) Handles ParametersLED.DoubleClick
        SendReadParameters()
    End Sub
End Class
