' Runs two multi-step setup sequences for Modbus devices, and sends every delay and count control
' release to one shared routine. Each sequence is driven by a timer, with a step counter that
' picks one action per tick. The tick handler turns its timer off on entry and turns it back on
' only when more steps remain, so the last step stops the timer. Steps queue commands through
' PushComd, change parameters 196 and 197 with ChangeParameterValue, and the final step checks
' ModbusData(0) from the read before it. On success one bit of parameter 195 is set, and the
' enable buttons toggle other bits of that same word; every branch that changes parameter 195 ends
' with SendReadParameters.
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the flowmeter sequence forward one step per tick, using ConfigToIDflowmeter. This
    ''' handler never starts itself: the counter must be 0 and the timer enabled before the first
    ''' tick.
    ''' </summary>
    Private Sub IDflowmeterConfigTimer_Tick(sender As System.Object, e As System.EventArgs) Handles IDflowmeterConfigTimer.Tick
        'Sets the ID of the IDflowmeter, the baud rate, and the parity 
        'to the ALREVIK defined values

        IDflowmeterConfigTimer.Enabled = False
        ' Because the timer is turned off first, any step that does not turn it back on ends the
        ' sequence. Only case 8 leaves it off, and a counter value above 8 matches no case.
        Select Case ConfigToIDflowmeter
            Case 0
                ' Step 0 is the only WM command with 1 as its second field. Every later WM command
                ' here uses 14, the value written in this step, so steps 0 and 1 must run in this
                ' order.
                PushComd("WM", "WM 6 1 320 14")
                ConfigToIDflowmeter += 1
                IDflowmeterConfigTimer.Enabled = True
                IDFLowConfigText.Text = "Setting Device Address (ID)"
            Case 1
                PushComd("WM", "WM 6 14 321 0")
                ConfigToIDflowmeter += 1
                IDflowmeterConfigTimer.Enabled = True
            Case 2
                ' Steps 2, 4 and 6 change parameters 196 and 197 in ticks between device writes.
                ' Each local change comes one tick after the device write it follows.
                ChangeParameterValue(196, 4966)
                ConfigToIDflowmeter += 1
                IDflowmeterConfigTimer.Enabled = True
                IDFLowConfigText.Text = "Setting Device Baud Rate"
            Case 3
                PushComd("WM", "WM 6 14 322 19200")
                ConfigToIDflowmeter += 1
                IDflowmeterConfigTimer.Enabled = True
            Case 4
                ChangeParameterValue(196, 1920)
                ConfigToIDflowmeter += 1
                IDflowmeterConfigTimer.Enabled = True
            Case 5
                PushComd("WM", "WM 6 14 324 0")
                ConfigToIDflowmeter += 1
                IDflowmeterConfigTimer.Enabled = True
                IDFLowConfigText.Text = "Setting Device Parity"
            Case 6
                ChangeParameterValue(197, 0)
                ConfigToIDflowmeter += 1
                IDflowmeterConfigTimer.Enabled = True
                IDFLowConfigText.Text = "Testing Device"
                ' This step both sets parameter 197 and queues a test write addressed with 14 in
                ' one tick. Step 7 then sends the RM command whose result step 8 checks in
                ' ModbusData(0).
                PushComd("WM", "WM 4 14 320 2")
            Case 7
                PushComd("RM", "RM 2")
                ConfigToIDflowmeter += 1
                IDflowmeterConfigTimer.Enabled = True
            Case 8
                ' Success means the first read value equals 14, the number written in step 0. The
                ' word sent next is read from eepromparameters(195) after SetBitParameter(195, 5),
                ' not taken from a return value as in the toggle handlers.
                If ModbusData(0) = 14 Then
                    IDFLowConfigText.Text = "Device OK"
                    IDFLowConfigText.ForeColor = Color.Green
                    SetBitParameter(195, 5)
                    ChangeParameterValue(195, eepromparameters(195))
                Else
                    IDFLowConfigText.Text = "Device Fail"
                    IDFLowConfigText.ForeColor = Color.Red
                    IDflowmeterConfigButton.Enabled = True
                End If
                IDflowmeterConfigButton.Text = "Configure NEW Device"
                ' Both outcomes end with SendReadParameters, so the form refreshes after whatever
                ' was changed above.
                SendReadParameters()
        End Select
    End Sub

    Private Sub R454bDetectorEnableButton_Click(sender As System.Object, e As System.EventArgs) Handles R454bDetectorEnableButton.Click
        'enabels the R454b Detector in the Unit Config Parameter that goes to the Pressure 
        'Board to mantain automatic VFD control
        Dim u As UInt16

        ' ToggleBitParameter returns the updated word for parameter 195, and ChangeParameterValue
        ' sends it. Because bit 6 is flipped, a second click undoes the first.
        u = ToggleBitParameter(195, 6)
        ChangeParameterValue(195, u)
        SendReadParameters()

        ' The status label is reset so an earlier "Device OK" or "Device Fail" result does not
        ' stay on screen after the toggle.
        DetectorConfigText.Text = "Ready"
        DetectorConfigText.ForeColor = SystemColors.ControlText
    End Sub
    Private Sub R454bDetectorConfigButton_Click(sender As System.Object, e As System.EventArgs) Handles R454bDetectorConfigButton.Click
        'starts configuring the detector
        'Sets the ID of the Detector, the baud rate, and the parity 
        'to the ALREVIK defined values

        ConfigToR454bDetector = 0
        ' The timer is enabled before the parameter changes below. Those changes run in this same
        ' handler, so they finish before the first tick can be handled.
        R454bDetectorConfigTimer.Enabled = True
        ' The detector sequence starts with parameters 196 and 197 at 960 and 0. Step 2 later sets
        ' 196 to 1920, the same value the flowmeter sequence uses in its step 4.
        ChangeParameterValue(196, 960)
        ChangeParameterValue(197, 0)
        R454bDetectorConfigButton.Text = "Configuring..."
        ' Turning the button off stops a second click from resetting ConfigToR454bDetector partway
        ' through. Step 4 turns it back on for both outcomes.
        R454bDetectorConfigButton.Enabled = False
        DetectorConfigText.Visible = True
        DetectorConfigText.ForeColor = SystemColors.ControlText
        DetectorConfigText.Text = "Ready"


    End Sub
    Private Sub R454bDetectorConfigTimer_Tick(sender As System.Object, e As System.EventArgs) Handles R454bDetectorConfigTimer.Tick
        'Sets the ID of the detector, to 30, and the baud rate 6 to talk to the ALREVIK defined values;
        'then changes baud rate to 19200 to test it, and iof the answer is ok at 19200, and the ID is 30
        'then it's OK

        R454bDetectorConfigTimer.Enabled = False
        ' Uses the same one-step-per-tick scheme as the flowmeter sequence, but with five steps.
        ' Step 4 leaves the timer off.
        Select Case ConfigToR454bDetector
            Case 0
                ' Step 0 writes 30 with 1 as the second field. The later WM commands use 30 as
                ' their second field, so this step must run first.
                PushComd("WM", "WM 6 1 100 30")
                ConfigToR454bDetector += 1
                R454bDetectorConfigTimer.Enabled = True

                DetectorConfigText.Text = "Setting Device Address (ID)"
            Case 1
                PushComd("WM", "WM 6 30 101 6")
                ConfigToR454bDetector += 1
                R454bDetectorConfigTimer.Enabled = True
                DetectorConfigText.Text = "Setting Device Baud Rate"
            Case 2
                ' Parameter 196 is changed in the same tick as, and before, the test write. Both
                ' that write and the read in step 3 therefore go out after the change.
                ChangeParameterValue(196, 1920)
                ConfigToR454bDetector += 1
                R454bDetectorConfigTimer.Enabled = True
                DetectorConfigText.Text = "Testing Device"
                PushComd("WM", "WM 3 30 100 2")
            Case 3
                PushComd("RM", "RM 2")
                ConfigToR454bDetector += 1
                R454bDetectorConfigTimer.Enabled = True
            Case 4
                ' The check passes only when the first read value equals 30, the number written in
                ' step 0. Success sets bit 6 of parameter 195, the same bit the enable button
                ' toggles.
                If ModbusData(0) = 30 Then
                    DetectorConfigText.Text = "Device OK"
                    DetectorConfigText.ForeColor = Color.Green
                    SetBitParameter(195, 6)
                    ChangeParameterValue(195, eepromparameters(195))
                Else
                    DetectorConfigText.Text = "Device Fail"
                    DetectorConfigText.ForeColor = Color.Red
                End If
                R454bDetectorConfigButton.Text = "Configure NEW Device"
                R454bDetectorConfigButton.Enabled = True
                SendReadParameters()

        End Select
    End Sub

    ''' <summary>
    ''' Toggles bit 7 of parameter 195 the same way the detector enable button toggles bit 6, but it
    ''' does not touch any status label.
    ''' </summary>
    Private Sub P2057DisplayEnableButton_Click(sender As System.Object, e As System.EventArgs) Handles P2057DisplayEnableButton.Click
        Dim u As UInt16
        u = ToggleBitParameter(195, 7)
        ChangeParameterValue(195, u)
        SendReadParameters()
    End Sub

    ''' <summary>
    ''' Each delay and count control below reaches DelayChangeReadParameters only on MouseUp. A
    ''' value changed from the keyboard raises no MouseUp, so these handlers never pass it on.
    ''' </summary>
    Private Sub ShortCycleDelay_MouseUp(sender As Object, e As EventArgs) Handles ShortCycleDelay.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub HeatCoolDelay_MouseUp(sender As Object, e As EventArgs) Handles HeatCoolDelay.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub LPS_SCDelayHeat_MouseUp(sender As Object, e As EventArgs) Handles LPS_SCDelayHeat.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub HPS_SCDelayHeat_MouseUp(sender As Object, e As EventArgs) Handles HPS_SCDelayHeat.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub LPS_SCDelayCool_MouseUp(sender As Object, e As EventArgs) Handles LPS_SCDelayCool.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub HPS_SCDelayCool_MouseUp(sender As Object, e As EventArgs) Handles HPS_SCDelayCool.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub ODFLO_SCDelay_MouseUp(sender As Object, e As EventArgs) Handles ODFLO_SCDelay.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub IDFLO_SCDelay_MouseUp(sender As Object, e As EventArgs) Handles IDFLO_SCDelay.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub CM_SCDelay_MouseUp(sender As Object, e As EventArgs) Handles CM_SCDelay.MouseUp
        DelayChangeReadParameters()
    End Sub

    ''' <summary>
    ''' The max-count and count-reduce-time controls use the same single call as the delay controls,
    ''' so they all follow one path.
    ''' </summary>
    Private Sub CM_MAX_COUNT_MouseUp(sender As Object, e As EventArgs) Handles CMMaxCount.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub CMCountReduceTime_MouseUp(sender As Object, e As EventArgs) Handles CMCountReduceTime.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub CS_SCDelay_MouseUp(sender As Object, e As EventArgs) Handles CS_SCDelay.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub CS_MAX_COUNT_MouseUp(sender As Object, e As EventArgs) Handles CSMaxCount.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub CSCountReduceTime_MouseUp(sender As Object, e As EventArgs) Handles CSCountReduceTime.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub PM_SCDelay_MouseUp(sender As Object, e As EventArgs) Handles PM_SCDelay.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub PM_MAX_COUNT_MouseUp(sender As Object, e As EventArgs) Handles PMMaxCount.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub PMCountReduceTime_MouseUp(sender As Object, e As EventArgs) Handles PMCountReduceTime.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub LPS_MAX_COUNT_MouseUp(sender As Object, e As EventArgs) Handles LPSMaxCount.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub LPSCountReduceTime_MouseUp(sender As Object, e As EventArgs) Handles LPSCountReduceTime.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub HPS_MAX_COUNT_MouseUp(sender As Object, e As EventArgs) Handles HPSMaxCount.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub HPSCountReduceTime_MouseUp(sender As Object, e As EventArgs) Handles HPSCountReduceTime.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub ODFLO_MAX_COUNT_MouseUp(sender As Object, e As EventArgs) Handles ODFLOMaxCount.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub ODFLOCountReduceTime_MouseUp(sender As Object, e As EventArgs) Handles ODFLOCountReduceTime.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub IDFLO_MAX_COUNT_MouseUp(sender As Object, e As EventArgs) Handles IDFLOMaxCount.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub IDFLOCountReduceTime_MouseUp(sender As Object, e As EventArgs) Handles IDFLOCountReduceTime.MouseUp
        DelayChangeReadParameters()
    End Sub

    ''' <summary>
    ''' The ignore-on-start controls for heat, cool and both flow inputs also go through
    ''' DelayChangeReadParameters when the mouse is released.
    ''' </summary>
    Private Sub LPSIgnoreOnStartHeat_MouseUp(sender As Object, e As EventArgs) Handles LPSIgnoreOnStartHeat.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub LPSIgnoreOnStartCool_MouseUp(sender As Object, e As EventArgs) Handles LPSIgnoreOnStartCool.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub ODFLOIgnoreOnStart_MouseUp(sender As Object, e As EventArgs) Handles ODFLOIgnoreOnStart.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub IDFLOIgnoreOnStart_MouseUp(sender As Object, e As EventArgs) Handles IDFLOIgnoreOnStart.MouseUp
        DelayChangeReadParameters()
    End Sub

    ''' <summary>
    ''' This is the last wired control in the group. A new delay control needs its own MouseUp
    ''' handler like these before its changes reach DelayChangeReadParameters.
    ''' </summary>
    Private Sub WV_Delay_MouseUp(sender As Object, e As EventArgs) Handles WV_Delay.MouseUp
        DelayChangeReadParameters()
    End Sub

    Private Sub NumberOfLoops_SelectionChangeCommitted(sender As Object, e As EventArgs)

    End Sub

    Private Sub MaxLoopMode_SelectionChangeCommitted(sender As Object, e As EventArgs)

    End Sub

    Private Sub DXSettingsGroupApplyButton_Click(sender As Object, e As EventArgs)

    End Sub
End Class
