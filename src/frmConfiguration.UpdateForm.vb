Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ' List position in ModelSeriesDropBox of each series code (P0); -1 where the list has none.
    ReadOnly SeriesIndex() As Integer = {0, 1, 2, 19, 3, 4, -1, -1, 14, 6, 7, 8, 9, 10, 11, 12, -1, 13, 15, 16, 17, 18}

    ''' <summary>
    ''' Fills the page from the parameters held, once per RP answer. Setting the controls from code
    ''' raises none of the handlers that write the board.
    ''' </summary>
    Public Sub UpdateForm()
        ' The link timer calls this on every tick, so the fill runs only when ParameterChanged
        ' differs from the count last filled; a tick with nothing new still clears SkipSerOnLoad.
        If OldParameterChanged = ParameterChanged Then
            SkipSerOnLoad = False
            Exit Sub
        End If
        ' The count is recorded before any control is set, so every later tick returns early until
        ' ParameterChanged moves again.
        OldParameterChanged = ParameterChanged

        frmJALNODEXMain.ParametersLED.Image = GrnOn16.Image
        ParametersLED.Image = GrnOn16.Image
        ConfigurationTabs.Enabled = True
        Me.Text = "Configuration Page"

        ' A series code past the end of SeriesIndex, or one mapped to -1, leaves no item selected;
        ' for example, code 3 selects item 19 and code 6 selects none.
        ModelSeriesDropBox.SelectedIndex = If(eepromparameters(0) < SeriesIndex.Length, SeriesIndex(eepromparameters(0)), -1)
        LoadModelSeriesChange()
        ' This runs before ShowValue(DischargeControl, 203), which clamps to whatever Minimum and
        ' Maximum the control holds at that moment.
        SetDischargeControlLimits()

        ' P11 of 1 or 2 selects item 0 or 1, which NumberOfStagesDropBox_SelectionChangeCommitted
        ' turns back into SelectedIndex + 1; any other value selects nothing.
        NumberOfStagesDropBox.SelectedIndex = If(eepromparameters(11) = 1 Or eepromparameters(11) = 2, eepromparameters(11) - 1, -1)
        ' Clearing first means a P97 that matches no item leaves no selection, and if several
        ' items match, the last one wins; an item reading "480" matches P97 = 480 through Val.
        EEVStepsDropBox.SelectedIndex = -1
        For i As Integer = 0 To EEVStepsDropBox.Items.Count - 1
            If Val(EEVStepsDropBox.Items(i)) = eepromparameters(97) Then EEVStepsDropBox.SelectedIndex = i
        Next

        ' Jumper boxes, from the bit each one's handler writes.
        AirHydPriorityDropBox.SelectedIndex = If(CheckBitParameter(6, 0), 1, 0)
        NumberOfTanksDropBox.SelectedIndex = If(CheckBitParameter(6, 1), 1, 0)
        PC_Rejection_ModeDropBox.SelectedIndex = If(CheckBitParameter(6, 10), 1, 0)
        Y2CoolDisabledDropBox.SelectedIndex = If(CheckBitParameter(6, 14), 1, 0)
        HeatPumpChillerDropBox.SelectedIndex = If(CheckBitParameter(6, 8), 1, 0)
        ' These four are inverted: a set bit selects item 0 and a clear bit selects item 1.
        S2_AUTO_A_TFDropBox.SelectedIndex = If(CheckBitParameter(7, 3), 0, 1)
        OutdoorTempSensorDropBox.SelectedIndex = If(CheckBitParameter(9, 2), 0, 1)
        HydAuxDefrostDropBox.SelectedIndex = If(CheckBitParameter(7, 7), 0, 1)
        SummerSetbackDropBox.SelectedIndex = If(CheckBitParameter(6, 11), 0, 1)
        ' The two stage checkboxes take their bits directly.
        Stage1EnableChkBox.Checked = CheckBitParameter(7, 8)
        Stage2EnableChkBox.Checked = CheckBitParameter(7, 9)

        ' A fluid code is used as the list index, and a code at or past the item count selects
        ' nothing.
        OutdoorFluidTypeDropBox.SelectedIndex = If(eepromparameters(32) < OutdoorFluidTypeDropBox.Items.Count, eepromparameters(32), -1)
        IndoorFluidTypeDropBox.SelectedIndex = If(eepromparameters(30) < IndoorFluidTypeDropBox.Items.Count, eepromparameters(30), -1)

        ' Each box is clamped to its own limits, so P34 = 900 in a box with Maximum 600 shows 600
        ' while the parameter itself is left unchanged.
        ShowValue(DischargeControl, 203)
        ShowValue(ShortCycleDelay, 34)
        ShowValue(HeatCoolDelay, 52)
        ShowValue(LPS_SCDelayHeat, 57)
        ShowValue(HPS_SCDelayHeat, 66)
        ShowValue(LPS_SCDelayCool, 58)
        ShowValue(HPS_SCDelayCool, 67)
        ShowValue(ODFLO_SCDelay, 35)
        ShowValue(IDFLO_SCDelay, 39)
        ShowValue(CM_SCDelay, 46)
        ShowValue(CMMaxCount, 47)
        ShowValue(CMCountReduceTime, 48)
        ShowValue(CS_SCDelay, 49)
        ShowValue(CSMaxCount, 50)
        ShowValue(CSCountReduceTime, 51)
        ShowValue(PM_SCDelay, 43)
        ShowValue(PMMaxCount, 44)
        ShowValue(PMCountReduceTime, 45)
        ShowValue(LPSMaxCount, 59)
        ShowValue(LPSCountReduceTime, 60)
        ShowValue(HPSMaxCount, 68)
        ShowValue(HPSCountReduceTime, 69)
        ShowValue(ODFLOMaxCount, 36)
        ShowValue(ODFLOCountReduceTime, 37)
        ShowValue(IDFLOMaxCount, 40)
        ShowValue(IDFLOCountReduceTime, 41)
        ShowValue(LPSIgnoreOnStartHeat, 61)
        ShowValue(LPSIgnoreOnStartCool, 62)
        ShowValue(ODFLOIgnoreOnStart, 38)
        ShowValue(IDFLOIgnoreOnStart, 42)
        ShowValue(WV_Delay, 53)

        BACNetBaudrateDropBox.SelectedIndex = If(eepromparameters(128) < BACNetBaudrateDropBox.Items.Count, eepromparameters(128), -1)
        ' The item is found by its text, so a P88 whose number is not listed gives IndexOf's -1
        ' and no selection.
        BACNetMaxInfoFramesDropBox.SelectedIndex = BACNetMaxInfoFramesDropBox.Items.IndexOf(CStr(eepromparameters(88)))
        MACAddress.Text = eepromparameters(127)
        ' P130 is the high word and P129 the low word, so P130 = 1 and P129 = 5 show 65541.
        InstanceNo.Text = eepromparameters(130) * 65536 + eepromparameters(129)

        ' P82 is "1", the month and the two-digit year, as Ser_YY_Validating builds it.
        ' Load's own call skips them; a count ParameterChanged never reaches makes the link
        ' timer's next call fill them.
        If SkipSerOnLoad Then
            SkipSerOnLoad = False
            OldParameterChanged = UShort.MaxValue
        Else
            ' Ser_YY takes the last two characters and Ser_MM whatever lies between the leading
            ' character and those two. "1724" gives 7 and 24, and "11224" gives 12 and 24;
            ' Math.Max keeps Mid's length from going negative for a value shorter than three
            ' characters.
            Dim Passcode As String = eepromparameters(82)
            Ser_Num.Text = eepromparameters(83)
            Ser_YY.Text = Strings.Right(Passcode, 2)
            Ser_MM.Text = Mid(Passcode, 2, Math.Max(0, Passcode.Length - 3))
        End If

        ' Each LED shows the on image when its bit is set and the off image otherwise, reading
        ' bits of P8, P9 and P195.
        ShowLED(LedPM1_Enabled, 8, 0)
        ShowLED(LedPM2_Enabled, 8, 1)
        ShowLED(LedODFLO_Enabled, 8, 2)
        ShowLED(LedIDFLO_Enabled, 8, 3)
        ShowLED(LedCM1_Enabled, 8, 4)
        ShowLED(LedCM2_Enabled, 8, 5)
        ShowLED(LedC1Status_Enabled, 8, 6)
        ShowLED(LedC2Status_Enabled, 8, 7)
        ShowLED(LedDT1_Enabled, 8, 10)
        ShowLED(LedDT2_Enabled, 8, 11)
        ShowLED(LedI_IN_Enabled, 9, 4)
        ShowLED(LedI_OUT_Enabled, 9, 5)
        ShowLED(LedO_IN_Enabled, 9, 6)
        ShowLED(LedO_OUT_Enabled, 9, 7)
        ShowLED(LedBAPISTAT_Enabled, 195, 0)
        ShowLED(LedWattnode_Enabled, 195, 1)
        ShowLED(LedLocalEEV_Enabled, 195, 2)
        ShowLED(LedRemoteEEV_Enabled, 195, 3)
        ShowLED(LedODflowmeter_Enabled, 195, 4)
        ShowLED(LedIDflowmeter_Enabled, 195, 5)
        ShowLED(LedR454bDetectorEnabled, 195, 6)
        ShowLED(LedP2057DisplayEnabled, 195, 7)
    End Sub

    ''' <summary>
    ''' Mono's ContainerControl.Validate is not implemented. Enter in a box calls this instead: the
    ''' focus moves on, which raises the box's Validating.
    ''' </summary>
    Public Shadows Function Validate() As Boolean
        ' The arguments move forward through tab stops only, into nested controls, wrapping at the
        ' end. The result is False when no other control can take the focus, and then no
        ' Validating is raised.
        Return SelectNextControl(ActiveControl, True, True, True, True)
    End Function

    ''' <summary>
    ''' Shows a parameter in a NumericUpDown, held within the control's own limits.
    ''' </summary>
    Private Sub ShowValue(ByVal box As NumericUpDown, ByVal index As Integer)
        ' Setting NumericUpDown.Value outside Minimum and Maximum throws, so the parameter is
        ' clamped before it is assigned.
        box.Value = Math.Max(box.Minimum, Math.Min(box.Maximum, CDec(eepromparameters(index))))
    End Sub

    Private Sub ShowLED(ByVal led As PictureBox, ByVal index As Integer, ByVal bit As Integer)
        led.Image = If(CheckBitParameter(index, bit), GrnOn16.Image, GrnOff16.Image)
    End Sub

    '--------------------------------------------------------------------------
    '                   MODEL SIZE P1, FUNCTION P2, REFRIGERANT P3,
    '                       STAGES P11, EEV STEPS P97
    '--------------------------------------------------------------------------
    ' Each code is the one whose model table entry the chosen item shows; an item with no code
    ' writes nothing.
    Private Sub ModelSizeDropBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModelSizeDropBox.SelectionChangeCommitted
        ' Val reads the number at the start of the item's text, and its position in model_size is
        ' the code; a size that is absent gives -1 and writes nothing.
        Dim code As Integer = Array.IndexOf(model_size, CUShort(Val(ModelSizeDropBox.SelectedItem)))
        If code >= 0 Then ChangeParameterValue(1, code)
        ' Each handler asks for the parameters again even when nothing was written, so the page is
        ' refilled from what the board holds.
        SendReadParameters()
    End Sub

    Private Sub ModelFunctionDropBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModelFunctionDropBox.SelectionChangeCommitted
        ' The first of codes 0 to 6 whose model_function entry equals the chosen item is written;
        ' if none matches, P2 is left as it was.
        For code As Integer = 0 To 6
            If model_function(code) = ModelFunctionDropBox.SelectedItem Then
                ChangeParameterValue(2, code)
                Exit For
            End If
        Next
        SendReadParameters()
    End Sub

    Private Sub RefrigerantTypeDropBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefrigerantTypeDropBox.SelectionChangeCommitted
        ' The position of the chosen item in model_refrigerant is the code; -1 means it is absent
        ' and no write is made.
        Dim code As Integer = Array.IndexOf(model_refrigerant, RefrigerantTypeDropBox.SelectedItem)
        If code >= 0 Then ChangeParameterValue(3, code)
        SendReadParameters()
    End Sub

    Private Sub NumberOfStagesDropBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberOfStagesDropBox.SelectionChangeCommitted
        ' This is the inverse of the fill: item 0 writes 1 and item 1 writes 2.
        ChangeParameterValue(11, NumberOfStagesDropBox.SelectedIndex + 1)
        SendReadParameters()
    End Sub

    Private Sub EEVStepsDropBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EEVStepsDropBox.SelectionChangeCommitted
        ' Val takes the leading number of the item's text, the same reading the fill uses to find
        ' the item from P97.
        ChangeParameterValue(97, Val(EEVStepsDropBox.SelectedItem))
        SendReadParameters()
    End Sub

End Class
