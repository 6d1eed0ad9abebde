Imports System.ComponentModel

''' <summary>
''' The Configuration Page's settings: each control writes the board through the event its page
''' joins, and the page shows what the board then holds.
''' </summary>
Public Class ConfigurationSettingsTests

    Public Sub New()
        Restart()
    End Sub

    <Fact>
    Public Sub SeriesPresetSendsItsBatchThenShowsTheNewSeries()
        ' P8 starts with bits 10 and 11 (DT1 and DT2) set; the preset leaves P8 at 4.
        Dim page As frmConfiguration = ConfigurationPage(8, &HC00)
        Dim alarms As frmAlarms = ALLETO.My.MyProject.Forms.frmAlarms
        Dim resets As Integer = 0
        alarms.Show()
        ' Stage 1 adds 1 and stage 2 adds 2, so a total of 3 matches one reset of each stage.
        AddHandler alarms.ResetStage1Button.Click, Sub() resets += 1
        AddHandler alarms.ResetStage2Button.Click, Sub() resets += 2
        page.ModelSeriesDropBox.SelectedIndex = 13
        Raise(page.ModelSeriesDropBox, "SelectionChangeCommitted")
        Dim lines() As String = Sent()
        Assert.Equal(3, resets)
        ' The preset also closes the alarms window.
        Assert.False(alarms.Visible)
        ' The preset batch always opens by writing P80 = 15.
        Assert.Equal("WP 80 15", lines(0))
        Assert.Contains("WP 0 17", lines)
        Assert.Contains("WN 2 AI2", lines)
        ' Tabs stay disabled and the LED stays red until the next reading is answered.
        Assert.False(page.ConfigurationTabs.Enabled)
        Assert.Same(page.RedOn16.Image, page.ParametersLED.Image)
        ' Bits changed before SkipSave go out at once; under SkipSave only with their word.
        Assert.Equal({"WP 9 1", "WP 9 9", "WP 9 9", "WP 9 9", "WP 9 249"}, lines.Where(Function(l) l.StartsWith("WP 9 ")))
        ' The starting DT bits are cleared, and P8 goes out once as 4, bit 2 only (ODFLO).
        Assert.Equal({"WP 8 4"}, lines.Where(Function(l) l.StartsWith("WP 8 ")))
        Assert.Equal({"WP 7 12400"}, lines.Where(Function(l) l.StartsWith("WP 7 ")))
        ' The batch ends by writing P54 = 0, and SkipSave is off again afterwards.
        Assert.Equal("WP 54 0", lines.Last())
        Assert.False(SkipSave)
        ' The read does not go out with the batch; it waits for this timer's tick.
        Raise(page.DelaySendReadParametersTimer, "Tick")
        Assert.Equal({"RP"}, Sent())
        ' Answering with P0 = 17 re-enables the tabs and puts the page title back.
        Answer(0, 17, 1, 8)
        Assert.True(page.ConfigurationTabs.Enabled)
        Assert.Equal("Configuration Page", page.Text)
        Assert.Equal("W", page.ModelSeriesDropBox.Text)
        ' The future-use models get the presets named for them; simulation mode (P6 bit 15) stays set.
        eepromparameters(6) = &H8000
        page.ModelSeriesDropBox.SelectedItem = "ATWC - Future Use"
        Raise(page.ModelSeriesDropBox, "SelectionChangeCommitted")
        lines = Sent()
        Assert.Contains("WP 147 4", lines)
        ' LastWrite gives the last value sent for P6; a value of at least &H8000 means bit 15 was
        ' kept.
        Assert.True(LastWrite(lines, 6) >= &H8000)
        page.ModelSeriesDropBox.SelectedItem = "APC - Future Use"
        Raise(page.ModelSeriesDropBox, "SelectionChangeCommitted")
        Assert.Contains("WP 12 80", Sent())
    End Sub

    <Fact>
    Public Sub ModelBoxesWriteTheirCodes()
        Dim page As frmConfiguration = ConfigurationPage(0, 12)
        page.ModelSizeDropBox.SelectedItem = "80"
        Raise(page.ModelSizeDropBox, "SelectionChangeCommitted")
        page.ModelFunctionDropBox.SelectedItem = "T - Pool Heat"
        Raise(page.ModelFunctionDropBox, "SelectionChangeCommitted")
        page.RefrigerantTypeDropBox.SelectedItem = "R454b"
        Raise(page.RefrigerantTypeDropBox, "SelectionChangeCommitted")
        page.NumberOfStagesDropBox.SelectedIndex = 1
        Raise(page.NumberOfStagesDropBox, "SelectionChangeCommitted")
        page.EEVStepsDropBox.SelectedIndex = 4
        Raise(page.EEVStepsDropBox, "SelectionChangeCommitted")
        ' Each box writes its own parameter and asks for "RP" right after. Stage position 1 writes
        ' 2, EEV-steps position 4 writes 500, and "T - Pool Heat" writes 0 to P2.
        Assert.Equal({"WP 1 10", "RP", "WP 2 0", "RP", "WP 3 6", "RP", "WP 11 2", "RP", "WP 97 500", "RP"}, Sent())
        Answer(0, 12, 1, 10, 2, 5, 3, 6, 11, 2, 97, 500)
        ' The boxes show the board's answer, not the choice made: P2 = 5 reads back as "X - No
        ' Pool Heat".
        Assert.Equal({"80", "X - No Pool Heat", "R454b", "2", "500 (ESX)"}, {page.ModelSizeDropBox.Text, page.ModelFunctionDropBox.Text, page.RefrigerantTypeDropBox.Text, page.NumberOfStagesDropBox.Text, page.EEVStepsDropBox.Text})
    End Sub

    <Fact>
    Public Sub JumperBoxesWriteAndShowTheirBits()
        Dim page As frmConfiguration = ConfigurationPage()
        ' Each box, its word and bit, and the list position that sets the bit.
        Dim jumpers = {Tuple.Create(page.AirHydPriorityDropBox, 6, 0, 1), Tuple.Create(page.NumberOfTanksDropBox, 6, 1, 1),
                       Tuple.Create(page.PC_Rejection_ModeDropBox, 6, 10, 1), Tuple.Create(page.Y2CoolDisabledDropBox, 6, 14, 1),
                       Tuple.Create(page.HeatPumpChillerDropBox, 6, 8, 1), Tuple.Create(page.S2_AUTO_A_TFDropBox, 7, 3, 0),
                       Tuple.Create(page.OutdoorTempSensorDropBox, 9, 2, 0), Tuple.Create(page.HydAuxDefrostDropBox, 7, 7, 0),
                       Tuple.Create(page.SummerSetbackDropBox, 6, 11, 0)}
        For Each jumper In jumpers
            Dim box As ComboBox = jumper.Item1
            Dim index As Integer = jumper.Item2
            Dim bit As Integer = jumper.Item3
            ' Tries the setting position first, then the other one (1 - Item4).
            For Each choice As Integer In {jumper.Item4, 1 - jumper.Item4}
                box.SelectedIndex = choice
                Raise(box, "SelectionChangeCommitted")
                ' Shifts the last value written for the word down and masks it to the single bit.
                Assert.Equal(choice = jumper.Item4, (LastWrite(Sent(), index) >> bit And 1) = 1)
            Next
            ' An answer holding only that bit selects the setting position; an answer without it
            ' selects the other position.
            Answer(index, 1 << bit)
            Assert.Equal(jumper.Item4, box.SelectedIndex)
            Answer()
            Assert.Equal(1 - jumper.Item4, box.SelectedIndex)
        Next
    End Sub

    <Fact>
    Public Sub StageEnablesToggleTheirBits()
        Dim page As frmConfiguration = ConfigurationPage(0, 17)
        Raise(page.Stage1EnableChkBox, "Click")
        ' The first click writes P7 as &H700, bits 8 to 10.
        Assert.Equal(&H700, LastWrite(Sent(), 7))
        Raise(page.Stage2EnableChkBox, "Click")
        ' The stage 2 click clears bit 9: &H700 - &H200 = &H500.
        Assert.Equal(&H500, LastWrite(Sent(), 7))
        Answer(7, &H500)
        ' With P7 = &H500, stage 1 shows checked and stage 2 unchecked.
        Assert.True(page.Stage1EnableChkBox.Checked)
        Assert.False(page.Stage2EnableChkBox.Checked)
    End Sub

    <Fact>
    Public Sub FluidTypesWriteTheirListPosition()
        Dim page As frmConfiguration = ConfigurationPage(0, 2)
        page.OutdoorFluidTypeDropBox.SelectedIndex = 2
        ' Each fluid box writes its list position: outdoor to P32 and indoor to P30.
        Raise(page.OutdoorFluidTypeDropBox, "SelectionChangeCommitted")
        page.IndoorFluidTypeDropBox.SelectedIndex = 1
        Raise(page.IndoorFluidTypeDropBox, "SelectionChangeCommitted")
        ' An indoor fluid at position 1 enables the mix box; committing the mix box with no choice
        ' writes 0 to P31.
        Assert.True(page.IndoorFluidMixDropBox.Enabled)
        Raise(page.IndoorFluidMixDropBox, "SelectionChangeCommitted")
        Assert.Equal({"WP 32 2", "RP", "WP 30 1", "RP", "WP 31 0", "RP"}, Sent())
    End Sub

    <Fact>
    Public Sub DelaysAndCountsGoOutAsOneBatchAfterTheLastMouseUp()
        Dim page As frmConfiguration = ConfigurationPage(0, 17, 34, 9)
        page.HeatCoolDelay.Value = 7
        ' MouseUp sends nothing itself; it starts the delay timer so later edits join the same
        ' batch.
        Raise(page.HeatCoolDelay, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Raise(page.CMMaxCount, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        ' Emptying the count's text box makes it go out as 0, seen in P47 below.
        page.CMMaxCount.Controls.OfType(Of TextBox)().Single().Text = ""
        Assert.Empty(Sent())
        Assert.True(page.DelayChangeReadParametersTimer.Enabled)
        Raise(page.DelayChangeReadParametersTimer, "Tick")
        Dim lines() As String = Sent()
        ' 31 lines for 31 distinct parameters: each is written exactly once in the batch.
        Assert.Equal(31, lines.Select(Function(l) l.Split(" "c)(1)).Distinct().Count())
        Assert.Equal(31, lines.Length)
        ' HeatCoolDelay is P52. The untouched P34 keeps the 9 the page was built with.
        Assert.Equal(7, LastWrite(lines, 52))
        Assert.Equal(9, LastWrite(lines, 34))
        Assert.Equal(0, LastWrite(lines, 47))
        Assert.False(page.DelayChangeReadParametersTimer.Enabled)
        ' As with presets, the read comes on the second timer's tick.
        Raise(page.DelaySendReadParametersTimer, "Tick")
        Assert.Equal({"RP"}, Sent())
    End Sub

    <Fact>
    Public Sub BACnetFieldsWriteTheirParameters()
        Dim page As frmConfiguration = ConfigurationPage()
        page.BACNetBaudrateDropBox.SelectedIndex = 0
        ' Baud-rate position 0 writes 1 to P128, and each box's write is followed by "RP".
        Raise(page.BACNetBaudrateDropBox, "SelectionChangeCommitted")
        page.BACNetMaxInfoFramesDropBox.SelectedItem = "8"
        Raise(page.BACNetMaxInfoFramesDropBox, "SelectionChangeCommitted")
        Assert.Equal({"WP 128 1", "RP", "WP 88 8", "RP"}, Sent())
        ' The MAC address is held to a range: 200 is sent as 125 and 0 as 1. Text that is not a
        ' number sends no write, only "RP".
        For Each typed In {Tuple.Create("200", "WP 127 125"), Tuple.Create("0", "WP 127 1"), Tuple.Create("abc", "RP")}
            page.MACAddress.Text = typed.Item1
            Raise(page.MACAddress, "Validating", New CancelEventArgs())
            Assert.Equal(typed.Item2, Sent()(0))
        Next
        ' 100000 is split into words: P130 = 1, and the low word 34464 goes out as a signed value,
        ' 34464 - 65536 = -31072.
        page.InstanceNo.Text = "100000"
        Raise(page.InstanceNo, "Validating", New CancelEventArgs())
        Assert.Equal({"WP 130 1", "WP 129 -31072", "RP"}, Sent())
        Answer(130, 1, 129, 34464)
        Assert.Equal("100000", page.InstanceNo.Text)
    End Sub

    <Fact>
    Public Sub SerialNumberAndPasscodeGoOutOnEnterInTheYearBox()
        Dim page As frmConfiguration = ConfigurationPage()
        page.Ser_Num.Text = "40000"
        page.Ser_MM.Text = "7"
        page.Ser_YY.Text = "24"
        page.ActiveControl = page.Ser_YY
        ' Enter (character 13) in the year box sends P83 and P82 together; serial 40000 goes out
        ' as 40000 - 65536 = -25536.
        Raise(page.Ser_YY, "KeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal({"WP 83 -25536", "WP 82 1724", "RP"}, Sent())
        page.Ser_Num.Text = "x"
        page.Ser_MM.Text = "13"
        ' Leaving the year box sends too. A serial number that is not a number goes out as 0, and
        ' month 13 gives 10024.
        Raise(page.Ser_YY, "Validating", New CancelEventArgs())
        Assert.Equal({"WP 83 0", "WP 82 10024", "RP"}, Sent())
        ' The boxes are refilled from the board's answer, replacing what was typed.
        Answer(83, 40000, 82, 1724)
        Assert.Equal({"40000", "7", "24"}, {page.Ser_Num.Text, page.Ser_MM.Text, page.Ser_YY.Text})
    End Sub

    <Fact>
    Public Sub EnableButtonsToggleTheirBitAndTheirLEDFollows()
        Dim page As frmConfiguration = ConfigurationPage()
        ' Button, its LED, the parameter word, and the bit the button toggles.
        Dim buttons = {Tuple.Create(page.PM1EnableButton, page.LedPM1_Enabled, 8, 0), Tuple.Create(page.PM2EnableButton, page.LedPM2_Enabled, 8, 1),
                       Tuple.Create(page.ODFLOEnableButton, page.LedODFLO_Enabled, 8, 2), Tuple.Create(page.IDFLOEnableButton, page.LedIDFLO_Enabled, 8, 3),
                       Tuple.Create(page.CM1EnableButton, page.LedCM1_Enabled, 8, 4), Tuple.Create(page.CM2EnableButton, page.LedCM2_Enabled, 8, 5),
                       Tuple.Create(page.C1StatusEnableButton, page.LedC1Status_Enabled, 8, 6), Tuple.Create(page.C2StatusEnableButton, page.LedC2Status_Enabled, 8, 7),
                       Tuple.Create(page.DT1EnableButton, page.LedDT1_Enabled, 8, 10), Tuple.Create(page.DT2EnableButton, page.LedDT2_Enabled, 8, 11),
                       Tuple.Create(page.I_INEnableButton, page.LedI_IN_Enabled, 9, 4), Tuple.Create(page.I_OUTEnableButton, page.LedI_OUT_Enabled, 9, 5),
                       Tuple.Create(page.O_INEnableButton, page.LedO_IN_Enabled, 9, 6), Tuple.Create(page.O_OUTEnableButton, page.LedO_OUT_Enabled, 9, 7),
                       Tuple.Create(page.BAPISTAT4EnableButton, page.LedBAPISTAT_Enabled, 195, 0), Tuple.Create(page.WattnodeEnableButton, page.LedWattnode_Enabled, 195, 1),
                       Tuple.Create(page.LocalEEVEnableButton, page.LedLocalEEV_Enabled, 195, 2), Tuple.Create(page.RemoteEEVEnableButton, page.LedRemoteEEV_Enabled, 195, 3),
                       Tuple.Create(page.ODflowmeterEnableButton, page.LedODflowmeter_Enabled, 195, 4), Tuple.Create(page.IDflowmeterEnableButton, page.LedIDflowmeter_Enabled, 195, 5),
                       Tuple.Create(page.R454bDetectorEnableButton, page.LedR454bDetectorEnabled, 195, 6), Tuple.Create(page.P2057DisplayEnableButton, page.LedP2057DisplayEnabled, 195, 7)}
        For Each button In buttons
            Dim word As Integer = button.Item3
            ' Starting from zero, the first click sets only the button's bit; after the answer the
            ' LED turns green. The second click clears the bit again.
            Raise(button.Item1, "Click")
            Dim value As Integer = LastWrite(Sent(), word)
            Assert.Equal(1 << button.Item4, value)
            Answer(word, value)
            Assert.Same(page.GrnOn16.Image, button.Item2.Image)
            Raise(button.Item1, "Click")
            Assert.Equal(0, LastWrite(Sent(), word))
            Answer()
            Assert.Same(page.GrnOff16.Image, button.Item2.Image)
        Next
    End Sub

End Class
