Partial Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the series-dependent parts of the screen from the series code in
    ''' eepromparameters(0), then selects the stored size, function and refrigerant. A control that
    ''' a branch does not assign keeps whatever an earlier call left on it, so each branch has to
    ''' set every control whose state differs between series. Lists are cleared before they are
    ''' refilled, so repeated calls do not pile up duplicate items.
    ''' </summary>
    Sub LoadModelSeriesChange()

        ' The second entry depends on the series: index 1 reads "MODBUS" for series 12 and
        ' "Signals" for every other series, so a stored index means different text per series.
        ControlSourceAirDropBox.Items.Clear()
        ' BACnet is added first in every series, so a stored index of 0 means BACnet whatever the
        ' series code is, and only index 1 changes meaning.
        ControlSourceAirDropBox.Items.Add("BACnet")


        ' Only series code 12 takes this arm. The list is rebuilt here for every series, but
        ' whether it can be used is set per branch below, so series 2, 4, 5, 8 to 11 and 17 to 21
        ' show this list with the box disabled.
        If eepromparameters(0) = 12 Then
            ControlSourceAirDropBox.Items.Add("MODBUS")
        Else
            ControlSourceAirDropBox.Items.Add("Signals")
        End If

        ' Cleared first so that leaving series 17 to 20 always disables the box. It is enabled
        ' only for those series with function code 0 or 1.
        HeatPumpChillerDropBox.Enabled = False
        ' Series 8 shares a Select branch with 17 below but is not in this list, so
        ' HeatPumpChillerDropBox stays disabled for it. Example: series 19 with function code 1
        ' enables the box; series 19 with function code 3 leaves it disabled from the line above.
        If (eepromparameters(0) = 17 Or eepromparameters(0) = 19 Or eepromparameters(0) = 18 Or eepromparameters(0) = 20) Then
            ' The function code is read from eepromparameters(2), the same slot SetModelFunction
            ' later uses to pick the function entry.
            If eepromparameters(2) = 0 Or eepromparameters(2) = 1 Then
                HeatPumpChillerDropBox.Enabled = True
            End If
        End If


        ' These defaults must come before the Select because hydronic branches hide
        ' OutdoorLoopPanel and move the fluid labels. Without the reset, a later switch to a
        ' series that shows both loops would keep the hidden panel and the shifted labels.
        OutdoorLoopPanel.Visible = True
        ' Both loop panels are made visible again before the Select; hydronic branches then hide
        ' only the outdoor one, and no branch hides or moves IndoorLoopPanel, so this position
        ' holds for every series.
        IndoorLoopPanel.Visible = True
        IndoorLoopPanel.Location = New System.Drawing.Point(202, 8)
        ' The defaults (21, 30) and (11, 58) suit both loops side by side. Most hydronic branches
        ' move both labels by the same 127 pixels, to (148, 30) and (138, 58), so the 10-pixel
        ' stagger between the two labels is kept; series 9 moves them by 130 pixels instead.
        FluidTypeLabel.Location = New System.Drawing.Point(21, 30)
        FluidMixtureLabel.Location = New System.Drawing.Point(11, 58)
        ' Series 1 hides these port labels and limits; every other series shows them.
        I_OUT_MinLabel.Visible = True : I_OUT_Min.Visible = True : OutdoorPortLabel.Visible = True : OutdoorUnitsLabel.Visible = True
        ' The series 1 branch only ever sets these eight controls to False, so without this reset
        ' they would stay hidden on every series loaded after it.
        O_OUT_MaxLabel.Visible = True : O_OUT_Max.Visible = True : O_OUT_MinLabel.Visible = True : O_OUT_Min.Visible = True


        ' Unit_Model 20 or 21 allows a shorter minimum of 4 against 6 for the rest. Raising
        ' Minimum above the current Value makes NumericUpDown raise Value to match.
        If (Unit_Model = 20 Or Unit_Model = 21) Then
            ' Unit_Model is read directly here, not from eepromparameters. Example: with
            ' Unit_Model 3 and a current Value of 5, the Minimum of 6 lifts Value to 6; with
            ' Unit_Model 20 the same Value of 5 is kept.
            ShortCycleDelay.Minimum = 4
        Else
            ShortCycleDelay.Minimum = 6
        End If

        ' Default function list used by every series except 12, 13, 15 and 19, which replace it.
        ' It is filled even where the box is disabled, because the function selection below still
        ' searches it.
        ModelFunctionDropBox.Items.Clear()
        ' The order fixes the indices: H is 0, HW 1, HAC 2, HACW 3. SetModelFunction matches by
        ' text, so reordering changes what the user sees and the SelectedIndex values, not which
        ' code gets selected.
        ModelFunctionDropBox.Items.Add("H")
        ModelFunctionDropBox.Items.Add("HW")
        ModelFunctionDropBox.Items.Add("HAC")
        ModelFunctionDropBox.Items.Add("HACW")


        ' Only the codes listed below have a branch. For any other series code only the shared
        ' defaults above apply, and the size and refrigerant lists are not cleared, so they still
        ' hold the previous series' items when the selection steps below run.
        Select Case eepromparameters(0) '9/8/2017


            ' Series 0 is air-side only: the air control source is enabled while the hydronic
            ' source, the priority box and the fluid selection are off, and all four loop
            ' temperature buttons are offered.
            Case 0
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("25")
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")

                ' The function box is disabled, but SetModelFunction still sets its SelectedIndex
                ' at the end, so it shows the stored function from the default four-entry list
                ' without letting the user change it.
                ModelFunctionDropBox.Enabled = False
                ' Size code 10 disables the stage choice in every series that checks it.
                If eepromparameters(1) = 10 Then
                    ' Example: a stored size code of 10 disables the stage choice, while 9 or 11
                    ' enables it. Series 0, 1, 2, 9, 10, 11, 13 and 15 use this same test.
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = True
                ControlSourceAirDropBox.Enabled = True
                ControlSourceHydDropBox.Enabled = False
                AirHydPriorityDropBox.Enabled = False
                ' S2_AUTO_A_TFDropBox, PC_Rejection_ModeDropBox and Y2CoolDisabledDropBox are
                ' switched with Visible in every branch, so for a series that does not use them
                ' they disappear rather than grey out.
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = True
                ' HydAuxDefrostDropBox is set True only by series 2, 4 and 5; here it is off.
                HydAuxDefrostDropBox.Enabled = False
                ' OutdoorTempSensorDropBox is enabled only by series 8 to 11, 15 and 17 to 21;
                ' series 0 to 5 and 12 to 14 turn it off.
                OutdoorTempSensorDropBox.Enabled = False
                ' Limits differ per series: 3 or 2 counts, and 90 or 45 for the ignore-on-start
                ' times. Lowering Maximum below the current Value makes NumericUpDown clamp Value
                ' down, so a larger stored value is lost if it was loaded before this call.
                LPSMaxCount.Maximum = 3
                ' Both ignore-on-start limits are 90 here; series 2 and 4 keep heat at 90 but cut
                ' cool to 45.
                LPSIgnoreOnStartHeat.Maximum = 90
                LPSIgnoreOnStartCool.Maximum = 90

                ' The four fluid boxes are disabled here as well. Series 8, 9, 10, 11 and 17 show
                ' FluidSelectionGroup without assigning these boxes, so they inherit whatever
                ' Enabled state the previous call left on them.
                FluidSelectionGroup.Visible = False
                OutdoorFluidTypeDropBox.Enabled = False
                OutdoorFluidMixDropBox.Enabled = False
                IndoorFluidTypeDropBox.Enabled = False
                IndoorFluidMixDropBox.Enabled = False

                ' Series 0 offers only PM1 and C1 status from the numbered pairs. Of all the
                ' branches, only 5, 18, 20 and 21 ever set PM2 or C2 status to True.
                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                ODFLOEnableButton.Enabled = False : IDFLOEnableButton.Enabled = False

                ' CM1 and CM2 are set True only in series 20 and 21; every other branch that
                ' assigns them turns them off.
                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False
                ' All four loop inlet/outlet buttons are on for series 0, as they are for series
                ' 3.
                O_INEnableButton.Enabled = True : O_OUTEnableButton.Enabled = True
                I_INEnableButton.Enabled = True : I_OUTEnableButton.Enabled = True


                ' BAPISTAT4, LocalEEV and RemoteEEV are set False by every branch that assigns
                ' them, so only the debug block at the end of the method turns them on.
                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                IDflowmeterEnableButton.Enabled = False
                ' Every branch that assigns R454bDetectorEnableButton or P2057DisplayEnableButton
                ' sets it True; branches that skip them leave the state from the previous call.
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True


            ' Series 1 and 15 are the only branches that enable both control sources together with
            ' AirHydPriorityDropBox and also show S2_AUTO_A_TFDropBox.
            Case 1
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")

                ModelFunctionDropBox.Enabled = False
                If eepromparameters(1) = 10 Then
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = True
                ControlSourceAirDropBox.Enabled = True
                ControlSourceHydDropBox.Enabled = True
                AirHydPriorityDropBox.Enabled = True
                S2_AUTO_A_TFDropBox.Visible = True
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = True
                HydAuxDefrostDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = False
                LPSMaxCount.Maximum = 3
                LPSIgnoreOnStartHeat.Maximum = 90
                LPSIgnoreOnStartCool.Maximum = 90

                ' Series 1 hides the fluid group even though it enables the hydronic control
                ' source.
                FluidSelectionGroup.Visible = False
                OutdoorFluidTypeDropBox.Enabled = False
                OutdoorFluidMixDropBox.Enabled = False
                IndoorFluidTypeDropBox.Enabled = False
                IndoorFluidMixDropBox.Enabled = False

                ' Together with the outdoor port controls below, this hides the I_OUT and O_OUT
                ' limit fields; the I_IN and I_OUT enable buttons are turned off further down in
                ' this same branch.
                I_OUT_MinLabel.Visible = False
                I_OUT_Min.Visible = False


                OutdoorPortLabel.Visible = False
                O_OUT_MaxLabel.Visible = False
                O_OUT_Max.Visible = False
                O_OUT_MinLabel.Visible = False
                O_OUT_Min.Visible = False
                OutdoorUnitsLabel.Visible = False

                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                ' Series 1 offers indoor flow and, below, the indoor flowmeter, but neither
                ' outdoor flow nor the outdoor flowmeter.
                ODFLOEnableButton.Enabled = False : IDFLOEnableButton.Enabled = True

                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False
                O_INEnableButton.Enabled = True : O_OUTEnableButton.Enabled = True
                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False


                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True

            ' Series 2, 4 and 5 follow one hydronic-only pattern: air control source off, hydronic
            ' source on, HydAuxDefrost enabled, Y2Cool hidden, and only the indoor fluid loop
            ' shown and editable.
            Case 2
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("25")
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")

                ModelFunctionDropBox.Enabled = False
                If eepromparameters(1) = 10 Then
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = True
                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True
                AirHydPriorityDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                HydAuxDefrostDropBox.Enabled = True
                OutdoorTempSensorDropBox.Enabled = False
                LPSMaxCount.Maximum = 3
                LPSIgnoreOnStartHeat.Maximum = 90
                ' Cool start is limited to 45 here against 90 for heat. Example: a cool value of
                ' 60 already loaded into the control is clamped down to 45 by this line.
                LPSIgnoreOnStartCool.Maximum = 45 'changed with alarm overhaul update 4/10/2019

                FluidSelectionGroup.Visible = True
                ' With only the indoor loop shown, the fluid labels move right so they line up
                ' with IndoorLoopPanel at x 202.
                OutdoorLoopPanel.Visible = False
                FluidTypeLabel.Location = New System.Drawing.Point(148, 30)
                FluidMixtureLabel.Location = New System.Drawing.Point(138, 58)
                OutdoorFluidTypeDropBox.Enabled = False
                OutdoorFluidMixDropBox.Enabled = False
                IndoorFluidTypeDropBox.Enabled = True
                IndoorFluidMixDropBox.Enabled = True

                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                ODFLOEnableButton.Enabled = False : IDFLOEnableButton.Enabled = True

                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False
                O_INEnableButton.Enabled = True : O_OUTEnableButton.Enabled = True
                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False


                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True

            ' Series 4 and 5 share the eight sizes 30 to 150. They differ in refrigerant text, in
            ' the cool start limit (45 against 90) and in the second PM and compressor status
            ' buttons, which only series 5 assigns.
            Case 4
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("30")
                ModelSizeDropBox.Items.Add("40")
                ModelSizeDropBox.Items.Add("50")
                ModelSizeDropBox.Items.Add("60")
                ModelSizeDropBox.Items.Add("100")
                ModelSizeDropBox.Items.Add("120")
                ModelSizeDropBox.Items.Add("140")
                ModelSizeDropBox.Items.Add("150")


                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")

                ModelFunctionDropBox.Enabled = False
                ' Series 4 locks the stage choice for every size code without the size code 10
                ' test; series 5, 12, 18 and 19 do the same.
                NumberOfStagesDropBox.Enabled = False
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = True
                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True
                AirHydPriorityDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                HydAuxDefrostDropBox.Enabled = True
                OutdoorTempSensorDropBox.Enabled = False
                LPSMaxCount.Maximum = 3
                LPSIgnoreOnStartHeat.Maximum = 90
                LPSIgnoreOnStartCool.Maximum = 45 'changed with alarm overhaul update 4/10/2019

                FluidSelectionGroup.Visible = True
                OutdoorLoopPanel.Visible = False
                FluidTypeLabel.Location = New System.Drawing.Point(148, 30)
                FluidMixtureLabel.Location = New System.Drawing.Point(138, 58)
                OutdoorFluidTypeDropBox.Enabled = False
                OutdoorFluidMixDropBox.Enabled = False
                IndoorFluidTypeDropBox.Enabled = True
                IndoorFluidMixDropBox.Enabled = True


                ' Series 4 sets none of the PM, FLO, CM, compressor status or loop sensor buttons,
                ' so they keep the state from the previous call.
                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True

            Case 5
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("30")
                ModelSizeDropBox.Items.Add("40")
                ModelSizeDropBox.Items.Add("50")
                ModelSizeDropBox.Items.Add("60")
                ModelSizeDropBox.Items.Add("100")
                ModelSizeDropBox.Items.Add("120")
                ModelSizeDropBox.Items.Add("140")
                ModelSizeDropBox.Items.Add("150")

                RefrigerantTypeDropBox.Items.Clear()
                ' Series 5 and 18 list combined refrigerant pairs, one name for each circuit in
                ' the text.
                RefrigerantTypeDropBox.Items.Add("R410a/R134a")
                RefrigerantTypeDropBox.Items.Add("R454b/R513a")

                ModelFunctionDropBox.Enabled = False
                NumberOfStagesDropBox.Enabled = False
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = True
                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True
                AirHydPriorityDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                HydAuxDefrostDropBox.Enabled = True
                OutdoorTempSensorDropBox.Enabled = False
                LPSMaxCount.Maximum = 3
                LPSIgnoreOnStartHeat.Maximum = 90
                LPSIgnoreOnStartCool.Maximum = 90

                FluidSelectionGroup.Visible = True
                OutdoorLoopPanel.Visible = False
                FluidTypeLabel.Location = New System.Drawing.Point(148, 30)
                FluidMixtureLabel.Location = New System.Drawing.Point(138, 58)
                OutdoorFluidTypeDropBox.Enabled = False
                OutdoorFluidMixDropBox.Enabled = False
                IndoorFluidTypeDropBox.Enabled = True
                IndoorFluidMixDropBox.Enabled = True

                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = True
                ODFLOEnableButton.Enabled = False : IDFLOEnableButton.Enabled = True

                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = True
                O_INEnableButton.Enabled = True : O_OUTEnableButton.Enabled = True
                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False


                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True

            ' Series 3 has a single size, 19, and a single refrigerant, R410a. If model_size
            ' returns any other number, or model_refrigerant any other text, the matching setter
            ' finds no entry and that freshly cleared box is left with nothing selected.
            Case 3
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("19") '7.25.2019 update new code add size
                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")

                ' Series 3 leaves the optional device buttons, from BAPISTAT4 to P2057Display, as
                ' the previous call set them.
                ModelFunctionDropBox.Enabled = False
                ' Series 3 enables the stage choice for every size code, without the size code 10
                ' test that series 0 applies.
                NumberOfStagesDropBox.Enabled = True
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = True
                ControlSourceAirDropBox.Enabled = True
                ControlSourceHydDropBox.Enabled = False
                AirHydPriorityDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                ' Series 3 shares the air-only layout of series 0 but hides Y2CoolDisabledDropBox,
                ' which series 0 shows.
                Y2CoolDisabledDropBox.Visible = False
                HydAuxDefrostDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = False
                LPSMaxCount.Maximum = 3
                LPSIgnoreOnStartHeat.Maximum = 90
                LPSIgnoreOnStartCool.Maximum = 90

                FluidSelectionGroup.Visible = False
                OutdoorFluidTypeDropBox.Enabled = False
                OutdoorFluidMixDropBox.Enabled = False
                IndoorFluidTypeDropBox.Enabled = False
                IndoorFluidMixDropBox.Enabled = False


                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                ODFLOEnableButton.Enabled = False : IDFLOEnableButton.Enabled = False

                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False
                O_INEnableButton.Enabled = True : O_OUTEnableButton.Enabled = True
                I_INEnableButton.Enabled = True : I_OUTEnableButton.Enabled = True

            ' Series 9, 10 and 11 share a hydronic layout with the outdoor temperature sensor
            ' enabled and all four loop temperature buttons off; they differ in sizes, label
            ' offsets and which optional buttons they assign.
            Case 9
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")
                ModelSizeDropBox.Items.Add("80")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")


                ModelFunctionDropBox.Enabled = False
                If eepromparameters(1) = 10 Then
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                EEVStepsDropBox.Enabled = False
                AirHydPriorityDropBox.Enabled = False
                HydAuxDefrostDropBox.Enabled = False
                ' OutdoorFanMaxReduction is turned off here, whereas series 0 to 5 all enable it.
                OutdoorFanMaxReductionDropBox.Enabled = False

                ' Series 9 shows the fluid group but never assigns the four fluid boxes, so their
                ' Enabled state carries over. Example: loading series 20 and then 9 leaves all
                ' four boxes enabled, while loading series 0 and then 9 leaves all four disabled.
                FluidSelectionGroup.Visible = True
                OutdoorLoopPanel.Visible = False
                ' Series 9 uses label offsets three pixels further right than the other hydronic
                ' series (151/141 against 148/138).
                FluidTypeLabel.Location = New System.Drawing.Point(151, 30)
                FluidMixtureLabel.Location = New System.Drawing.Point(141, 58)

                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True
                OutdoorTempSensorDropBox.Enabled = True

                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                ' The four loop temperature buttons are all off for series 9; the same holds in
                ' series 10, 11, 15, 18, 19 and the shared 8/17 branch.
                O_INEnableButton.Enabled = False : O_OUTEnableButton.Enabled = False
                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False
                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                ' When obj(13) is set, ODFLO is disabled. The same rule repeats in series 10, 11,
                ' 13, 15, 8/17, 18 and 19.
                If obj(13).BoolValue Then
                    ODFLOEnableButton.Enabled = False
                Else
                    ODFLOEnableButton.Enabled = True
                End If
                ' IDFLO stays off for series 9, 10 and 11, while the 8/17, 18 and 19 branches turn
                ' it on.
                IDFLOEnableButton.Enabled = False
                CM1EnableButton.Enabled = False
                CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False
                ' Series 9 cuts all three LPS limits to 2 counts and 45 for both start times.
                ' Example: a stored count of 3 already loaded into LPSMaxCount is clamped to 2.
                LPSMaxCount.Maximum = 2 : LPSIgnoreOnStartHeat.Maximum = 45 'changed with alarm overhaul update 4/10/2019
                LPSIgnoreOnStartCool.Maximum = 45

                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True


            ' Series 10 differs from 9 in offering only sizes 65 and 75 and in using the 148/138
            ' label offsets shared by the other hydronic series.
            Case 10
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")
                ' Series 10 sets no optional device buttons, so those keep their earlier state.
                ModelFunctionDropBox.Enabled = False
                If eepromparameters(1) = 10 Then
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = False
                AirHydPriorityDropBox.Enabled = False
                HydAuxDefrostDropBox.Enabled = False

                FluidSelectionGroup.Visible = True
                OutdoorLoopPanel.Visible = False
                FluidTypeLabel.Location = New System.Drawing.Point(148, 30)
                FluidMixtureLabel.Location = New System.Drawing.Point(138, 58)

                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True
                OutdoorTempSensorDropBox.Enabled = True
                S2_AUTO_A_TFDropBox.Visible = False

                PC_Rejection_ModeDropBox.Visible = False

                Y2CoolDisabledDropBox.Visible = False
                O_INEnableButton.Enabled = False : O_OUTEnableButton.Enabled = False

                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False


                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                If obj(13).BoolValue Then
                    ODFLOEnableButton.Enabled = False
                Else
                    ODFLOEnableButton.Enabled = True
                End If
                IDFLOEnableButton.Enabled = False
                CM1EnableButton.Enabled = False
                CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False


                LPSMaxCount.Maximum = 2 : LPSIgnoreOnStartHeat.Maximum = 45 'changed with alarm overhaul update 4/10/2019
                LPSIgnoreOnStartCool.Maximum = 45
            ' Series 11 sets every control the same way series 10 does, with the single exception
            ' of HydAuxDefrostDropBox.
            Case 11
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")

                ' Series 11 sets neither HydAuxDefrost nor the optional device buttons, so those
                ' keep their earlier state.
                ModelFunctionDropBox.Enabled = False
                If eepromparameters(1) = 10 Then
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = False
                AirHydPriorityDropBox.Enabled = False

                FluidSelectionGroup.Visible = True
                OutdoorLoopPanel.Visible = False
                FluidTypeLabel.Location = New System.Drawing.Point(148, 30)
                FluidMixtureLabel.Location = New System.Drawing.Point(138, 58)

                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True
                OutdoorTempSensorDropBox.Enabled = True
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                O_INEnableButton.Enabled = False : O_OUTEnableButton.Enabled = False
                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False


                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                If obj(13).BoolValue Then
                    ODFLOEnableButton.Enabled = False
                Else
                    ODFLOEnableButton.Enabled = True
                End If
                IDFLOEnableButton.Enabled = False
                CM1EnableButton.Enabled = False
                CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False

                LPSMaxCount.Maximum = 2 : LPSIgnoreOnStartHeat.Maximum = 45 'changed with alarm overhaul update 4/10/2019
                LPSIgnoreOnStartCool.Maximum = 45
            ' Series 12 is the only branch with the pool-heat function list. The default
            ' four-entry list is cleared first, so SetModelFunction can select only one of these
            ' two entries.
            Case 12
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")
                ModelSizeDropBox.Items.Add("80")

                ' The function box is enabled by series 12, 13, 15, 17, 19, 20 and 21; series 14
                ' leaves it as the previous call set it.
                ModelFunctionDropBox.Enabled = True
                ModelFunctionDropBox.Items.Clear()
                ModelFunctionDropBox.Items.Add("T - Pool Heat")
                ModelFunctionDropBox.Items.Add("X - No Pool Heat")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")


                NumberOfStagesDropBox.Enabled = False
                EEVStepsDropBox.Enabled = False
                ' Outdoor fan reduction is offered for series 12 only when obj(14) is set.
                If obj(14).BoolValue Then
                    OutdoorFanMaxReductionDropBox.Enabled = True
                Else
                    OutdoorFanMaxReductionDropBox.Enabled = False
                End If

                ' The air control source is always enabled for series 12, so with function code 5,
                ' which disables the hydronic source below, it has air control only.
                ControlSourceAirDropBox.Enabled = True

                ' Function code 5 removes the hydronic control source and hides the PC rejection
                ' mode. Any other code shows both.
                If eepromparameters(2) = 5 Then
                    ControlSourceHydDropBox.Enabled = False
                    PC_Rejection_ModeDropBox.Visible = False
                Else
                    ControlSourceHydDropBox.Enabled = True
                    PC_Rejection_ModeDropBox.Visible = True
                End If

                Y2CoolDisabledDropBox.Visible = False
                AirHydPriorityDropBox.Enabled = False
                ' The PC rejection box and its jumper label are greyed out together when obj(14)
                ' is set or the function code is 5. They are visible but disabled when only
                ' obj(14) is set.
                If obj(14).BoolValue Or eepromparameters(2) = 5 Then
                    ' Worked cases: obj(14) set with function code 2 gives a visible but disabled
                    ' box; function code 5 gives a hidden and disabled box; obj(14) clear with
                    ' code 2 gives a visible, enabled box.
                    PC_Rejection_ModeDropBox.Enabled = False
                    JumperPC_Rejection_ModeLabel.Enabled = False
                Else
                    PC_Rejection_ModeDropBox.Enabled = True
                    JumperPC_Rejection_ModeLabel.Enabled = True
                End If
                HydAuxDefrostDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False

                LPSMaxCount.Maximum = 3
                LPSIgnoreOnStartHeat.Maximum = 90
                LPSIgnoreOnStartCool.Maximum = 90

                ' The fluid group is shown for series 12, but all four fluid boxes stay disabled,
                ' so it is read-only here.
                FluidSelectionGroup.Visible = True
                OutdoorFluidTypeDropBox.Enabled = False
                OutdoorFluidMixDropBox.Enabled = False
                IndoorFluidTypeDropBox.Enabled = False
                IndoorFluidMixDropBox.Enabled = False


                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                ODFLOEnableButton.Enabled = False
                ' Function code 5 also removes IDFLO, so that one code turns off the hydronic
                ' source, the PC rejection mode and IDFLO together.
                If eepromparameters(2) = 5 Then
                    IDFLOEnableButton.Enabled = False
                Else
                    IDFLOEnableButton.Enabled = True
                End If

                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False
                O_INEnableButton.Enabled = True : O_OUTEnableButton.Enabled = True
                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False

                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True

            ' Series 13 switches between two setups on function code 4: the R134a/R513a
            ' refrigerants, a cool start limit of 90 and the outdoor loop buttons; any other code
            ' gives R410a/R454b, a limit of 45 and the indoor loop buttons.
            Case 13
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("25")
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")
                ModelSizeDropBox.Items.Add("80")


                ModelFunctionDropBox.Enabled = True
                ' The default list is replaced by HACW and AC, so SetModelFunction can select only
                ' one of these two texts for series 13.
                ModelFunctionDropBox.Items.Clear()
                ModelFunctionDropBox.Items.Add("HACW")
                ModelFunctionDropBox.Items.Add("AC")


                RefrigerantTypeDropBox.Items.Clear()

                ' Function code 4 swaps the refrigerant pair. The list text must match
                ' model_refrigerant exactly for the stored refrigerant to be selected.
                If eepromparameters(2) = 4 Then
                    RefrigerantTypeDropBox.Items.Add("R134a")
                    RefrigerantTypeDropBox.Items.Add("R513a")
                Else
                    RefrigerantTypeDropBox.Items.Add("R410a")
                    RefrigerantTypeDropBox.Items.Add("R454b")
                End If

                If eepromparameters(1) = 10 Then
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = False
                ControlSourceAirDropBox.Enabled = True
                ControlSourceHydDropBox.Enabled = False
                AirHydPriorityDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = True
                HydAuxDefrostDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = False
                LPSMaxCount.Maximum = 2
                'added 1/11/2017
                If eepromparameters(2) = 4 Then
                    LPSIgnoreOnStartCool.Maximum = 90
                Else
                    LPSIgnoreOnStartCool.Maximum = 45
                End If
                ' Heat start stays at 90 for every function code in series 13; only the cool limit
                ' follows code 4.
                LPSIgnoreOnStartHeat.Maximum = 90
                FluidSelectionGroup.Visible = False

                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                If obj(13).BoolValue Then
                    ODFLOEnableButton.Enabled = False
                Else
                    ODFLOEnableButton.Enabled = True
                End If
                IDFLOEnableButton.Enabled = False
                CM1EnableButton.Enabled = False
                CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False

                'added 1/11/2017
                If eepromparameters(2) = 4 Then
                    ' Function code 4 enables the outdoor loop inlet/outlet buttons. Every other
                    ' function code enables the indoor pair instead, so only one pair is offered.
                    O_INEnableButton.Enabled = True
                    O_OUTEnableButton.Enabled = True
                    I_INEnableButton.Enabled = False
                    I_OUTEnableButton.Enabled = False
                Else
                    O_INEnableButton.Enabled = False
                    O_OUTEnableButton.Enabled = False
                    I_INEnableButton.Enabled = True
                    I_OUTEnableButton.Enabled = True
                End If

                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                ' Series 0, 13 and 14 are the only branches that set the indoor flowmeter button
                ' to False; every other branch that assigns it enables it.
                IDflowmeterEnableButton.Enabled = False
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True

            ' Series 14 offers the same five sizes as series 0 and 2. Because it never clears the
            ' function list, SetModelFunction searches the default H, HW, HAC and HACW entries for
            ' it.
            Case 14
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("25")
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")

                ' Series 14 does not assign the function, stage, priority or fluid group controls,
                ' nor the PM, FLO, CM or status buttons. Those keep their earlier state.
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = True
                HydAuxDefrostDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                ControlSourceAirDropBox.Enabled = True
                ControlSourceHydDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = False

                ' Only the indoor inlet/outlet buttons are offered for series 14, as for series 13
                ' with a function code other than 4.
                O_INEnableButton.Enabled = False : O_OUTEnableButton.Enabled = False
                I_INEnableButton.Enabled = True : I_OUTEnableButton.Enabled = True
                ' Series 14 pairs a heat start limit of 45 with a cool limit of 90, as series 15
                ' and 18 do.
                LPSMaxCount.Maximum = 2 : LPSIgnoreOnStartHeat.Maximum = 45 'changed with alarm overhaul update 4/10/2019
                LPSIgnoreOnStartCool.Maximum = 90

                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                IDflowmeterEnableButton.Enabled = False
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True

            ' Series 15 replaces the function list with HACW and HSCW; no other branch offers
            ' HSCW.
            Case 15
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")
                ModelSizeDropBox.Items.Add("80")
                ModelFunctionDropBox.Enabled = True
                ModelFunctionDropBox.Items.Clear()
                ModelFunctionDropBox.Items.Add("HACW")
                ModelFunctionDropBox.Items.Add("HSCW")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")
                If eepromparameters(1) = 10 Then
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = False
                ControlSourceAirDropBox.Enabled = True
                ControlSourceHydDropBox.Enabled = True
                AirHydPriorityDropBox.Enabled = True
                S2_AUTO_A_TFDropBox.Visible = True
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = True
                HydAuxDefrostDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = True
                LPSMaxCount.Maximum = 2 : LPSIgnoreOnStartHeat.Maximum = 45
                LPSIgnoreOnStartCool.Maximum = 90
                FluidSelectionGroup.Visible = False

                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                If obj(13).BoolValue Then
                    ODFLOEnableButton.Enabled = False
                Else
                    ODFLOEnableButton.Enabled = True
                End If
                IDFLOEnableButton.Enabled = False
                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False
                O_INEnableButton.Enabled = False : O_OUTEnableButton.Enabled = False
                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False

                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = False
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True

            ' Series 8 and 17 share the six sizes 25 to 80, the R410a/R454b pair and a hydronic
            ' layout in which only the indoor fluid loop is shown.
            Case 8, 17 'added 8 3/10/2017



                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("25")
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")
                ModelSizeDropBox.Items.Add("80")

                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")

                ' Series 8 and 17 share one branch. Series 8 differs only in locking the function
                ' and stage choices.
                If eepromparameters(0) = 8 Then
                    ModelFunctionDropBox.Enabled = False
                Else
                    ModelFunctionDropBox.Enabled = True
                End If

                ' Stages are locked for series 8 whatever the size code, and for series 17 only at
                ' size code 10.
                If (eepromparameters(1) = 10 Or eepromparameters(0) = 8) Then
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                EEVStepsDropBox.Enabled = False
                AirHydPriorityDropBox.Enabled = False
                HydAuxDefrostDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = False
                ' Like series 9 to 11, this branch shows the fluid group without assigning the
                ' fluid boxes, so their Enabled state is whatever the previous series left.
                FluidSelectionGroup.Visible = True
                OutdoorLoopPanel.Visible = False
                FluidTypeLabel.Location = New System.Drawing.Point(148, 30)
                FluidMixtureLabel.Location = New System.Drawing.Point(138, 58)

                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True
                OutdoorTempSensorDropBox.Enabled = True
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                O_INEnableButton.Enabled = False : O_OUTEnableButton.Enabled = False

                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False
                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False
                If obj(13).BoolValue Then
                    ODFLOEnableButton.Enabled = False
                Else
                    ODFLOEnableButton.Enabled = True
                End If

                ' IDFLO is on here for both series 8 and 17, regardless of obj(13), which only
                ' governs ODFLO.
                IDFLOEnableButton.Enabled = True

                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False

                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ' The outdoor flowmeter button is enabled by the 8/17 branch and by series 18, 19,
                ' 20 and 21; every other branch that assigns it turns it off.
                ODflowmeterEnableButton.Enabled = True
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True
                P2057DisplayEnableButton.Enabled = True
                ' These are the same LPS limits of 2, 45 and 45 that series 9, 10, 11 and 19 use.
                LPSMaxCount.Maximum = 2 : LPSIgnoreOnStartHeat.Maximum = 45
                LPSIgnoreOnStartCool.Maximum = 45


            ' Series 19 offers seven sizes from 25 to 85, a function list of H and HAC and only
            ' the R134a and R513a refrigerants. With the check near the top, function code 0 or 1
            ' also enables HeatPumpChillerDropBox for this series.
            Case 19
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("25")
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")
                ModelSizeDropBox.Items.Add("80")
                ModelSizeDropBox.Items.Add("85")
                ModelFunctionDropBox.Items.Clear()
                ModelFunctionDropBox.Items.Add("H")
                ModelFunctionDropBox.Items.Add("HAC")
                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R134a")
                RefrigerantTypeDropBox.Items.Add("R513a")

                ModelFunctionDropBox.Enabled = True
                NumberOfStagesDropBox.Enabled = False
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = False
                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True
                AirHydPriorityDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                HydAuxDefrostDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = True
                LPSMaxCount.Maximum = 2
                LPSIgnoreOnStartHeat.Maximum = 45
                LPSIgnoreOnStartCool.Maximum = 45
                FluidSelectionGroup.Visible = False

                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = False

                If obj(13).BoolValue Then
                    ODFLOEnableButton.Enabled = False
                Else
                    ODFLOEnableButton.Enabled = True
                End If

                IDFLOEnableButton.Enabled = True


                '8/3/2018
                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = False

                O_INEnableButton.Enabled = False : O_OUTEnableButton.Enabled = False
                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False

                ' P2057Display is not assigned for series 19 and keeps its earlier state. Series
                ' 18 and 20 and 21 behave the same way.
                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = True
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True


            ' Series 18 starts its size list at 16, the smallest size any series offers, and uses
            ' the same combined refrigerant names as series 5.
            Case 18
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("16")
                ModelSizeDropBox.Items.Add("25")
                ModelSizeDropBox.Items.Add("45")
                ModelSizeDropBox.Items.Add("55")
                ModelSizeDropBox.Items.Add("65")
                ModelSizeDropBox.Items.Add("75")
                ModelSizeDropBox.Items.Add("80")
                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a/R134a")
                RefrigerantTypeDropBox.Items.Add("R454b/R513a")


                ModelFunctionDropBox.Enabled = False
                NumberOfStagesDropBox.Enabled = False
                EEVStepsDropBox.Enabled = False
                OutdoorFanMaxReductionDropBox.Enabled = False
                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True
                AirHydPriorityDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                HydAuxDefrostDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = True
                LPSMaxCount.Maximum = 2
                LPSIgnoreOnStartHeat.Maximum = 45
                LPSIgnoreOnStartCool.Maximum = 90
                FluidSelectionGroup.Visible = False

                ' Series 18 enables both PM buttons and, below, both compressor status buttons, as
                ' series 5 does.
                PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = True

                If obj(13).BoolValue Then
                    ODFLOEnableButton.Enabled = False
                Else
                    ODFLOEnableButton.Enabled = True
                End If

                IDFLOEnableButton.Enabled = True
                CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = True
                O_INEnableButton.Enabled = False : O_OUTEnableButton.Enabled = False
                I_INEnableButton.Enabled = False : I_OUTEnableButton.Enabled = False

                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = True
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True

            ' Series 20 has the widest size list, 17 entries from 85 to 1000, and four
            ' refrigerants. It shows both fluid loops with all four fluid boxes editable; since
            ' OutdoorLoopPanel is not hidden here, the fluid labels keep the default positions set
            ' before the Select.
            Case 20
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("85")
                ModelSizeDropBox.Items.Add("90")
                ModelSizeDropBox.Items.Add("100")
                ModelSizeDropBox.Items.Add("120")
                ModelSizeDropBox.Items.Add("140")
                ModelSizeDropBox.Items.Add("150")
                ModelSizeDropBox.Items.Add("180")
                ModelSizeDropBox.Items.Add("185")
                ModelSizeDropBox.Items.Add("235")
                ModelSizeDropBox.Items.Add("240")
                ModelSizeDropBox.Items.Add("300")
                ModelSizeDropBox.Items.Add("400")
                ModelSizeDropBox.Items.Add("500")
                ModelSizeDropBox.Items.Add("600")
                ModelSizeDropBox.Items.Add("800")
                ModelSizeDropBox.Items.Add("900")
                ModelSizeDropBox.Items.Add("1000")
                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R454b")
                RefrigerantTypeDropBox.Items.Add("R134a")
                RefrigerantTypeDropBox.Items.Add("R513a")

                ModelFunctionDropBox.Enabled = True 'was false 2/10/2016
                ' EEVStepsDropBox is enabled only by series 20 and 21; every other branch that
                ' assigns it turns it off.
                EEVStepsDropBox.Enabled = True
                OutdoorFanMaxReductionDropBox.Enabled = False
                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True 'was false 2/10/2016
                ' Stage locking for series 20 tests Unit_Size rather than the stored size code.
                ' Example: Unit_Size 15 disables the stage choice, while Unit_Size 16 enables it.
                If Unit_Size = 12 Or Unit_Size = 13 Or Unit_Size = 14 Or Unit_Size = 15 Or Unit_Size = 17 Or Unit_Size = 19 Then
                    'condenser only. it used to be modulating. 01/22/2019 fix
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                AirHydPriorityDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                HydAuxDefrostDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = True
                LPSMaxCount.Maximum = 3
                LPSIgnoreOnStartHeat.Maximum = 90
                LPSIgnoreOnStartCool.Maximum = 90
                FluidSelectionGroup.Visible = True
                OutdoorFluidTypeDropBox.Enabled = True
                OutdoorFluidMixDropBox.Enabled = True
                IndoorFluidTypeDropBox.Enabled = True
                IndoorFluidMixDropBox.Enabled = True

                ' For series 20 both PM buttons depend on size code 16: both on at 16, both off
                ' for any other size.
                If eepromparameters(1) = 16 Then
                    PM1EnableButton.Enabled = True : PM2EnableButton.Enabled = True
                Else
                    PM1EnableButton.Enabled = False : PM2EnableButton.Enabled = False
                End If

                ' Both compressor status buttons are on for series 20, as they are for 5, 18 and
                ' 21. The other series offer only C1.
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = True

                ' Size codes 12 and 13 enable both flow and both CM buttons. Codes 16 and 18 keep
                ' CM but drop outdoor flow. Every other code drops both CM and outdoor flow.
                Select Case eepromparameters(1)
                    Case 12, 13
                        ODFLOEnableButton.Enabled = True : IDFLOEnableButton.Enabled = True
                        CM1EnableButton.Enabled = True : CM2EnableButton.Enabled = True
                    ' Worked case: size code 16 with function code 2 gives ODFLO off, IDFLO off
                    ' and both CM buttons on; with function code 1, IDFLO is on instead.
                    Case 16, 18
                        ODFLOEnableButton.Enabled = False
                        ' Function codes 2 and 3 disable indoor flow for every size outside 12 and
                        ' 13.
                        If eepromparameters(2) = 2 Or eepromparameters(2) = 3 Then
                            IDFLOEnableButton.Enabled = False
                        Else
                            IDFLOEnableButton.Enabled = True
                        End If
                        CM1EnableButton.Enabled = True : CM2EnableButton.Enabled = True
                    ' Worked case: size code 14 with function code 1 gives ODFLO off, IDFLO on and
                    ' both CM buttons off.
                    Case Else
                        ODFLOEnableButton.Enabled = False
                        If eepromparameters(2) = 2 Or eepromparameters(2) = 3 Then
                            IDFLOEnableButton.Enabled = False
                        Else
                            IDFLOEnableButton.Enabled = True
                        End If
                        CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                End Select

                If eepromparameters(0) = 20 Then
                    O_INEnableButton.Enabled = False
                    O_OUTEnableButton.Enabled = False
                    I_INEnableButton.Enabled = False
                    I_OUTEnableButton.Enabled = False

                Else
                    O_INEnableButton.Enabled = True
                    O_OUTEnableButton.Enabled = True
                    I_INEnableButton.Enabled = True
                    I_OUTEnableButton.Enabled = True
                End If

                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = True
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True



            ' Series 21 has nine sizes from 90 to 800 and the refrigerants R410a, R407c, R404a and
            ' R134a; R407c and R404a appear in no other series.
            Case 21
                ModelSizeDropBox.Items.Clear()
                ModelSizeDropBox.Items.Add("90")
                ModelSizeDropBox.Items.Add("100")
                ModelSizeDropBox.Items.Add("150")
                ModelSizeDropBox.Items.Add("185")
                ModelSizeDropBox.Items.Add("240")
                ModelSizeDropBox.Items.Add("300")
                ModelSizeDropBox.Items.Add("400")
                ModelSizeDropBox.Items.Add("600")
                ModelSizeDropBox.Items.Add("800")


                RefrigerantTypeDropBox.Items.Clear()
                RefrigerantTypeDropBox.Items.Add("R410a")
                RefrigerantTypeDropBox.Items.Add("R407c")
                RefrigerantTypeDropBox.Items.Add("R404a")
                RefrigerantTypeDropBox.Items.Add("R134a")



                ModelFunctionDropBox.Enabled = True 'was false 2/10/2016
                EEVStepsDropBox.Enabled = True
                OutdoorFanMaxReductionDropBox.Enabled = False
                ControlSourceAirDropBox.Enabled = False
                ControlSourceHydDropBox.Enabled = True 'was false 2/10/2016
                ' For series 21 the stage choice is locked at size codes 12, 13 and 16, rather
                ' than using the Unit_Size test of series 20.
                If eepromparameters(1) = 12 Or eepromparameters(1) = 13 Or eepromparameters(1) = 16 Then
                    NumberOfStagesDropBox.Enabled = False
                Else
                    NumberOfStagesDropBox.Enabled = True
                End If
                AirHydPriorityDropBox.Enabled = False
                S2_AUTO_A_TFDropBox.Visible = False
                PC_Rejection_ModeDropBox.Visible = False
                Y2CoolDisabledDropBox.Visible = False
                HydAuxDefrostDropBox.Enabled = False
                OutdoorTempSensorDropBox.Enabled = True
                LPSMaxCount.Maximum = 3
                LPSIgnoreOnStartHeat.Maximum = 90
                LPSIgnoreOnStartCool.Maximum = 90
                ' As in series 20, both fluid loops are shown and editable, and the fluid labels
                ' stay at their default positions.
                FluidSelectionGroup.Visible = True
                OutdoorFluidTypeDropBox.Enabled = True
                OutdoorFluidMixDropBox.Enabled = True
                IndoorFluidTypeDropBox.Enabled = True
                IndoorFluidMixDropBox.Enabled = True
                ' Series 21 always offers PM2 but never PM1, independent of the size code.
                PM1EnableButton.Enabled = False : PM2EnableButton.Enabled = True
                C1StatusEnableButton.Enabled = True : C2StatusEnableButton.Enabled = True

                ' Outdoor and indoor flow follow the same size code and function code rules as in
                ' series 20.
                Select Case eepromparameters(1)
                    Case 12, 13
                        ODFLOEnableButton.Enabled = True : IDFLOEnableButton.Enabled = True
                        CM1EnableButton.Enabled = True : CM2EnableButton.Enabled = True
                    Case 16, 18
                        ODFLOEnableButton.Enabled = False
                        If eepromparameters(2) = 2 Or eepromparameters(2) = 3 Then
                            IDFLOEnableButton.Enabled = False
                        Else
                            IDFLOEnableButton.Enabled = True
                        End If
                        CM1EnableButton.Enabled = True : CM2EnableButton.Enabled = True
                    Case Else
                        ODFLOEnableButton.Enabled = False
                        If eepromparameters(2) = 2 Or eepromparameters(2) = 3 Then
                            IDFLOEnableButton.Enabled = False
                        Else
                            IDFLOEnableButton.Enabled = True
                        End If
                        CM1EnableButton.Enabled = False : CM2EnableButton.Enabled = False
                End Select
                CM1EnableButton.Enabled = True : CM2EnableButton.Enabled = True

                If eepromparameters(0) = 20 Then
                    O_INEnableButton.Enabled = False
                    O_OUTEnableButton.Enabled = False
                    I_INEnableButton.Enabled = False
                    I_OUTEnableButton.Enabled = False

                Else
                    O_INEnableButton.Enabled = True
                    O_OUTEnableButton.Enabled = True
                    I_INEnableButton.Enabled = True
                    I_OUTEnableButton.Enabled = True
                End If


                BAPISTAT4EnableButton.Enabled = False
                LocalEEVEnableButton.Enabled = False
                RemoteEEVEnableButton.Enabled = False
                ODflowmeterEnableButton.Enabled = True
                IDflowmeterEnableButton.Enabled = True
                R454bDetectorEnableButton.Enabled = True


        End Select


        ' The three setters must run after the Select because they search the lists just rebuilt.
        ' Each reads its own slot, 1 for size, 2 for function and 3 for refrigerant, and none of
        ' them reads another box's selection.
        SetModelSize()
        SetModelFunction()
        ' The series 13 refrigerant list already depends on function code 4, but it was built from
        ' eepromparameters(2) directly, so it does not matter that this call comes after
        ' SetModelFunction.
        SetModelRefrigerant()

        ' This runs after every per-series rule, so in debug mode it overrides them and turns on
        ' all optional device buttons. It must stay last for that to hold. WattnodeEnableButton is
        ' set only here.
        If (DebugManualTemps) Then
            BAPISTAT4EnableButton.Enabled = True
            ' No branch of the Select assigns the Wattnode button, so outside debug mode it keeps
            ' whatever Enabled state it had before this method ran.
            WattnodeEnableButton.Enabled = True
            LocalEEVEnableButton.Enabled = True
            RemoteEEVEnableButton.Enabled = True
            ODflowmeterEnableButton.Enabled = True
            IDflowmeterEnableButton.Enabled = True
            R454bDetectorEnableButton.Enabled = True
            P2057DisplayEnableButton.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' LoadModelSeriesChange calls this after rebuilding ModelSizeDropBox, so the search below runs
    ''' over the current series' sizes.
    ''' </summary>
    Sub SetModelSize()
        ' eepromparameters(1) is the size code. Codes 28 and up are treated as unreadable: nothing
        ' is selected and the label turns red. Otherwise the list text is compared as a number
        ' with the model_size entry. If model_size returns 65 and the list is 25, 45, 55, 65, 75,
        ' then index 3 is selected.
        If eepromparameters(1) < 28 Then
            ' The size code indexes model_size, and the number it returns is compared below with
            ' each list entry parsed as a number.
            Dim modelsizemodelnum As UInt16 = model_size(Gen2_Objects.eepromparameters(1))

            ' If no item matches, SelectedIndex is left unchanged, yet the label is still shown
            ' black. After Items.Clear that leaves nothing selected.
            For i As UInt16 = 0 To ModelSizeDropBox.Items.Count - 1
                ' Val reads the leading digits of the item text, so the entry "100" gives 100 and
                ' matches a model_size value of 100.
                If (Val(ModelSizeDropBox.Items(i)) = modelsizemodelnum) Then
                    ModelSizeDropBox.SelectedIndex = i
                    ' Exit For keeps the first match; no size list built in LoadModelSeriesChange
                    ' holds a duplicate entry, so the first match is the only one.
                    Exit For
                End If
            Next

            ' A black label marks a size code inside the accepted range, even when no list item
            ' matched.
            ModelSizeLabel.ForeColor = Color.Black

        Else
            ' Setting -1 clears the selection even when the list was not rebuilt, so an
            ' out-of-range size code never leaves an earlier size selected.
            ModelSizeDropBox.SelectedIndex = -1
            ModelSizeLabel.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' LoadModelSeriesChange calls this second, after the function list has been either replaced by
    ''' the series branch or left as the default four entries.
    ''' </summary>
    Sub SetModelFunction()
        ' Function codes 7 and up are treated as unreadable. Otherwise the item text must equal
        ' model_function's string exactly, so renaming a list entry such as "T - Pool Heat" stops
        ' that code from being selected.
        If eepromparameters(2) < 7 Then
            ' The function code indexes model_function to get the text to look for. Example: if it
            ' returns "HAC" while series 13's list of HACW and AC is loaded, no entry matches and
            ' the freshly cleared box stays unselected.
            Dim modelfunctionModelNum As String = model_function(Gen2_Objects.eepromparameters(2))
            For i As UInt16 = 0 To ModelFunctionDropBox.Items.Count - 1
                If (ModelFunctionDropBox.Items(i) = modelfunctionModelNum) Then
                    ModelFunctionDropBox.SelectedIndex = i
                    Exit For
                End If
            Next
            ModelFunctionLabel.ForeColor = Color.Black
        Else
            ModelFunctionDropBox.SelectedIndex = -1
            ModelFunctionLabel.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' LoadModelSeriesChange calls this last, after the refrigerant list is rebuilt; for series
    ''' codes without a branch the list still holds the previous series' entries.
    ''' </summary>
    Sub SetModelRefrigerant()
        ' Refrigerant codes 9 and up are treated as unreadable. Matching is by exact text, so
        ' combined entries like "R410a/R134a" only match when model_refrigerant returns that same
        ' combined string.
        If eepromparameters(3) < 9 Then
            ' Example: a returned "R404a" selects index 2 in series 21, where the list is R410a,
            ' R407c, R404a, R134a, but matches nothing in series 0.
            Dim refrigerantmodelnum As String = model_refrigerant(Gen2_Objects.eepromparameters(3))
            For i As UInt16 = 0 To RefrigerantTypeDropBox.Items.Count - 1
                If (RefrigerantTypeDropBox.Items(i) = refrigerantmodelnum) Then
                    RefrigerantTypeDropBox.SelectedIndex = i
                    Exit For
                End If
            Next
            RefrigerantTypeLabel.ForeColor = Color.Black
        Else
            RefrigerantTypeDropBox.SelectedIndex = -1
            RefrigerantTypeLabel.ForeColor = Color.Red
        End If
    End Sub
End Class
