''' <summary>
''' The Configuration Page, opened from the main window's menu: reading the board's configuration.
''' </summary>
Public Class ConfigurationPageTests

    ''' <summary>
    ''' Main window the facts open the page from; xUnit builds a new instance for every fact, so
    ''' each fact gets the window created after its own Restart.
    ''' </summary>
    ReadOnly Main As frmJALNODEXMain

    Public Sub New()
        Restart()
        Main = MainWindow()
    End Sub

    <Fact>
    Public Sub OpeningReadsParametersOnlyWhenNoneAreHeld()
        ' The first open finds no parameters held and asks the board with one "RP".
        Dim page As frmConfiguration = Open(Of frmConfiguration)(Main.ConfigurationToolStripMenuItem)
        Assert.Equal({"RP"}, Sent())
        page.Close()
        ' Clears the queue so the later Assert.Empty sees only what the second open sends.
        Sent()
        ' Once parameters are held (P83 = 12345, P82 = 11224), a second open sends nothing, and
        ' the page shows P82 as month 12 and year 24.
        AnswerRP(83, 12345, 82, 11224)
        page = Open(Of frmConfiguration)(Main.ConfigurationToolStripMenuItem)
        Assert.Empty(Sent())
        ' Opening skips the serial number boxes; the link timer's next tick fills them.
        Assert.Equal("", page.Ser_Num.Text)
        Raise(Main.LinkTimer, "Tick")
        Assert.Equal({"12345", "12", "24"}, {page.Ser_Num.Text, page.Ser_MM.Text, page.Ser_YY.Text})
        ' Double-clicking the LED asks for a fresh read even though parameters are already held.
        Raise(page.ParametersLED, "DoubleClick")
        Assert.Equal({"RP"}, Sent())
    End Sub

    <Fact>
    Public Sub ShowsTheBoardsConfiguration()
        ' Index/value pairs. P0 = 17 shows series W and P1 = 8 shows size 65. P195 = 16 is bit 4,
        ' so only the outdoor flowmeter LED is on. P8 = 1 lights PM1 and leaves PM2 off. The
        ' instance number is P130 × 65536 + P129: 1 × 65536 + 34464 = 100000.
        Dim board() As Integer = {0, 17, 1, 8, 2, 3, 3, 6, 6, 1, 8, 1, 34, 9, 127, 25, 128, 3, 88, 6, 129, 34464, 130, 1, 83, 40000, 82, 11224, 195, 16}
        Dim page As frmConfiguration = ConfigurationPage(board)
        Assert.Equal("W", page.ModelSeriesDropBox.Text)
        Assert.Equal("65", page.ModelSizeDropBox.Text)
        Assert.Equal("HACW", page.ModelFunctionDropBox.Text)
        Assert.Equal("R454b", page.RefrigerantTypeDropBox.Text)
        Assert.Equal("Hydronic", page.AirHydPriorityDropBox.Text)
        Assert.Equal(9D, page.ShortCycleDelay.Value)
        Assert.Equal("19200", page.BACNetBaudrateDropBox.Text)
        Assert.Equal("6", page.BACNetMaxInfoFramesDropBox.Text)
        Assert.Equal("25", page.MACAddress.Text)
        Assert.Equal("100000", page.InstanceNo.Text)
        Assert.Same(page.GrnOn16.Image, page.LedPM1_Enabled.Image)
        Assert.Same(page.GrnOff16.Image, page.LedPM2_Enabled.Image)
        Assert.Same(page.GrnOn16.Image, page.LedODflowmeter_Enabled.Image)
        Assert.Same(page.GrnOn16.Image, Main.ParametersLED.Image)
        Assert.Equal({"40000", "12", "24"}, {page.Ser_Num.Text, page.Ser_MM.Text, page.Ser_YY.Text})
        ' Building the page from parameters that are already held writes nothing back.
        Assert.Empty(Sent())
    End Sub

    <Fact>
    Public Sub ValuesOutsideARangeAreHeldWithinIt()
        ' P34 = 9999 lies above the short-cycle delay's maximum and P57 = 0 below the heat delay's
        ' minimum, so each control shows the nearest end of its range.
        Dim page As frmConfiguration = ConfigurationPage(0, 17, 34, 9999, 57, 0)
        Assert.Equal(page.ShortCycleDelay.Maximum, page.ShortCycleDelay.Value)
        Assert.Equal(page.LPS_SCDelayHeat.Minimum, page.LPS_SCDelayHeat.Value)
    End Sub

    <Fact>
    Public Sub ASeriesWithNoListEntryLeavesNoneSelected()
        ' Series code 6 has no list entry, so the box selects nothing; code 3 maps to "M1 Stash".
        Dim page As frmConfiguration = ConfigurationPage(0, 6)
        Assert.Equal(-1, page.ModelSeriesDropBox.SelectedIndex)
        page = ConfigurationPage(0, 3)
        Assert.Equal("M1 Stash", page.ModelSeriesDropBox.Text)
    End Sub

    <Fact>
    Public Sub EachSeriesSetsItsOwnLimitsAndRefrigerants()
        Dim page As frmConfiguration = ConfigurationPage(0, 1)
        ' A new reading with P0 = 13 changes the limits: O_OUT_Max appears and the cool and heat
        ' start-ignore maxima become 45 and 90.
        Answer(0, 13, 2, 3)
        Assert.True(page.O_OUT_Max.Visible)
        Assert.Equal({45D, 90D}, {page.LPSIgnoreOnStartCool.Maximum, page.LPSIgnoreOnStartHeat.Maximum})
        ' Under series 13, refrigerant code 7 shows R513a, so the refrigerant list follows the
        ' series.
        Answer(0, 13, 2, 4, 3, 7)
        Assert.Equal("R513a", page.RefrigerantTypeDropBox.Text)
    End Sub

End Class
