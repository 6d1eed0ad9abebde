''' <summary>
''' The Configuration Page's timed sequences and debug mode, from their buttons to their end. The
''' timers are raised through their Tick event; the message boxes are answered as their reader would.
''' </summary>
Public Class ConfigurationSequenceTests

    ''' <summary>
    ''' Both the firmware update and the power-on reset send these six override commands, for
    ''' objects 6, 7 and 8, before their own command.
    ''' </summary>
    ReadOnly OverrideCommands() As String = {"OS 6 1", "OP 6 0", "OS 7 1", "OP 7 0", "OS 8 1", "OP 8 0"}

    Public Sub New()
        Restart()
    End Sub

    <Fact>
    Public Sub WaterValveOverrideSetsItsTimer()
        Dim page As frmConfiguration = ConfigurationPage()
        ' One click sends a single "WT" line, spacing as shown.
        Raise(page.WV_OverrideButton, "Click")
        Assert.Equal({"WT  4 6"}, Sent())
    End Sub

    <Fact>
    Public Sub FirmwareUpdateRunsToTheBootLoaderAndDisconnects()
        ' The sequence ends by closing SerialPort1, so the port has to be open before it starts.
        ConnectToStandIn()
        ' P6 starts with bit 15 set; the sequence later writes P6 as 0 and then 8 before the "B"
        ' command.
        Dim page As frmConfiguration = ConfigurationPage(6, &H8000)
        ' "Yes" answers the "Preparing Firmware Update" prompt, which starts the sequence.
        AnswerMessages("Yes")
        Raise(page.FirmwareUpdateButton, "Click")
        Assert.Equal(OverrideCommands, Sent())
        Dim popup As frmExportDatalogPopUp = ALLETO.My.MyProject.Forms.frmExportDatalogPopUp
        Assert.True(popup.Visible)
        ' Each of the first eight ticks adds 2 to the popup's bar (16 after tick 8) and sends
        ' nothing.
        For tick As Integer = 1 To 8
            Raise(page.SendFirmwareUpdateTimer, "Tick")
            Assert.Equal(tick * 2, popup.WaitProgressBar.Value)
        Next
        Assert.Empty(Sent())
        ' The ninth tick sends the P6 writes and "B", and leaves FirmTimeCount at 18.
        Raise(page.SendFirmwareUpdateTimer, "Tick")
        Assert.Equal({"WP 6 0", "WP 6 8", "WP 6 8", "B"}, Sent())
        Assert.Equal(18, FirmTimeCount)
        ' The disconnect timer needs two ticks: the port is still open after the first and closed
        ' after the second, and Connect then reads "Connect" again.
        Raise(page.DisconnectTimer, "Tick")
        Assert.True(SerialPort1.IsOpen)
        Raise(page.DisconnectTimer, "Tick")
        Assert.False(SerialPort1.IsOpen)
        Assert.Equal("Connect", MainWindow().ConnectButton.Text)
        AnswerMessages("OK")
        ' Four ticks of the final timer bring up the "Firmware Update" notice; after "OK" the
        ' popup is hidden and the timer is stopped.
        For tick As Integer = 1 To 4
            Raise(page.FirmwareUpdateTimer, "Tick")
        Next
        Assert.Equal({"Preparing Firmware Update", "Firmware Update"}, Messages)
        Assert.False(popup.Visible)
        Assert.False(page.FirmwareUpdateTimer.Enabled)
    End Sub

    <Fact>
    Public Sub NoToTheFirmwareOrResetPromptSendsNothing()
        Dim page As frmConfiguration = ConfigurationPage()
        ' Each prompt produces two messages: "No" then "OK" for the firmware prompt, "Cancel" then
        ' "OK" for the reset prompt. Neither refusal sends a command or starts a timer.
        AnswerMessages("No", "OK", "Cancel", "OK")
        Raise(page.FirmwareUpdateButton, "Click")
        Raise(page.PORButton, "Click")
        Assert.Equal({"Preparing Firmware Update", "Preparing Firmware Update", "Preparing for Power On Reset", "Preparing for Power On Reset"}, Messages)
        Assert.Empty(Sent())
        Assert.False(page.SendFirmwareUpdateTimer.Enabled Or page.SendPORTimer.Enabled)
    End Sub

    <Fact>
    Public Sub PowerOnResetDisconnectsAndHoldsConnectUntilItsTimerEnds()
        ConnectToStandIn()
        Dim page As frmConfiguration = ConfigurationPage()
        Dim commands As New List(Of String)
        Dim openUnderNotice As Boolean = True
        ' The reset's timers tick while its "in progress" notice is still open.
        AnswerMessages(Sub()
                           commands.AddRange(Sent())
                           Raise(page.SendPORTimer, "Tick")
                           commands.AddRange(Sent())
                           Raise(page.PORDisconnectTimer, "Tick")
                           openUnderNotice = SerialPort1.IsOpen
                       End Sub, "Yes", "OK")
        Raise(page.PORButton, "Click")
        ' HoldPoll stays set and Connect stays disabled until PORTimer ticks.
        Assert.True(HoldPoll)
        Assert.Equal(OverrideCommands.Append("P"), commands)
        Assert.False(openUnderNotice)
        Assert.False(MainWindow().ConnectButton.Enabled)
        Assert.True(page.PORTimer.Enabled)
        AnswerMessages("OK")
        ' A single PORTimer tick enables Connect again and shows the "Power On Reset" notice.
        Raise(page.PORTimer, "Tick")
        Assert.True(MainWindow().ConnectButton.Enabled)
        Assert.Equal("Power On Reset", Messages.Last())
        ' After the reset, Connect opens the port again.
        MainWindow().ConnectButton.PerformClick()
        Assert.True(SerialPort1.IsOpen)
    End Sub

    <Fact>
    Public Sub DeviceSetUpsEndOkWhenTheDeviceAnswersAtItsNewAddress()
        Dim page As frmConfiguration = ConfigurationPage()
        ' Each device's button, timer, status text, steps, address and P195 bit.
        Dim devices = {Tuple.Create(page.ODflowmeterConfigButton, page.ODflowmeterConfigTimer, page.ODFLowConfigText, 9, 13, 4),
                       Tuple.Create(page.IDflowmeterConfigButton, page.IDflowmeterConfigTimer, page.IDFLowConfigText, 9, 14, 5),
                       Tuple.Create(page.R454bDetectorConfigButton, page.R454bDetectorConfigTimer, page.DetectorConfigText, 5, 30, 6)}
        For Each device In devices
            ' Each device runs twice. A reply of 0 should end in "Device Fail"; a reply equal to
            ' the new address should end in "Device OK".
            For Each answer As Integer In {0, device.Item5}
                Raise(device.Item1, "Click")
                For tick As Integer = 1 To device.Item4
                    ' The reply is parsed just before the last tick, so that tick is the one that
                    ' reads it.
                    If tick = device.Item4 Then ParseLine("RM 2 " & answer & " 0")
                    Raise(device.Item2, "Tick")
                Next
                Dim lines() As String = Sent()
                ' The flowmeters are written through register 320 and the detector through
                ' register 100, each time with its new address as the value.
                Assert.Contains("WM 6 1 " & If(device.Item5 = 30, 100, 320) & " " & device.Item5, lines)
                Assert.Contains("RM 2", lines)
                Assert.False(device.Item2.Enabled)
                Assert.Equal(If(answer = 0, "Device Fail", "Device OK"), device.Item3.Text)
            Next
            ' After the successful run, the device's enable bit is set in P195.
            Assert.True(CheckBitParameter(195, device.Item6))
        Next
        ' Bits 4, 5 and 6 together: 0x10 + 0x20 + 0x40 = 0x70.
        Assert.Equal(&H70, eepromparameters(195))
    End Sub

    <Fact>
    Public Sub DebugModeShowsTheDebugControlsAndAPresetReleasesTheOverride()
        Dim page As frmConfiguration = ConfigurationPage(0, 17)
        Dim main As frmJALNODEXMain = MainWindow()
        ' Double-clicking the label turns on debug mode and asks for a read.
        Raise(page.SC_DebugLabel, "DoubleClick")
        Assert.Equal({"RP"}, Sent())
        Assert.True(main.DebugModeToolStripMenuItem.Visible And main.InputPowerGraphToolStripMenuItem.Visible And main.TimerStateLabel.Visible)
        Assert.True(page.PM2EnableButton.Enabled And page.BACNetMaxInfoFramesDropBox.Visible)
        Assert.True(ALLETO.My.MyProject.Forms.frmGraphVaporLines.EEV2VaporLineChkBox.Checked)
        ' Once the read is answered, the Wattnode and local EEV buttons become enabled.
        Answer(0, 17)
        Assert.True(page.WattnodeEnableButton.Enabled And page.LocalEEVEnableButton.Enabled)
        Assert.True(main.ManualOverrideButton.Enabled)
        ' The manual override sets objects 6 to 10 in that order.
        Raise(main.ManualOverrideButton, "Click")
        Assert.Equal({"OS 6 1", "OS 7 1", "OS 8 1", "OS 9 1", "OS 10 1"}, Sent())
        ' A series preset releases the override. Skip(2) passes over the first two "OS … 0" lines,
        ' which the preset batch sends before the release lines.
        page.ModelSeriesDropBox.SelectedIndex = 13
        Raise(page.ModelSeriesDropBox, "SelectionChangeCommitted")
        Assert.False(main.ManualOverrideButton.Checked)
        Assert.Equal({"OS 6 0", "OS 7 0", "OS 8 0", "OS 9 0", "OS 10 0"}, Sent().Where(Function(l) l.StartsWith("OS") And l.EndsWith(" 0")).Skip(2))
    End Sub

End Class
