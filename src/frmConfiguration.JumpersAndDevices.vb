' Handles the configuration form's jumper drop-downs, enable buttons, fluid and BACnet choices and
' serial-number fields by turning each user choice into writes to numbered controller parameters.
' Most handlers read-modify-write one bit of a bit-field parameter (6, 7, 8, 9 or 195) through the
' Set, Clear, Toggle and CheckBitParameter helpers. Each passes the result to ChangeParameterValue
' and finishes with SendReadParameters so the form is refreshed from the device. Some choices
' cascade: the tank and heat-pump drop-downs also change parameters 4, 7, 8, 9 and 30 and use
' PushComd to queue WN/WU commands that rename analog inputs AI4 and AI5 and set their units. The
' outdoor flowmeter is set up by a timer-driven step sequence whose position is kept in
' ConfigToODflowmeter; the configure button resets it to 0, and it stops after its final status
' check.
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------
    '                       DROP BOX JUMPER FUNCTIONS
    '                               BIT 6
    '--------------------------------------------------------------------------
    Private Sub JumperPriority_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AirHydPriorityDropBox.SelectionChangeCommitted
        Dim Value As UInt16
        ' Index 1 sets bit 0 of parameter 6; any other index, including 0, clears it, and the word
        ' is written once after the choice.
        If AirHydPriorityDropBox.SelectedIndex = 1 Then
            Value = SetBitParameter(6, 0)    'set bit 0
        Else
            Value = ClearBitParameter(6, 0)    'clear bit 0
        End If
        ChangeParameterValue(6, Value)
        SendReadParameters()
    End Sub


    Private Sub JumperTanks_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberOfTanksDropBox.SelectionChangeCommitted
        Dim Value As UInt16
        ' Index 1 selects the sensor-based tank setup: bits 1 and 6 of parameter 6 are set and bit
        ' 2 is cleared, both bits 8 and 9 of parameter 9 are set, and inputs AI4 and AI5 get new
        ' names and the unit in UnitNames(3). Any other index clears bit 1 and leaves parameter 9
        ' with bit 9 set and bit 8 cleared; bits 6 and 2 of parameter 6 are not touched in that
        ' branch.
        If NumberOfTanksDropBox.SelectedIndex = 1 Then
            Value = SetBitParameter(6, 1)      'set bit 1
            ChangeParameterValue(6, Value)
            Value = SetBitParameter(6, 6)   'Set Tanks by sensor
            ChangeParameterValue(6, Value)
            ' The return values of these parameter-9 calls are unused; parameter 9 is written
            ' once, from eepromparameters(9), after the If.
            SetBitParameter(9, 9)           'CTS
            SetBitParameter(9, 8)           'HTS
            Value = ClearBitParameter(6, 2)    'Clear HTS temp set
            ChangeParameterValue(6, Value)
            ' Trim removes the leading space that Str puts before a non-negative number, so the
            ' input's enum value sits right after "WN ".
            PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI4)) & " Cold_Tank(CTS)")
            PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI5)) & " Hot_Tank(HTS)")
            PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI4)) & " " & Str(UnitNames(3).Unit))
            PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI5)) & " " & Str(UnitNames(3).Unit))
        Else
            Value = ClearBitParameter(6, 1)    'Clear bit 1
            ChangeParameterValue(6, Value)
            SetBitParameter(9, 9)          'CTS
            ClearBitParameter(9, 8)        'HTS
        End If
        ' Both branches reach this line, so a tank choice resends parameter 9 even when only bit 1
        ' of parameter 6 changed.
        ChangeParameterValue(9, eepromparameters(9))
        'Air Temp sensing
        Value = ClearBitParameter(6, 13)
        ChangeParameterValue(6, Value)
        ' Whatever the tank choice, bit 13 of parameter 6 ends cleared and bits 12 and 13 of
        ' parameter 7 end set; parameter 7 is written from eepromparameters(7) because these two
        ' calls' results are discarded.
        SetBitParameter(7, 12)
        SetBitParameter(7, 13)
        ChangeParameterValue(7, eepromparameters(7))
        SendReadParameters()
    End Sub

    '--------------------------------------------------------------------------
    '                       DROP BOX JUMPER FUNCTIONS
    '                               BIT 3
    '--------------------------------------------------------------------------
    Private Sub JumperS2_AUTO_A_TF_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S2_AUTO_A_TFDropBox.SelectionChangeCommitted
        Dim Value As UInt16
        ' Polarity differs from the drop-downs above: index 0 sets bit 3 of parameter 7. Any other
        ' index clears it and also writes 0 to parameter 23, so going back to index 0 later does
        ' not restore the old parameter 23.
        If S2_AUTO_A_TFDropBox.SelectedIndex = 0 Then
            Value = SetBitParameter(7, 3)    'set bit 3
            ChangeParameterValue(7, Value)
        Else
            Value = ClearBitParameter(7, 3)    'clear bit 3
            ChangeParameterValue(7, Value)
            ChangeParameterValue(23, 0)  'Set restoration temp to 0
        End If
        SendReadParameters()
    End Sub
    '--------------------------------------------------------------------------
    '                       DROP BOX JUMPER FUNCTIONS
    '                            BIT 10 Program Mode
    '--------------------------------------------------------------------------
    Private Sub JumperPC_Rejection_Mode_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PC_Rejection_ModeDropBox.SelectionChangeCommitted
        Dim Value As UInt16
        ' Here index 0 clears the bit and every other index sets it.
        If PC_Rejection_ModeDropBox.SelectedIndex = 0 Then
            Value = ClearBitParameter(6, 10)    'clear bit 10
        Else
            Value = SetBitParameter(6, 10)    'set bit 10
        End If
        ChangeParameterValue(6, Value)
        SendReadParameters()
    End Sub
    '--------------------------------------------------------------------------
    '                       DROP BOX JUMPER FUNCTIONS
    '                            BIT 14 Y2Cool Disabled
    '--------------------------------------------------------------------------
    Private Sub JumperY2CoolDisabled_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y2CoolDisabledDropBox.SelectionChangeCommitted
        Dim Value As UInt16
        ' Same pattern on bit 14 of parameter 6: only index 0 leaves the bit clear.
        If Y2CoolDisabledDropBox.SelectedIndex = 0 Then
            Value = ClearBitParameter(6, 14)    'clear bit 14
        Else
            Value = SetBitParameter(6, 14)    'set bit 14
        End If
        ChangeParameterValue(6, Value)
        SendReadParameters()
    End Sub

    '--------------------------------------------------------------------------
    '                       DROP BOX JUMPER FUNCTIONS
    '                               BIT 8
    '--------------------------------------------------------------------------
    Private Sub JumperHeatPumpChiller_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeatPumpChillerDropBox.SelectionChangeCommitted
        Dim Value As UInt16
        ' Index 1 sets bit 8 of parameter 6. Both branches then write exactly 8 to parameter 4,
        ' whatever eepromparameters(3) holds, so a larger value already in parameter 4 is replaced
        ' too.
        If HeatPumpChillerDropBox.SelectedIndex = 1 Then
            Value = SetBitParameter(6, 8)    'set bit 8
            ChangeParameterValue(6, Value)
            'Must change the stage 2 time delay to at least 8
            If eepromparameters(3) = 3 Then
                ChangeParameterValue(4, 8)
            Else
                ChangeParameterValue(4, 8)
            End If
            ' When bit 6 of parameter 6 (set by the sensor tank choice) is on, AI4 is renamed to
            ' the cold-tank name and bit 8 of parameter 9 is set; bits 2 and 9 of parameter 9 are
            ' cleared in every index-1 case.
            If CheckBitParameter(6, 6) Then
                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI4)) & " Cold_Tank(CTS)")
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI4)) & " " & Str(UnitNames(3).Unit))
                SetBitParameter(9, 8)           'HTS
            End If
            ClearBitParameter(9, 2)
            ClearBitParameter(9, 9)
        Else
            Value = ClearBitParameter(6, 8)     'Clear bit 8
            ChangeParameterValue(6, Value)
            'Must change the stage 2 time delay to at least 8
            ChangeParameterValue(4, 8)
            ' With bit 6 on, this branch puts parameter 9 back to bit 9 set and bit 8 cleared, the
            ' same state the tank drop-down's non-sensor branch writes.
            If CheckBitParameter(6, 6) Then
                SetBitParameter(9, 9)           'CTS
                ClearBitParameter(9, 8)           'HTS
            End If
            ' Only this branch enables the outdoor sensor drop-down; this handler never disables
            ' it.
            OutdoorTempSensorDropBox.Enabled = True
        End If
        ' Parameters 9, 30 and 8 are written for every choice: 9 carries the bit changes above, 30
        ' takes the indoor fluid drop-down's index, and 8 is sent as held in eepromparameters(8).
        ChangeParameterValue(9, eepromparameters(9))

        ChangeParameterValue(30, IndoorFluidTypeDropBox.SelectedIndex)
        ChangeParameterValue(8, eepromparameters(8))

        SendReadParameters()
    End Sub

    '--------------------------------------------------------------------------
    '                       DROP BOX JUMPER FUNCTIONS
    '                               BIT 2
    '--------------------------------------------------------------------------
    Private Sub JumperOutdoorTempSensor_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutdoorTempSensorDropBox.SelectionChangeCommitted
        Dim Value As UInt16
        ' Index 0 sets bit 2 of parameter 9 and any other index clears it; the heat-pump
        ' drop-down's index-1 branch also clears this same bit.
        If OutdoorTempSensorDropBox.SelectedIndex = 0 Then
            Value = SetBitParameter(9, 2)    'set bit 2
        Else
            Value = ClearBitParameter(9, 2)    'clear bit 2
        End If
        ChangeParameterValue(9, Value)
        SendReadParameters()
    End Sub

    '--------------------------------------------------------------------------
    '                       DROP BOX JUMPER FUNCTIONS
    '                               BIT 7
    '--------------------------------------------------------------------------
    Private Sub JumperHYD_AUX_Defrost_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HydAuxDefrostDropBox.SelectionChangeCommitted
        Dim Value As UInt16
        ' Index 0 sets bit 7 of parameter 7; any other index clears it.
        If HydAuxDefrostDropBox.SelectedIndex = 0 Then
            Value = SetBitParameter(7, 7)    'set bit 7
        Else
            Value = ClearBitParameter(7, 7)    'clear bit 7
        End If
        ChangeParameterValue(7, Value)
        SendReadParameters()
    End Sub
    '***************************************************************************
    '
    '                       DROP BOX JUMPER FUNCTIONS
    '                               BIT 11
    '
    '***************************************************************************
    Private Sub JumperSummerSetback_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummerSetbackDropBox.SelectionChangeCommitted
        Dim Value As UInt16
        ' Index 0 sets bit 11 of parameter 6; any other index clears it.
        If SummerSetbackDropBox.SelectedIndex = 0 Then
            Value = SetBitParameter(6, 11)    'set bit 11
        Else
            Value = ClearBitParameter(6, 11)    'clear bit 11
        End If
        ChangeParameterValue(6, Value)
        SendReadParameters()
    End Sub

    '***************************************************************************
    '
    '                       CHECKBOX JUMPER FUNCTIONS
    '
    '***************************************************************************
    Private Sub Stage1EnableChkBox_Click(sender As Object, e As EventArgs) Handles Stage1EnableChkBox.Click
        ' The click handler only delegates, so Stage1Enable can also be called without a click.
        Stage1Enable()
    End Sub
    Sub Stage1Enable()
        'Set changed value parameter
        Dim Value As UInt16
        ' The flip works on the stored parameter word, not on the check box's Checked value, so
        ' each call inverts bit 8 of parameter 7 from its current stored state.
        Value = ToggleBitParameter(7, 8)
        ChangeParameterValue(7, Value)
        'Change last stage on to stage 1 if absent
        If (eepromparameters(0) <> &H14) And (eepromparameters(0) <> &H4) Then
            If CheckBitParameter(7, 8) Then
                Value = SetBitParameter(7, 9)
                ChangeParameterValue(7, Value)
            Else
                Value = ClearBitParameter(7, 9)
                ChangeParameterValue(7, Value)
            End If
        End If
        'Change any stages on
        If CheckBitParameter(7, 8) Or CheckBitParameter(7, 9) Then
            Value = SetBitParameter(7, 10)
            ChangeParameterValue(7, Value)
        Else
            If Not CheckBitParameter(7, 8) And Not CheckBitParameter(7, 9) Then
                Value = ClearBitParameter(7, 10)
                ChangeParameterValue(7, Value)
            End If
        End If
        SendReadParameters()
    End Sub

    Private Sub Stage2EnableChkBox_Click(sender As Object, e As EventArgs) Handles Stage2EnableChkBox.Click
        Stage2Enable()
    End Sub
    Sub Stage2Enable()
        'Set changed value parameter
        Dim Value As UInt16
        ' Stage 2 flips only bit 9 and consults neither parameter 0 nor bit 8. Bit 10 is then
        ' recomputed as bit 8 OR bit 9; for example, with bit 8 clear, bit 9 going from 1 to 0
        ' clears bit 10.
        Value = ToggleBitParameter(7, 9)
        ChangeParameterValue(7, Value)
        'Change any stages on
        If CheckBitParameter(7, 8) Or CheckBitParameter(7, 9) Then
            Value = SetBitParameter(7, 10)
            ChangeParameterValue(7, Value)
        Else
            If Not CheckBitParameter(7, 8) And Not CheckBitParameter(7, 9) Then
                Value = ClearBitParameter(7, 10)
                ChangeParameterValue(7, Value)
            End If
        End If
        SendReadParameters()
    End Sub


    '--------------------------------------------------------------------------
    '                           P32
    '--------------------------------------------------------------------------
    Private Sub OutdoorFluidType_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutdoorFluidTypeDropBox.SelectionChangeCommitted

        ' The fluid type is stored as the drop-down's index, so reordering the list changes the
        ' value written.
        ChangeParameterValue(32, OutdoorFluidTypeDropBox.SelectedIndex)
        SendReadParameters()

    End Sub

    '--------------------------------------------------------------------------
    '                           P33
    '--------------------------------------------------------------------------
    Private Sub OutdoorFluidMix_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutdoorFluidMixDropBox.SelectionChangeCommitted

        ' The mix passes the selected item itself, not its position, so the list's entries are the
        ' values written to parameter 33.
        ChangeParameterValue(33, OutdoorFluidMixDropBox.SelectedItem)
        SendReadParameters()

    End Sub
    '--------------------------------------------------------------------------
    '                           P30
    '--------------------------------------------------------------------------
    Private Sub IndoorFluidType_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndoorFluidTypeDropBox.SelectionChangeCommitted

        ' Same index-as-value scheme as parameter 32; the heat-pump handler also rewrites
        ' parameter 30 from this drop-down's index.
        ChangeParameterValue(30, IndoorFluidTypeDropBox.SelectedIndex)
        SendReadParameters()

    End Sub
    '--------------------------------------------------------------------------
    '                           P31
    '--------------------------------------------------------------------------
    Private Sub IndoorFluidMix_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndoorFluidMixDropBox.SelectionChangeCommitted

        ' Same item-as-value scheme as parameter 33.
        ChangeParameterValue(31, IndoorFluidMixDropBox.SelectedItem)
        SendReadParameters()

    End Sub


    Public Sub DischargeControl_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DischargeControl.MouseUp
        ' Releasing the slider writes nothing here; the write and read-back are left to
        ' DelayChangeReadParameters.
        DelayChangeReadParameters()
    End Sub

    Private Sub SetDischargeControlLimits()

        ' Indices 0 and 6, and any unlisted index including -1 for no selection, get 225 to 475;
        ' indices 1 to 5, 7 and 8 get 150 to 350.
        Select Case RefrigerantTypeDropBox.SelectedIndex
            Case 0, 6
                DischargeControl.Maximum = 475
                DischargeControl.Minimum = 225
            Case 1, 2, 3, 4, 5, 7, 8
                DischargeControl.Maximum = 350
                DischargeControl.Minimum = 150
            Case Else
                DischargeControl.Maximum = 475
                DischargeControl.Minimum = 225
        End Select

    End Sub

    Private Sub BACNetBaudrateDropBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BACNetBaudrateDropBox.SelectionChangeCommitted
        ' Index 0 is never written: choosing it moves the drop-down to index 1 before parameter
        ' 128 is set.
        If BACNetBaudrateDropBox.SelectedIndex = 0 Then BACNetBaudrateDropBox.SelectedIndex = 1
        ChangeParameterValue(128, BACNetBaudrateDropBox.SelectedIndex)
        SendReadParameters()

    End Sub

    Private Sub BACNetMaxInfoFramesDropBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BACNetMaxInfoFramesDropBox.SelectionChangeCommitted
        ' Writes the selected item's value, not its index, to parameter 88.
        ChangeParameterValue(88, BACNetMaxInfoFramesDropBox.SelectedItem)
        SendReadParameters()
    End Sub

    Private Sub ValidateOnEnter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles InstanceNo.KeyPress, MACAddress.KeyPress, Ser_YY.KeyPress
        ' Enter is marked handled so the box does not take the character. Validate then raises
        ' Validating for the active control, which writes that field's parameter.
        If e.KeyChar = vbCr Then
            e.Handled = True
            Me.Validate()
        End If
    End Sub

    Private Sub TabOnEnter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Ser_MM.KeyPress, Ser_Num.KeyPress
        ' Enter in the month or number field moves focus on with a simulated Tab instead of
        ' validating; TabIndex here is the form's own property.
        If e.KeyChar = vbCr Then
            e.Handled = True
            TabIndex = TabIndex + 1
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub Ser_YY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ser_YY.Validating
        ' A non-numeric year is replaced by "00" before it is joined into the passcode.
        If Not (IsNumeric(Ser_YY.Text)) Then Ser_YY.Text = "00"

        'Passcode
        Dim Num As Short
        Dim SerNum As UInt16
        If (IsNumeric(Ser_Num.Text)) Then
            ' The serial number must lie in 1 to 65535 and is stored as a signed 16-bit value with
            ' the same bit pattern. Example: 40000 gives 65536 - 40000 = 25536, so Num = -25536.
            ' 32768 is handled on its own because 65536 - 32768 does not fit in a Short. Zero,
            ' out-of-range or non-numeric text gives 0.
            If (Ser_Num.Text > 0) And (Ser_Num.Text <= 65535) Then
                SerNum = Ser_Num.Text
                If SerNum > 32767 Then
                    If SerNum = 32768 Then
                        Num = SerNum * (-1)
                    Else
                        Dim Magnitude As Short = 65536 - SerNum
                        Num = Magnitude * (-1)
                    End If
                Else
                    Num = SerNum
                End If
            Else
                Num = 0
            End If
        Else
            Num = 0
        End If

        Dim Passcode As String
        ' The passcode joins "1", the month text as typed and the year text. Month "12" and year
        ' "05" give "11205", while month "7" gives "1705", not "10705". A missing or out-of-range
        ' month gives "100" plus the year, e.g. "10005".
        If ((IsNumeric(Ser_MM.Text)) And (Val(Ser_MM.Text) > 0) And (Val(Ser_MM.Text) < 13)) Then
            Passcode = "1" & Ser_MM.Text & Ser_YY.Text
        Else
            Passcode = "100" & Ser_YY.Text
        End If
        ' Focus moves on by setting the form's TabIndex and sending Tab before the parameters are
        ' written.
        TabIndex = 600
        SendKeys.Send(vbTab)

        ' Parameter 83 gets the signed serial and parameter 82 the passcode; Int truncates the
        ' number that Visual Basic converts the passcode string to.
        ChangeParameterValue(83, Num)
        ChangeParameterValue(82, Int(Passcode))
        SendReadParameters()
    End Sub

    Private Sub MACAddress_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles MACAddress.Validating
        ' Numeric text is clamped into 1 to 125 and written back to the box before parameter 127
        ' is set; non-numeric text writes nothing, but parameters are still read back.
        If IsNumeric(MACAddress.Text) Then
            If MACAddress.Text < 1 Then
                MACAddress.Text = 1
            ElseIf MACAddress.Text > 125 Then
                MACAddress.Text = 125
            End If
            ChangeParameterValue(127, MACAddress.Text)
        End If
        SendReadParameters()
    End Sub


    Private Sub InstanceNo_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles InstanceNo.Validating
        Dim NumLO, NumHI As Short
        Dim IDnumber As Integer
        If IsNumeric(InstanceNo.Text) Then
            ' A value below 1 is raised to 1 and one above 4194303 lowered to it. Non-numeric text
            ' writes nothing, but parameters are still read back.
            If InstanceNo.Text < 1 Then
                InstanceNo.Text = 1
            ElseIf InstanceNo.Text > 4194303 Then
                InstanceNo.Text = 4194303
            End If
            IDnumber = InstanceNo.Text
            ' The clamped ID, at most 4194303 (2^22 - 1), is split into two signed 16-bit halves
            ' in machine byte order; on little-endian machines offset 0 is the low half. Example:
            ' 100000 is &H000186A0, so NumLO is &H86A0 read as -31072 and NumHI is 1. The high
            ' half goes to parameter 130, written before the low half goes to 129.
            Dim ByteArray() As Byte = BitConverter.GetBytes(IDnumber)
            NumLO = BitConverter.ToInt16(ByteArray, 0)
            NumHI = BitConverter.ToInt16(ByteArray, 2)
            ChangeParameterValue(130, NumHI)
            ChangeParameterValue(129, NumLO)
        End If
        SendReadParameters()
    End Sub


    Private Sub PM1EnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PM1EnableButton.Click
        Dim Value As UInt16

        ' Each enable button from here on flips one bit of a bit-field parameter, writes the word
        ' and reads all parameters back, so a second click undoes the first. Parameter 8 carries
        ' bits 0 to 7, 10 and 11 for these buttons.
        Value = ToggleBitParameter(8, 0)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub

    Private Sub PM2EnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PM2EnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(8, 1)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub


    Private Sub ODFLOEnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ODFLOEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(8, 2)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub


    Private Sub IDFLOEnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDFLOEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(8, 3)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub


    Private Sub O_INEnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles O_INEnableButton.Click
        Dim Value As UInt16

        ' The four inlet and outlet buttons use bits 4 to 7 of parameter 9, the same word that the
        ' tank and heat-pump drop-downs rewrite.
        Value = ToggleBitParameter(9, 6)
        ChangeParameterValue(9, Value)
        SendReadParameters()

    End Sub


    Private Sub O_OUTEnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles O_OUTEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(9, 7)
        ChangeParameterValue(9, Value)
        SendReadParameters()

    End Sub


    Private Sub I_INEnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles I_INEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(9, 4)
        ChangeParameterValue(9, Value)
        SendReadParameters()

    End Sub


    Private Sub I_OUTEnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles I_OUTEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(9, 5)
        ChangeParameterValue(9, Value)
        SendReadParameters()

    End Sub


    Private Sub CM1EnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM1EnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(8, 4)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub


    Private Sub CM2EnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CM2EnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(8, 5)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub


    Private Sub C1StatusEnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1StatusEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(8, 6)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub


    Private Sub C2StatusEnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C2StatusEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(8, 7)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub
    Private Sub DT1EnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DT1EnableButton.Click
        Dim Value As UInt16

        ' The two DT buttons take bits 10 and 11 of parameter 8; bits 8 and 9 are not toggled by
        ' any button in this class.
        Value = ToggleBitParameter(8, 10)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub

    Private Sub DT2EnableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DT2EnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(8, 11)
        ChangeParameterValue(8, Value)
        SendReadParameters()

    End Sub
    Private Sub BAPISTAT4EnableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BAPISTAT4EnableButton.Click
        Dim Value As UInt16

        ' Bits 0 to 5 of parameter 195 are toggled by this button and the enable buttons that
        ' follow, one bit each.
        Value = ToggleBitParameter(195, 0)
        ChangeParameterValue(195, Value)
        SendReadParameters()
    End Sub
    Private Sub BAPISTAT4ConfigButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BAPISTAT4ConfigButton.Click
        ' Nothing is written here; configuration runs by clicking the pool-room form's own button
        ' through its My.Forms default instance.
        My.Forms.frmPoolRoomControl.ConfigureBAPISTAT4Button.PerformClick()
    End Sub
    Private Sub WattnodeEnableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WattnodeEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(195, 1)
        ChangeParameterValue(195, Value)
        SendReadParameters()
    End Sub
    Private Sub LocalEEVEnableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalEEVEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(195, 2)
        ChangeParameterValue(195, Value)
        SendReadParameters()
    End Sub
    Private Sub RemoteEEVEnableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoteEEVEnableButton.Click
        Dim Value As UInt16

        Value = ToggleBitParameter(195, 3)
        ChangeParameterValue(195, Value)
        SendReadParameters()
    End Sub
    Private Sub ODflowmeterEnableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ODflowmeterEnableButton.Click
        Dim Value As UInt16
        Value = ToggleBitParameter(195, 4)
        ChangeParameterValue(195, Value)
        SendReadParameters()

        ' After the toggle, the configure button is enabled exactly when bit 4 is set, and the
        ' status label returns to Ready in normal color.
        If CheckBitParameter(195, 4) Then
            ODflowmeterConfigButton.Enabled = True
        Else
            ODflowmeterConfigButton.Enabled = False
        End If
        ODFLowConfigText.Text = "Ready"
        ODFLowConfigText.ForeColor = System.Drawing.SystemColors.ControlText

    End Sub
    Private Sub ODflowmeterConfigButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ODflowmeterConfigButton.Click


        ' Parameters 196 and 197 are set to 11520 and 1 before the first step; steps 2 and 4 later
        ' change 196 again, and step 6 sets 197 to 0.
        ChangeParameterValue(196, 11520)   'Set ID to 11520 (default)
        ChangeParameterValue(197, 1)   'Set Baud rate
        ' Step 0 runs on the next timer tick. The button stays disabled while the sequence runs,
        ' and only a failed final check enables it again.
        ConfigToODflowmeter = 0
        ODflowmeterConfigTimer.Enabled = True
        ODflowmeterConfigButton.Enabled = False
        ODflowmeterConfigButton.Text = "Configuring..."
        ODFLowConfigText.Visible = True
        ODFLowConfigText.ForeColor = System.Drawing.SystemColors.ControlText
        ODFLowConfigText.Text = "Ready"
    End Sub
    Private Sub ODflowmeterConfigTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ODflowmeterConfigTimer.Tick


        ' Each tick first stops the timer, does one step, advances ConfigToODflowmeter and
        ' restarts the timer, so steps run one per interval; step 8 does not restart it, which
        ' ends the sequence.
        ODflowmeterConfigTimer.Enabled = False

        Select Case ConfigToODflowmeter
            Case 0 ' Set Instance #
                ' Steps 0, 1, 3 and 5 queue WM commands. Steps 2, 4 and 6 change parameter 196 or
                ' 197 between them, and step 6 also queues a WM command and shows Testing Device.
                PushComd("WM", "WM 6 1 320 13")
                ConfigToODflowmeter += 1
                ODflowmeterConfigTimer.Enabled = True
                ODFLowConfigText.Text = "Setting Device Address (ID)"
            Case 1 ' Broadcast the instance #
                PushComd("WM", "WM 6 13 321 0")
                ConfigToODflowmeter += 1
                ODflowmeterConfigTimer.Enabled = True
            Case 2 'Set Station ID
                ChangeParameterValue(196, 4966)   ' Set Station ID to 4966 (default)
                ConfigToODflowmeter += 1
                ODflowmeterConfigTimer.Enabled = True
                ODFLowConfigText.Text = "Setting Device Baud Rate"
            Case 3 ' Set Baud Rate
                PushComd("WM", "WM 6 13 322 19200")
                ConfigToODflowmeter += 1
                ODflowmeterConfigTimer.Enabled = True
            Case 4 ' Set Station ID
                ChangeParameterValue(196, 1920)    ' Set Station ID to 1920 (default)
                ConfigToODflowmeter += 1
                ODflowmeterConfigTimer.Enabled = True
            Case 5 ' Set Parity
                PushComd("WM", "WM 6 13 324 0")
                ConfigToODflowmeter += 1
                ODflowmeterConfigTimer.Enabled = True
                ODFLowConfigText.Text = "Setting Device Parity"
            Case 6 ' Set BAud rate
                ChangeParameterValue(197, 0)   'Set Baud rate (default)
                ConfigToODflowmeter += 1
                ODflowmeterConfigTimer.Enabled = True
                ODFLowConfigText.Text = "Testing Device"
                PushComd("WM", "WM 4 13 320 2")
            Case 7 ' query 1st block
                ' Step 7 queues an RM 2 read; step 8, one interval later, judges the result from
                ' ModbusData(0).
                PushComd("RM", "RM 2")
                ConfigToODflowmeter += 1
                ODflowmeterConfigTimer.Enabled = True
            Case 8 ' Report status
                ' A value of 13 counts as success: bit 4 of parameter 195 is set and written from
                ' eepromparameters(195), and the button stays disabled. Anything else shows Device
                ' Fail and enables the button; both cases relabel it and read parameters back.
                If ModbusData(0) = 13 Then
                    ODFLowConfigText.Text = "Device OK"
                    ODFLowConfigText.ForeColor = System.Drawing.Color.Green
                    SetBitParameter(195, 4)
                    ChangeParameterValue(195, eepromparameters(195))
                Else
                    ODFLowConfigText.Text = "Device Fail"
                    ODFLowConfigText.ForeColor = System.Drawing.Color.Red
                    ODflowmeterConfigButton.Enabled = True
                End If
                ODflowmeterConfigButton.Text = "Configure NEW Device"
                SendReadParameters()
        End Select

    End Sub

    Private Sub IDflowmeterEnableButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDflowmeterEnableButton.Click
        Dim Value As UInt16
        Value = ToggleBitParameter(195, 5)
        ChangeParameterValue(195, Value)
        SendReadParameters()

        ' Works like the outdoor flowmeter button, on bit 5 of parameter 195 and the indoor
        ' configure button.
        If CheckBitParameter(195, 5) Then
            IDflowmeterConfigButton.Enabled = True
        Else
            IDflowmeterConfigButton.Enabled = False
        End If
        IDFLowConfigText.Text = "Ready"
        IDFLowConfigText.ForeColor = System.Drawing.SystemColors.ControlText

    End Sub
    Private Sub IDflowmeterConfigButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDflowmeterConfigButton.Click


        ' Starts the indoor sequence the same way as the outdoor one: 11520 and 1 go to parameters
        ' 196 and 197, ConfigToIDflowmeter is reset to 0, IDflowmeterConfigTimer is enabled and
        ' the button is disabled.
        ChangeParameterValue(196, 11520)   'Set ID to 11520 (default)
        ChangeParameterValue(197, 1)   'Set Baud rate
        ConfigToIDflowmeter = 0
        IDflowmeterConfigTimer.Enabled = True
        IDflowmeterConfigButton.Enabled = False
        IDflowmeterConfigButton.Text = "Configuring...."
        IDFLowConfigText.Visible = True
        IDFLowConfigText.ForeColor = System.Drawing.SystemColors.ControlText
        IDFLowConfigText.Text = "Ready"
    End Sub

End Class
