' Applies a preset of controller settings chosen by the model series in ModelSeriesDropBox.
' ModelSelectionChange marks the form busy, resets both alarm stages and closes the series and
' setpoint forms. It then sends shared values, runs a Select Case on SelectedIndex for per-model
' values, and makes further checks on the item text for values shared by groups of models. Numeric
' values go through ChangeParameterValue, single bits through SetBitParameter and
' ClearBitParameter, and input names and units through PushComd. Each bit word is handed on by
' passing the current eepromparameters entry. SkipSave is raised for the batch and lowered before
' a final change and a delayed parameter read.
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every step in one pass with no early exit, so order matters wherever two steps touch
    ''' the same parameter. The later call is the one that stands: parameter 17 is passed 20 after
    ''' the Select Case and then 4 in the PC / WP (Pool) / APC branch. Parameters 43 and 49 are
    ''' passed 10 both before and after the Select Case. Per-model choices are made once by
    ''' SelectedIndex and several times by SelectedItem text, so the index and the item text must
    ''' agree on which model is meant.
    ''' </summary>
    Public Sub ModelSelectionChange()

        ' Both the main form's LED and this form's LED are given RedOn16's image, and the tabs are
        ' disabled while the batch runs. Nothing later in this method changes the LEDs, the tabs
        ' or the title back, so they stay this way when it returns.
        frmJALNODEXMain.ParametersLED.Image = RedOn16.Image
        ParametersLED.Image = RedOn16.Image
        ConfigurationTabs.Enabled = False

        Me.Text = "Configuration Page - Updating Control Board..."

        ' Parameters 80, 43 and 49 get fixed values before anything model-specific. Parameters 43
        ' and 49 are passed 10 again after the Select Case, so every path ends with them at 10.
        ChangeParameterValue(80, 15)
        ChangeParameterValue(43, 10)
        ChangeParameterValue(49, 10)

        ' Both stage reset buttons are clicked from code, then the alarm window is closed.
        frmAlarms.ResetStage1Button.PerformClick()
        frmAlarms.ResetStage2Button.PerformClick()
        ' The alarm form is closed only after both PerformClick calls, so the clicks act on its
        ' buttons while it is still open.
        frmAlarms.Close()

        ' Closing these three forms here means none of them stays on screen through the model
        ' change.
        frmSeries_Residential.Close()
        frmSeries_ComW.Close()
        frmSetpointControl.Close()

        ' Bits 0 and 3 of word 9 are set and bits 8 and 9 cleared for every model. The cases below
        ' write only bits 1, 2, 4, 5, 6 and 7 of word 9, so these four bits keep the state given
        ' here.
        SetBitParameter(9, 0)
        SetBitParameter(9, 3)

        ClearBitParameter(9, 9)
        ClearBitParameter(9, 8)

        ' Bits 7, 14 and 11 of word 6 are cleared for every model. No case below touches them, and
        ' bit 13 is cleared near the end, so these four bits of word 6 never depend on the model.
        ClearBitParameter(6, 7)
        ClearBitParameter(6, 14)
        ClearBitParameter(6, 11)

        ' Str puts a leading space before a non-negative number and Trim removes it, so for an
        ' enum value of 2 the commands become "WN 2 AI2" and "WU 2 5". AI2 is reset to its plain
        ' name here. Indexes 0, 1, 5, 9, 10, 11, 12 and 19 rename it afterwards, while the other
        ' indexes leave this name in place.
        PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI2)) & " AI2")
        PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI2)) & " 5")

        ' The flag stays raised until it is set back to False just before ChangeParameterValue(54,
        ' 0). That call is therefore the only parameter change this method makes with SkipSave
        ' lowered.
        SkipSave = True

        ' The two controls' limits are set before any parameter change. PC and WP (Pool) allow a
        ' maximum count of 6 and a reduce time down to 1; every other item gets 3 and a floor of
        ' 2.
        If ModelSeriesDropBox.SelectedItem = "PC" Or ModelSeriesDropBox.SelectedItem = "WP (Pool)" Then

            IDFLOMaxCount.Maximum = 6
            IDFLOCountReduceTime.Minimum = 1

        Else

            IDFLOMaxCount.Maximum = 3
            IDFLOCountReduceTime.Minimum = 2

        End If

        ' Parameter 204 gets 1440 for every model, and bits 10 and 11 of word 8 are cleared here.
        ' The cases write only bits 0 to 7 of word 8, so these two bits stay cleared whatever
        ' model is picked.
        ChangeParameterValue(204, 1440)

        ClearBitParameter(8, 10)
        ClearBitParameter(8, 11)

        ' Indexes 7 and 8 have no Case, nor does -1 when nothing is selected, so those selections
        ' skip every per-model value and get only the common settings around this block. Parameter
        ' 0 gets a distinct number for each handled index except 5 and 9, which share 12. For
        ' example, index 6 gives 9, index 13 gives 17 and index 14 gives 8.
        Select Case ModelSeriesDropBox.SelectedIndex

            ' Cases that rename an input send the name and unit before their parameter changes.
            ' Wherever AI2 is renamed, the pair 114/115 is passed 100 and 0. Wherever AI1 is
            ' renamed (indexes 3, 4, 15 and 17), the pair 111/112 is passed 1000 and 0 instead.
            Case 0
                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI2)) & " Condensate_Alarm")                                                'Set stage 2 input to condensate alarm
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI2)) & " 5")

                'Nominal amp reference #s (Current transformer cal)
                ChangeParameterValue(114, 100)
                ChangeParameterValue(115, 0)

                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(0, 0)
                ' Parameters 1, 2 and 3 are passed 8, 3 and 0. After the Select Case,
                ' eepromparameters(3) is read to pick values for 87, 103 and 104, so the number
                ' given to parameter 3 in a case affects that later choice.
                ChangeParameterValue(1, 8)
                ChangeParameterValue(2, 3)
                ChangeParameterValue(3, 0)
                ChangeParameterValue(11, 1)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(26, -7)
                ' The bit calls below and the pass-on of eepromparameters(6) two lines down work
                ' on the same word. The word handed to ChangeParameterValue is whatever that entry
                ' holds at that moment. A bit call moved below the pass-on would only go out with
                ' the second write of word 6 near the end.
                ClearBitParameter(6, 0)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 1)
                SetBitParameter(6, 12)
                ChangeParameterValue(6, eepromparameters(6))                       'Update eeprom parameter manually as saves disabled when doing batch changes
                ' Index 0 clears all eight low bits of word 8. With bits 10 and 11 cleared before
                ' the Select Case, none of those ten bits is set in the word passed on below.
                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                ClearBitParameter(8, 2)
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))
                ' Counting the four bits written before the Select Case, index 0 ends with bits 0,
                ' 2 and 3 of word 9 set and bits 1 and 4 to 9 cleared. Its low ten bits therefore
                ' read 0000001101, which is 13.
                ClearBitParameter(9, 1)
                SetBitParameter(9, 2)
                ClearBitParameter(9, 6)
                ClearBitParameter(9, 7)
                ClearBitParameter(9, 4)
                ClearBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ' Parameters 32 and 30 vary by model. Indexes 0, 1 and 19 pass 5 and 6; indexes 2
                ' to 5 and 9 pass 5 and 0; indexes 10 and 11 pass 0 and 6; the 6/13/14 group
                ' passes 0 and 0.
                ChangeParameterValue(32, 5)
                ChangeParameterValue(30, 6)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ' All four of 59, 60, 68 and 69 get 3 here. From the 6/13/14 group onward, except
                ' indexes 5, 9 and 19, parameter 59 drops to 2 while the other three stay at 3.
                ChangeParameterValue(59, 3)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ' Parameters 36/37 and 40/41 are passed as pairs of 2 then 3. Only index 14 and
                ' indexes 5 and 9 pass 6 and 1 for 40 and 41.
                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 90)
                ChangeParameterValue(62, 90)

                ChangeParameterValue(89, 4)
                ChangeParameterValue(90, 4)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ' Parameters 93 and 94 get 400 and 500 here, as in most cases. Indexes 4, 10, 11
                ' and 12 raise 94 to 600 (index 4 also raises 93 to 500), and index 15 passes 400
                ' and 250.
                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 500)

                ChangeParameterValue(95, 20)
                ChangeParameterValue(96, 20)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

                'Room temp Sensor set Points
                ChangeParameterValue(73, 2500)
                ' Parameters 73 to 79 get 2500, 1100, 1500, 1900, 1900, 1500, 1900 in every case
                ' that sets them: indexes 0, 1, 5, 9, 10, 11, 12 and 19. All other indexes leave
                ' 73 to 79 unchanged.
                ChangeParameterValue(74, 1100)
                ChangeParameterValue(75, 1500)
                ChangeParameterValue(76, 1900)
                ChangeParameterValue(77, 1900)
                ChangeParameterValue(78, 1500)
                ChangeParameterValue(79, 1900)

            ' Index 1 matches index 0 except in parameters 0, 11, 71 and 203, bit 6 of word 6, bit
            ' 3 of word 7, and bits 4 and 5 of word 9.
            Case 1
                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI2)) & " Condensate_Alarm")                                                'Set stage 2 input to condensate alarm
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI2)) & " 5")

                'Nominal amp reference #s (Current transformer cal)
                ChangeParameterValue(114, 100)
                ChangeParameterValue(115, 0)

                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(0, 1)
                ChangeParameterValue(1, 8)
                ChangeParameterValue(2, 3)
                ChangeParameterValue(3, 0)
                ChangeParameterValue(11, 2)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(71, 122)
                ChangeParameterValue(26, -7)
                ChangeParameterValue(203, 350)
                ClearBitParameter(6, 0)
                ClearBitParameter(6, 6)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 1)
                SetBitParameter(6, 12)
                ChangeParameterValue(6, eepromparameters(6))                       'Update eeprom parameter manually as saves disabled when doing batch changes
                ' Bit 3 of word 7 is set, but word 7 is not passed on inside this case. It goes
                ' out with the other word-7 bits at the single ChangeParameterValue(7, ...) after
                ' the Select Case.
                SetBitParameter(7, 3)
                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                ClearBitParameter(8, 2)
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))
                ClearBitParameter(9, 1)
                SetBitParameter(9, 2)
                ClearBitParameter(9, 6)
                ClearBitParameter(9, 7)
                ' Index 1 sets bits 4 and 5 of word 9 where index 0 clears them. This raises its
                ' low ten bits to 0000111101, which is 61.
                SetBitParameter(9, 4)
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 5)
                ChangeParameterValue(30, 6)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 3)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 90)
                ChangeParameterValue(62, 90)

                ChangeParameterValue(89, 4)
                ChangeParameterValue(90, 4)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 500)

                ChangeParameterValue(95, 20)
                ChangeParameterValue(96, 20)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

                'Room temp Sensor set Points
                ChangeParameterValue(73, 2500)
                ChangeParameterValue(74, 1100)
                ChangeParameterValue(75, 1500)
                ChangeParameterValue(76, 1900)
                ChangeParameterValue(77, 1900)
                ChangeParameterValue(78, 1500)
                ChangeParameterValue(79, 1900)

            ' Index 2 sends no PushComd, so AI2 keeps the plain name from the start of the method
            ' and AI1 is not renamed. It also leaves 114/115 and 73 to 79 unchanged.
            Case 2
                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(0, 2)
                ChangeParameterValue(1, 8)
                ChangeParameterValue(2, 3)
                ChangeParameterValue(3, 0)
                ChangeParameterValue(11, 2)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(71, 122)
                ChangeParameterValue(26, -7)
                ChangeParameterValue(203, 200)
                ' Unlike indexes 0 and 1, index 2 sets bit 0 of word 6 rather than clearing it.
                SetBitParameter(6, 0)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 6)
                ClearBitParameter(6, 1)
                SetBitParameter(6, 12)
                ChangeParameterValue(6, eepromparameters(6))                       'Update eeprom parameter manually as saves disabled when doing batch changes
                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                ClearBitParameter(8, 2)
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))
                ClearBitParameter(9, 1)
                SetBitParameter(9, 2)
                ClearBitParameter(9, 6)
                ClearBitParameter(9, 7)
                SetBitParameter(9, 4)
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 5)
                ' Parameter 30 is 0 here against 6 for indexes 0 and 1. Parameter 62 gets 30 a few
                ' lines down where indexes 0 and 1 pass 90.
                ChangeParameterValue(30, 0)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 3)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 90)
                ChangeParameterValue(62, 30)

                ChangeParameterValue(89, 4)
                ChangeParameterValue(90, 4)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 500)

                ChangeParameterValue(95, 20)
                ChangeParameterValue(96, 20)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

            ' Index 3 renames AI1 with unit 3 rather than renaming AI2. So 114 and 115 are not
            ' passed in this case and 111 and 112 are passed instead.
            Case 3
                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI1)) & " Stage2_Current")
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI1)) & " 3")

                'Nominal amp reference #s (Current transformer cal)
                ChangeParameterValue(111, 1000)
                ChangeParameterValue(112, 0)

                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(0, 4)
                ChangeParameterValue(1, 9)
                ChangeParameterValue(2, 3)
                ChangeParameterValue(3, 0)
                ChangeParameterValue(11, 2)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(71, 122)
                ChangeParameterValue(26, -7)
                ChangeParameterValue(203, 200)
                ' Parameter 196 is passed 960 here and in index 4, and 1920 for indexes 5 and 9.
                ' Every other index leaves it unchanged.
                ChangeParameterValue(196, 960)
                ' Indexes 3 and 4 change bits of word 6 but have no ChangeParameterValue(6, ...)
                ' inside the case. Their word-6 bits reach ChangeParameterValue only at the
                ' pass-on that follows ClearBitParameter(6, 13) near the end.
                SetBitParameter(6, 0)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 6)
                ClearBitParameter(6, 1)
                SetBitParameter(6, 12)
                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                ClearBitParameter(8, 2)
                ' Among bits 0 to 7 of word 8, only bit 3 is set here, so that low byte reads
                ' 00001000, which is 8.
                SetBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))

                ' Index 3 sets both bit 1 and bit 2 of word 9, as index 4 does. With the common
                ' bits, its low ten bits read 0011111111 apart from bits 6 and 7, which are
                ' cleared, giving 0000111111, which is 63.
                SetBitParameter(9, 1)
                SetBitParameter(9, 2)
                ClearBitParameter(9, 6)
                ClearBitParameter(9, 7)
                SetBitParameter(9, 4)
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 5)
                ChangeParameterValue(30, 0)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 3)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 90)
                ChangeParameterValue(62, 90)

                ' Parameters 89 and 90 are 6 here and for indexes 17 and 18, against the 4 most
                ' models use. Index 4 passes 8, indexes 10 and 11 pass 5, and index 15 passes 4
                ' and 2.
                ChangeParameterValue(89, 6)
                ChangeParameterValue(90, 6)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 500)

                ' Indexes 3, 4, 17 and 18 do not pass parameters 95 and 96, so for these models
                ' those two keep whatever value they held.
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

            ' Index 4 is the only case passing 2 for parameter 2. Like index 15, it passes 5 for
            ' parameter 3, which later selects the branch that sets 87, 103 and 104 to 125, 85 and
            ' 140.
            Case 4
                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI1)) & " Stage2_Current")
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI1)) & " 3")

                'Nominal amp reference #s (Current transformer cal)
                ChangeParameterValue(111, 1000)
                ChangeParameterValue(112, 0)

                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(0, 5)
                ChangeParameterValue(1, 8)
                ChangeParameterValue(2, 2)
                ChangeParameterValue(3, 5)
                ChangeParameterValue(11, 2)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(71, 162)
                ChangeParameterValue(26, -7)
                ChangeParameterValue(203, 200)
                ChangeParameterValue(196, 960)
                SetBitParameter(6, 0)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 6)
                ClearBitParameter(6, 1)
                SetBitParameter(6, 12)
                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                ClearBitParameter(8, 2)
                SetBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ' Index 4 sets bits 3, 6 and 7 of word 8, so its low byte reads 11001000, which is
                ' 200.
                SetBitParameter(8, 6)
                SetBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))

                SetBitParameter(9, 1)
                SetBitParameter(9, 2)
                ClearBitParameter(9, 6)
                ClearBitParameter(9, 7)
                SetBitParameter(9, 4)
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 5)
                ChangeParameterValue(30, 0)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 3)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 90)
                ChangeParameterValue(62, 90)

                ChangeParameterValue(89, 8)
                ChangeParameterValue(90, 8)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 500)
                ChangeParameterValue(94, 600)

                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

            Case 6, 13, 14

                ' The Else branch is reached only for index 13, because the outer Case admits just
                ' 6, 13 and 14. Index 14 stands apart: 0 for parameter 2, 6 and 1 for 40 and 41,
                ' and bit 12 of word 6 cleared. Indexes 6 and 13 set bit 12 and differ only in
                ' parameters 0 and 2.
                If ModelSeriesDropBox.SelectedIndex = 6 Then
                    ChangeParameterValue(0, 9)
                    ChangeParameterValue(2, 1)
                    ChangeParameterValue(40, 2)
                    ChangeParameterValue(41, 3)
                    SetBitParameter(6, 12)
                ElseIf ModelSeriesDropBox.SelectedIndex = 14 Then
                    ChangeParameterValue(0, 8)
                    ChangeParameterValue(2, 0)
                    ChangeParameterValue(40, 6)
                    ChangeParameterValue(41, 1)
                    ClearBitParameter(6, 12)
                Else
                    ChangeParameterValue(0, 17)
                    ChangeParameterValue(2, 3)
                    ChangeParameterValue(40, 2)
                    ChangeParameterValue(41, 3)
                    SetBitParameter(6, 12)
                End If

                ' These bit calls and the pass-on of word 6 come after the inner If, so the bit 12
                ' chosen there is part of the word written here.
                SetBitParameter(6, 0)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 6)
                ClearBitParameter(6, 1)
                ChangeParameterValue(6, eepromparameters(6))

                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(1, 8)
                ChangeParameterValue(3, 0)
                ChangeParameterValue(11, 2)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(71, 122)
                ChangeParameterValue(203, 350)

                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                ' Bit 2 of word 8 follows obj(13).BoolValue inversely: it is cleared when
                ' BoolValue is True and set when it is False. Indexes 12, 15 and 16 use the same
                ' test, while 17 and 18 set the bit outright.
                If obj(13).BoolValue Then
                    ClearBitParameter(8, 2)
                Else
                    SetBitParameter(8, 2)
                End If
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))

                ClearBitParameter(9, 1)
                ClearBitParameter(9, 2)
                ' In this group bit 2 of word 9 is cleared and bits 6 and 7 are set, the opposite
                ' of indexes 0 to 4. With the common bits, the low ten bits read 0011111001, which
                ' is 249.
                SetBitParameter(9, 6)
                SetBitParameter(9, 7)
                SetBitParameter(9, 4)
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 0)
                ChangeParameterValue(30, 0)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ' Parameter 59 is 2 here and in every case from index 10 onward except 19. Indexes
                ' 0 to 5, 9 and 19 pass 3.
                ChangeParameterValue(59, 2)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ' This group passes 36 and 37 here, but sets 40 and 41 in the inner If above,
                ' where they depend on the index.
                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)

                ChangeParameterValue(61, 30)
                ChangeParameterValue(62, 30)

                ChangeParameterValue(89, 4)
                ChangeParameterValue(90, 4)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 500)

                ChangeParameterValue(95, 20)
                ChangeParameterValue(96, 20)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

            ' Indexes 5 and 9 run this block with no inner check, so they get identical values,
            ' including 12 for parameter 0. They are the only cases that pass 206 and 210 and
            ' clear bit 10 of word 6. Unlike most cases, they leave bit 0 of word 6 and parameter
            ' 26 unchanged.
            Case 5, 9

                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI2)) & " Condensate_Alarm")                                                'Set stage 2 input to condensate alarm
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI2)) & " 5")

                ChangeParameterValue(114, 100)
                ChangeParameterValue(115, 0)

                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(0, 12)
                ChangeParameterValue(1, 8)
                ChangeParameterValue(2, 0)
                ChangeParameterValue(3, 0)
                ChangeParameterValue(11, 2)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(71, 112)
                ChangeParameterValue(206, 2)

                ChangeParameterValue(210, 10)

                ChangeParameterValue(203, 350)
                ChangeParameterValue(196, 1920)

                ClearBitParameter(6, 6)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 1)
                ' Bit 12 of word 6 is cleared here, as for indexes 14, 16, 17 and 18. Every other
                ' handled index sets it.
                ClearBitParameter(6, 12)
                ClearBitParameter(6, 10)
                ChangeParameterValue(6, eepromparameters(6))

                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                ClearBitParameter(8, 2)
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))

                ClearBitParameter(9, 1)
                ClearBitParameter(9, 2)
                ClearBitParameter(9, 6)
                ClearBitParameter(9, 7)
                ClearBitParameter(9, 4)
                ' Only bit 5 of the case-written word-9 bits is set. Adding bits 0 and 3 from
                ' before the Select Case, the low ten bits read 0000101001, which is 41.
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 5)
                ChangeParameterValue(30, 0)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 3)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 6)
                ChangeParameterValue(41, 1)

                ChangeParameterValue(61, 90)
                ChangeParameterValue(62, 90)

                ChangeParameterValue(89, 4)
                ChangeParameterValue(90, 4)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 500)

                ChangeParameterValue(95, 20)
                ChangeParameterValue(96, 20)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

                'Room temp Sensor set Points
                ChangeParameterValue(73, 2500)
                ChangeParameterValue(74, 1100)
                ChangeParameterValue(75, 1500)
                ChangeParameterValue(76, 1900)
                ChangeParameterValue(77, 1900)
                ChangeParameterValue(78, 1500)
                ChangeParameterValue(79, 1900)

            ' Indexes 10 and 11 differ only in parameter 0: 13 for index 10 and 14 for index 11.
            ' The 46, 47 and 48 values passed below are the same 30, 2 and 3 that every path
            ' receives after the Select Case.
            Case 10, 11

                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI2)) & " Condensate_Alarm")
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI2)) & " 5")

                ChangeParameterValue(114, 100)
                ChangeParameterValue(115, 0)

                'NON-VOLATILE PARAMETERS
                If ModelSeriesDropBox.SelectedIndex = 11 Then
                    ChangeParameterValue(0, 14)
                Else
                    ChangeParameterValue(0, 13)
                End If

                ChangeParameterValue(1, 8)
                ChangeParameterValue(2, 3)
                ChangeParameterValue(3, 0)
                ' Parameter 11 is 1 here, as for indexes 0, 17, 18 and 19. Every other handled
                ' index passes 2.
                ChangeParameterValue(11, 1)
                ChangeParameterValue(97, 400)
                ClearBitParameter(6, 0)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 1)
                SetBitParameter(6, 12)
                ChangeParameterValue(6, eepromparameters(6))

                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                ClearBitParameter(8, 2)
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))

                ClearBitParameter(9, 1)
                ClearBitParameter(9, 2)
                SetBitParameter(9, 6)
                SetBitParameter(9, 7)
                ClearBitParameter(9, 4)
                ClearBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 0)
                ChangeParameterValue(30, 6)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)
                ChangeParameterValue(46, 30)

                ChangeParameterValue(59, 2)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)
                ChangeParameterValue(47, 2)
                ChangeParameterValue(48, 3)

                ChangeParameterValue(61, 30)
                ChangeParameterValue(62, 90)

                ChangeParameterValue(89, 5)
                ChangeParameterValue(90, 5)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 600)

                ChangeParameterValue(95, 20)
                ChangeParameterValue(96, 20)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

                'Room temp Sensor set Points
                ChangeParameterValue(73, 2500)
                ChangeParameterValue(74, 1100)
                ChangeParameterValue(75, 1500)
                ChangeParameterValue(76, 1900)
                ChangeParameterValue(77, 1900)
                ChangeParameterValue(78, 1500)
                ChangeParameterValue(79, 1900)

            ' Index 12 combines index 0's AI2 rename and 114/115 values with the word-9 pattern of
            ' the 6/13/14 group and the obj(13) test on bit 2 of word 8. Its 275 for parameter 203
            ' is shared only with index 18.
            Case 12
                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI2)) & " Condensate_Alarm")                                                'Set stage 2 input to condensate alarm
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI2)) & " 5")

                'Nominal amp reference #s (Current transformer cal)
                ChangeParameterValue(114, 100)
                ChangeParameterValue(115, 0)

                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(0, 15)
                ChangeParameterValue(1, 8)
                ChangeParameterValue(2, 3)
                ChangeParameterValue(3, 0)
                ChangeParameterValue(11, 2)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(71, 122)
                ChangeParameterValue(203, 275)

                ClearBitParameter(6, 0)
                ClearBitParameter(6, 6)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 1)
                SetBitParameter(6, 12)
                ChangeParameterValue(6, eepromparameters(6))                       'Update eeprom parameter manually as saves disabled when doing batch changes
                ' As in index 1, bit 3 of word 7 is set here but goes out only when word 7 is
                ' written after the Select Case.
                SetBitParameter(7, 3)
                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                If obj(13).BoolValue Then
                    ClearBitParameter(8, 2)
                Else
                    SetBitParameter(8, 2)
                End If
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))
                ClearBitParameter(9, 1)
                ClearBitParameter(9, 2)
                SetBitParameter(9, 6)
                SetBitParameter(9, 7)
                SetBitParameter(9, 4)
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 0)
                ChangeParameterValue(30, 0)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 2)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 30)
                ChangeParameterValue(62, 90)

                ChangeParameterValue(89, 4)
                ChangeParameterValue(90, 4)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 600)

                ChangeParameterValue(95, 20)
                ChangeParameterValue(96, 20)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

                'Room temp Sensor set Points
                ChangeParameterValue(73, 2500)
                ChangeParameterValue(74, 1100)
                ChangeParameterValue(75, 1500)
                ChangeParameterValue(76, 1900)
                ChangeParameterValue(77, 1900)
                ChangeParameterValue(78, 1500)
                ChangeParameterValue(79, 1900)

            ' Index 15 and indexes 17 and 18 are the only ones passing 500 for parameter 97; the
            ' rest pass 400. Index 15's 250, 250 and 200 for 94, 95 and 96 also differ from the
            ' 500, 20 and 20 most models use.
            Case 15

                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI1)) & " Stage2_Current")
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI1)) & " 3")

                'Nominal amp reference #s (Current transformer cal)
                ChangeParameterValue(111, 1000)
                ChangeParameterValue(112, 0)

                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(0, 18)
                ChangeParameterValue(1, 9)
                ChangeParameterValue(2, 0)
                ChangeParameterValue(3, 5)
                ChangeParameterValue(11, 2)
                ChangeParameterValue(97, 500)
                ChangeParameterValue(71, 162)
                ChangeParameterValue(203, 200)

                SetBitParameter(6, 12)
                SetBitParameter(6, 0)
                ClearBitParameter(6, 1)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 6)
                ChangeParameterValue(6, eepromparameters(6))

                ' The word-8 bit calls come in a different order here, but each bit is written
                ' once, so the order does not matter. Bits 0 to 7 end cleared, except bit 2, which
                ' follows obj(13).BoolValue.
                ClearBitParameter(8, 0)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 6)
                If obj(13).BoolValue Then
                    ClearBitParameter(8, 2)
                Else
                    SetBitParameter(8, 2)
                End If
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 1)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))

                ' Bit 1 of word 9 is set and bit 2 cleared, the same pairing index 17 uses. With
                ' bits 0 and 3 from before the Select Case, the low ten bits read 0011111011,
                ' which is 251.
                SetBitParameter(9, 1)
                ClearBitParameter(9, 2)
                SetBitParameter(9, 6)
                SetBitParameter(9, 7)
                SetBitParameter(9, 4)
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 0)
                ChangeParameterValue(30, 0)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 2)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 30)
                ChangeParameterValue(62, 90)

                ChangeParameterValue(89, 4)
                ChangeParameterValue(90, 2)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 250)

                ChangeParameterValue(95, 250)
                ChangeParameterValue(96, 200)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

            ' Index 16 passes parameter 3 before parameter 2, which changes only the order of the
            ' calls. If eepromparameters(3) reflects the 3 passed here, neither branch of the
            ' check on it after the Select Case matches, and 87, 103 and 104 are left unchanged
            ' for this model.
            Case 16

                'NON-VOLATILE PARAMETERS
                ChangeParameterValue(0, 19)
                ChangeParameterValue(1, 8)
                ChangeParameterValue(3, 3)
                ChangeParameterValue(2, 0)
                ChangeParameterValue(11, 2)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(71, 162)
                ChangeParameterValue(203, 200)

                SetBitParameter(6, 0)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 6)
                ClearBitParameter(6, 1)
                ClearBitParameter(6, 12)
                ChangeParameterValue(6, eepromparameters(6))

                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                If obj(13).BoolValue Then
                    ClearBitParameter(8, 2)
                Else
                    SetBitParameter(8, 2)
                End If
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))

                ClearBitParameter(9, 1)
                ClearBitParameter(9, 2)
                SetBitParameter(9, 6)
                SetBitParameter(9, 7)
                SetBitParameter(9, 4)
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 0)
                ChangeParameterValue(30, 0)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 2)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 30)
                ChangeParameterValue(62, 30)

                ChangeParameterValue(89, 4)
                ChangeParameterValue(90, 4)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 500)
                ChangeParameterValue(94, 500)

                ChangeParameterValue(95, 20)
                ChangeParameterValue(96, 20)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

            ' The inner If gives index 17 its own values for 0, 1, 71 and 203 plus the AI1 rename
            ' and 111/112. Index 18 gets 21, 22, 122 and 275 and renames no input.
            Case 17, 18

                If ModelSeriesDropBox.SelectedIndex = 17 Then

                    'NON-VOLATILE PARAMETERS
                    ChangeParameterValue(0, 20)
                    ChangeParameterValue(1, 14)
                    ChangeParameterValue(71, 132)
                    ChangeParameterValue(203, 350)

                    'Nominal amp reference #s (Current transformer cal)
                    ChangeParameterValue(111, 1000)
                    ChangeParameterValue(112, 0)
                    PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI1)) & " Stage2_Current")
                    PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI1)) & " 3")

                Else

                    'NON-VOLATILE PARAMETERS
                    ChangeParameterValue(0, 21)
                    ChangeParameterValue(1, 22)
                    ChangeParameterValue(71, 122)
                    ChangeParameterValue(203, 275)

                End If

                ' Both indexes clear bit 12 and set bit 0 of word 6 before it is passed on, so
                ' these values do not depend on the inner If above.
                ClearBitParameter(6, 12)
                SetBitParameter(6, 0)
                ClearBitParameter(6, 1)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 6)
                ChangeParameterValue(6, eepromparameters(6))

                ' Parameters 2, 3, 11 and 97 come after the inner If because both indexes pass the
                ' same 0, 0, 1 and 500.
                ChangeParameterValue(2, 0)
                ChangeParameterValue(3, 0)
                ChangeParameterValue(11, 1)
                ChangeParameterValue(97, 500)

                ' Both indexes set bits 0, 2, 3, 4 and 6 of word 8, and index 17 also sets 1, 5
                ' and 7, giving a low byte of 255. For index 18, bits 1, 5 and 7 are neither set
                ' nor cleared here, so they keep what eepromparameters(8) already held; the low
                ' byte is at least 01011101, which is 93.
                SetBitParameter(8, 0)
                SetBitParameter(8, 4)
                SetBitParameter(8, 6)
                SetBitParameter(8, 2)
                SetBitParameter(8, 3)
                If ModelSeriesDropBox.SelectedIndex = 17 Then

                    SetBitParameter(8, 1)
                    SetBitParameter(8, 5)
                    SetBitParameter(8, 7)

                End If
                ChangeParameterValue(8, eepromparameters(8))

                ' Bit 1 of word 9 is the only word-9 difference between the two indexes: it is set
                ' for 17 and cleared for 18.
                If ModelSeriesDropBox.SelectedIndex = 17 Then
                    SetBitParameter(9, 1)
                Else
                    ClearBitParameter(9, 1)
                End If

                ClearBitParameter(9, 2)
                SetBitParameter(9, 6)
                SetBitParameter(9, 7)
                SetBitParameter(9, 4)
                SetBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 0)
                ChangeParameterValue(30, 0)
                ' Parameter 34 is 4 for indexes 17 and 18; every other handled index passes 6.
                ChangeParameterValue(34, 4)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 2)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 90)
                ChangeParameterValue(62, 90)

                ChangeParameterValue(89, 6)
                ChangeParameterValue(90, 6)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 500)
                ChangeParameterValue(94, 500)

                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

            ' Index 19 repeats index 0's values except for parameters 0 and 1, which get 3 and 3
            ' where index 0 passes 0 and 8.
            Case 19
                PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI2)) & " Condensate_Alarm")                                                'Set stage 2 input to condensate alarm
                PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI2)) & " 5")

                'Nominal amp reference #s (Current transformer cal)
                ChangeParameterValue(114, 100)
                ChangeParameterValue(115, 0)

                'NON-VOLATILE PARAMETERS
                'Pool Heater
                ChangeParameterValue(0, 3)
                ChangeParameterValue(1, 3)
                ChangeParameterValue(2, 3)
                ChangeParameterValue(3, 0)
                ChangeParameterValue(11, 1)
                ChangeParameterValue(97, 400)
                ChangeParameterValue(26, -7)

                ClearBitParameter(6, 0)
                ClearBitParameter(6, 8)
                ClearBitParameter(6, 1)
                SetBitParameter(6, 12)
                ChangeParameterValue(6, eepromparameters(6))

                ClearBitParameter(8, 0)
                ClearBitParameter(8, 1)
                ClearBitParameter(8, 2)
                ClearBitParameter(8, 3)
                ClearBitParameter(8, 4)
                ClearBitParameter(8, 5)
                ClearBitParameter(8, 6)
                ClearBitParameter(8, 7)
                ChangeParameterValue(8, eepromparameters(8))

                ClearBitParameter(9, 1)
                SetBitParameter(9, 2)
                ClearBitParameter(9, 6)
                ClearBitParameter(9, 7)
                ClearBitParameter(9, 4)
                ClearBitParameter(9, 5)
                ChangeParameterValue(9, eepromparameters(9))

                ChangeParameterValue(32, 5)
                ChangeParameterValue(30, 6)
                ChangeParameterValue(34, 6)
                ChangeParameterValue(57, 10)
                ChangeParameterValue(66, 10)
                ChangeParameterValue(58, 10)
                ChangeParameterValue(67, 10)
                ChangeParameterValue(35, 10)
                ChangeParameterValue(39, 10)

                ChangeParameterValue(59, 3)
                ChangeParameterValue(60, 3)
                ChangeParameterValue(68, 3)
                ChangeParameterValue(69, 3)

                ChangeParameterValue(36, 2)
                ChangeParameterValue(37, 3)
                ChangeParameterValue(40, 2)
                ChangeParameterValue(41, 3)

                ChangeParameterValue(61, 90)
                ChangeParameterValue(62, 90)

                ChangeParameterValue(89, 4)
                ChangeParameterValue(90, 4)

                ChangeParameterValue(91, 15)
                ChangeParameterValue(92, 15)

                ChangeParameterValue(93, 400)
                ChangeParameterValue(94, 500)

                ChangeParameterValue(95, 20)
                ChangeParameterValue(96, 20)
                ChangeParameterValue(4, 8)
                ChangeParameterValue(5, 8)

                'Room temp Sensor set Points
                ChangeParameterValue(73, 2500)
                ChangeParameterValue(74, 1100)
                ChangeParameterValue(75, 1500)
                ChangeParameterValue(76, 1900)
                ChangeParameterValue(77, 1900)
                ChangeParameterValue(78, 1500)
                ChangeParameterValue(79, 1900)

        End Select

        ' These values are passed after the Select Case, so they apply to every index and replace
        ' anything a case gave parameters 43 to 51. Parameter 17 is passed 20 here but is replaced
        ' by 4 for the PC, WP (Pool) and APC items just below.
        ChangeParameterValue(46, 30)
        ChangeParameterValue(47, 2)
        ChangeParameterValue(48, 3)

        ChangeParameterValue(43, 10)
        ChangeParameterValue(44, 3)
        ChangeParameterValue(45, 3)

        ChangeParameterValue(49, 10)
        ChangeParameterValue(50, 3)
        ChangeParameterValue(51, 3)

        ChangeParameterValue(17, 20)

        ' The item text, not the index, picks parameters 12 to 16. High-temp, cascade and ATWC
        ' items get 140, 10, 140, 10, 130. PC, WP (Pool) and APC get 80 for 12, 14 and 16 and 2
        ' for 13, and parameter 15 is not passed. All other items get 104, 10, 102, 10, 90.
        If ModelSeriesDropBox.SelectedItem = "WH (High Temp)" Or ModelSeriesDropBox.SelectedItem = "WC (Cascade)" Or ModelSeriesDropBox.SelectedItem = "ATWC - Future Use" Then

            ChangeParameterValue(12, 140)
            ChangeParameterValue(13, 10)
            ChangeParameterValue(14, 140)
            ChangeParameterValue(15, 10)
            ChangeParameterValue(16, 130)

        ElseIf ModelSeriesDropBox.SelectedItem = "PC" Or ModelSeriesDropBox.SelectedItem = "WP (Pool)" Or ModelSeriesDropBox.SelectedItem = "APC - Future Use" Then

            ' For these three items, parameter 17 is passed 4 after the common 20 above, so 4 is
            ' the value that stands.
            ChangeParameterValue(12, 80)
            ChangeParameterValue(13, 2)
            ChangeParameterValue(14, 80)
            ChangeParameterValue(16, 80)
            ChangeParameterValue(17, 4)

        Else

            ChangeParameterValue(12, 104)
            ChangeParameterValue(13, 10)
            ChangeParameterValue(14, 102)
            ChangeParameterValue(15, 10)
            ChangeParameterValue(16, 90)

        End If

        ChangeParameterValue(23, 20)

        ' Only the exact item "PC" gets 80 for parameter 105. "WP (Pool)" and every other item get
        ' 70.
        If ModelSeriesDropBox.SelectedItem = "PC" Then
            ChangeParameterValue(105, 80)
        Else
            ChangeParameterValue(105, 70)
        End If

        ' Bit 6 of word 7 is set ahead of the other word-7 bits further down. All of them, plus
        ' bit 3 from indexes 1 and 12, reach ChangeParameterValue in the single pass-on of
        ' eepromparameters(7).
        SetBitParameter(7, 6)

        ' Word 195 is zeroed directly in the array rather than bit by bit, so it starts at 0
        ' before the branch below adds bits. Counting bit n as 2 to the n, the PC and APC branch
        ' leaves it at 1, the ATW2 and ATWC branch at 12, and every other item at 0.
        eepromparameters(195) = 0

        If ModelSeriesDropBox.SelectedItem = "PC" Or ModelSeriesDropBox.SelectedItem = "APC - Future Use" Then

            ' PC and APC get 0 and 0 for 24 and 25 and 2 for parameter 10. ATW2 and ATWC get 0, 0
            ' and 1.
            ChangeParameterValue(24, 0)
            ChangeParameterValue(25, 0)
            ChangeParameterValue(10, 2)
            SetBitParameter(195, 0)

        ElseIf ModelSeriesDropBox.SelectedItem = "ATW2" Or ModelSeriesDropBox.SelectedItem = "ATWC - Future Use" Then
            ChangeParameterValue(24, 0)
            ChangeParameterValue(25, 0)
            ChangeParameterValue(10, 1)
            SetBitParameter(195, 2)
            SetBitParameter(195, 3)
        Else
            ' Items in neither list get 60 and 20 for 24 and 25, 1 for parameter 10, and no bit in
            ' word 195.
            ChangeParameterValue(24, 60)
            ChangeParameterValue(25, 20)
            ChangeParameterValue(10, 1)

        End If

        ' Word 7 ends with bits 4, 5, 12 and 13 set and bits 7 to 11 cleared. The pass-on that
        ' follows carries these together with bit 6 and any bit 3 a case set.
        ClearBitParameter(7, 7)
        SetBitParameter(7, 4)
        SetBitParameter(7, 5)
        ClearBitParameter(7, 8)
        ClearBitParameter(7, 9)
        ClearBitParameter(7, 10)
        SetBitParameter(7, 12)
        SetBitParameter(7, 13)
        ClearBitParameter(7, 11)
        ChangeParameterValue(7, eepromparameters(7))

        ' Word 6 is passed on once more after its last bit call. For indexes 3 and 4 this is the
        ' only write of word 6. For the others it resends the word with bit 13 cleared. Word 195
        ' follows with the value built above.
        ClearBitParameter(6, 13)
        ChangeParameterValue(6, eepromparameters(6))
        ChangeParameterValue(195, eepromparameters(195))

        ' Parameter 156 gets 500 for ATW2 and ATWC and 2500 for every other item. Only the Else
        ' branch sends the SendBoolean calls: OS True then OP False for L5 and then L6, and
        ' finally OS False for both. At the end, OS and OP are both False on L5 and L6.
        If ModelSeriesDropBox.SelectedItem = "W-WH Commercial" Then
            ChangeParameterValue(156, 2500)
        ElseIf ModelSeriesDropBox.SelectedItem = "ATW2" Or ModelSeriesDropBox.SelectedItem = "ATWC - Future Use" Then
            ChangeParameterValue(156, 500)
        Else
            ChangeParameterValue(156, 2500)
            SendBoolean("OS", "L5", True)
            SendBoolean("OP", "L5", False)
            SendBoolean("OS", "L6", True)
            SendBoolean("OP", "L6", False)
            SendBoolean("OS", "L5", False)
            SendBoolean("OS", "L6", False)
        End If

        ' Only the items ATF and TF pass 0 for parameter 52; all others pass 5.
        If ModelSeriesDropBox.SelectedItem = "ATF" Or ModelSeriesDropBox.SelectedItem = "TF" Then
            ChangeParameterValue(52, 0)
        Else
            ChangeParameterValue(52, 5)
        End If

        'If in manual override when unit is switched reset to normal mode
        If frmJALNODEXMain.ManualOverrideButton.Checked Then
            ' Checked is set to False before Manual_Override_Mode is called, so that routine runs
            ' with the button already unchecked.
            frmJALNODEXMain.ManualOverrideButton.Checked = False
            frmJALNODEXMain.Manual_Override_Mode()
        End If

        ' AI0 is renamed and given unit 3 for every model, and parameters 108 and 109 get 1000 and
        ' 0. This matches the 1000 and 0 that 111/112 get wherever AI1 is renamed.
        ChangeParameterValue(108, 1000)
        ChangeParameterValue(109, 0)
        PushComd("WN", "WN " & Trim(Str(OBJECT_INDEX_E.AI0)) & " Stage1_Current")
        PushComd("WU", "WU " & Trim(Str(OBJECT_INDEX_E.AI0)) & " 3")

        ' Parameters 164 to 166, 169 to 174 and 177 to 179 are chosen from the item text. The
        ' first three Case lines pass identical values. The W group halves 166, 171, 172 and 177
        ' to 2, 2, 1 and 1, and Case Else doubles them to 8, 8, 4 and 4.
        Select Case ModelSeriesDropBox.SelectedItem

            Case "ATA", "ATF", "ATW", "ATW2"

                ChangeParameterValue(169, 2)
                ChangeParameterValue(170, 0)
                ChangeParameterValue(171, 4)
                ChangeParameterValue(172, 2)
                ChangeParameterValue(173, 0)
                ChangeParameterValue(174, 4)
                ChangeParameterValue(164, 2)
                ChangeParameterValue(165, 0)
                ChangeParameterValue(166, 4)
                ChangeParameterValue(177, 2)
                ChangeParameterValue(178, 0)
                ChangeParameterValue(179, 4)

            Case "WC (Cascade)", "ATWC - Future Use"
                ChangeParameterValue(169, 2)
                ChangeParameterValue(170, 0)
                ChangeParameterValue(171, 4)
                ChangeParameterValue(172, 2)
                ChangeParameterValue(173, 0)
                ChangeParameterValue(174, 4)
                ChangeParameterValue(164, 2)
                ChangeParameterValue(165, 0)
                ChangeParameterValue(166, 4)
                ChangeParameterValue(177, 2)
                ChangeParameterValue(178, 0)
                ChangeParameterValue(179, 4)

            Case "W-WH Commercial"
                ChangeParameterValue(169, 2)
                ChangeParameterValue(170, 0)
                ChangeParameterValue(171, 4)
                ChangeParameterValue(172, 2)
                ChangeParameterValue(173, 0)
                ChangeParameterValue(174, 4)
                ChangeParameterValue(164, 2)
                ChangeParameterValue(165, 0)
                ChangeParameterValue(166, 4)
                ChangeParameterValue(177, 2)
                ChangeParameterValue(178, 0)
                ChangeParameterValue(179, 4)

            Case "W", "WP", "EMW", "TF"
                ChangeParameterValue(169, 2)
                ChangeParameterValue(170, 0)
                ChangeParameterValue(171, 2)
                ChangeParameterValue(172, 1)
                ChangeParameterValue(173, 0)
                ChangeParameterValue(174, 4)
                ChangeParameterValue(164, 2)
                ChangeParameterValue(165, 0)
                ChangeParameterValue(166, 2)
                ChangeParameterValue(177, 1)
                ChangeParameterValue(178, 0)
                ChangeParameterValue(179, 4)

            Case Else
                ChangeParameterValue(169, 2)
                ChangeParameterValue(170, 0)
                ChangeParameterValue(171, 8)
                ChangeParameterValue(172, 4)
                ChangeParameterValue(173, 0)
                ChangeParameterValue(174, 4)
                ChangeParameterValue(164, 2)
                ChangeParameterValue(165, 0)
                ChangeParameterValue(166, 8)
                ChangeParameterValue(177, 4)
                ChangeParameterValue(178, 0)
                ChangeParameterValue(179, 4)

        End Select

        ' Parameters 132 to 137 are set for every item as two triples of 4, 40 and 0. ATW2 and
        ' ATWC add four more triples for 138 to 149.
        ChangeParameterValue(132, 4)
        ChangeParameterValue(133, 40)
        ChangeParameterValue(134, 0)
        ChangeParameterValue(135, 4)
        ChangeParameterValue(136, 40)
        ChangeParameterValue(137, 0)

        If ModelSeriesDropBox.SelectedItem = "ATW2" Or ModelSeriesDropBox.SelectedItem = "ATWC - Future Use" Then
            ChangeParameterValue(138, 4)
            ChangeParameterValue(139, 40)
            ChangeParameterValue(140, 0)
            ChangeParameterValue(141, 4)
            ChangeParameterValue(142, 40)
            ChangeParameterValue(143, 0)
            ChangeParameterValue(144, 4)
            ChangeParameterValue(145, 40)
            ChangeParameterValue(146, 0)
            ChangeParameterValue(147, 4)
            ChangeParameterValue(148, 40)
            ChangeParameterValue(149, 0)

        End If

        ' This check reads eepromparameters(3) rather than the selected item. If that entry holds
        ' what a case passed for parameter 3, indexes passing 0 take the first branch, 4 and 15
        ' (passing 5) take the second, and 16 (passing 3) takes neither. No case in this method
        ' passes 6 or 8 for parameter 3.
        If eepromparameters(3) = 0 Or eepromparameters(3) = 6 Then
            ChangeParameterValue(103, 125)
            ChangeParameterValue(104, 290)
        ElseIf eepromparameters(3) = 5 Or eepromparameters(3) = 8 Then
            ChangeParameterValue(87, 125)
            ChangeParameterValue(103, 85)
            ChangeParameterValue(104, 140)
        End If

        ' SkipSave is lowered before ChangeParameterValue(54, 0), so that call is the one change
        ' in this method made with the flag False.
        SkipSave = False

        ChangeParameterValue(54, 0)
        ' ResetPerformed is cleared and DelaySendReadParameters is called last, so it runs only
        ' after every change and command above has been issued.
        ResetPerformed = False
        DelaySendReadParameters()

    End Sub

End Class
