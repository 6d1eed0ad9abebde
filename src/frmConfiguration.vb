<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method whose Handles clause names one of these controls receive its
    ''' events. Assigning a different control to the field moves those handlers to the new instance,
    ''' and assigning Nothing detaches them. The Windows Form Designer maintains these declarations,
    ''' so hand edits here can be rewritten when the form is saved in the designer.
    ''' </summary>
    Friend WithEvents AuxDelaysGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Click is raised only while the button and all its parents are Enabled and Visible.
    ''' PerformClick from code has the same condition, so disabling or hiding the button also stops
    ''' programmatic clicks.
    ''' </summary>
    Friend WithEvents PORButton As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox holds no on or off state of its own, only the Image last assigned to it. Code
    ''' that needs to know what an indicator shows must keep that state elsewhere.
    ''' </summary>
    Friend WithEvents ParametersLED As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Setting Checked in code raises CheckedChanged just as a click does. A handler that acts on
    ''' changes therefore also runs while values are being loaded, unless it can tell the two apart.
    ''' Assigning the value it already has raises nothing.
    ''' </summary>
    Friend WithEvents Stage2EnableChkBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The two stage check boxes change independently. Checking one never clears the other, unlike
    ''' RadioButtons that share a container.
    ''' </summary>
    Friend WithEvents Stage1EnableChkBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread through the message loop. A
    ''' handler can therefore touch the controls directly without marshalling. A slow Tick handler
    ''' freezes the form and holds back every other timer declared here until it returns.
    ''' </summary>
    Friend WithEvents DelaySendReadParametersTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Controls on this page are children of the page, not of the TabControl. Setting a TabPage's
    ''' Visible to False does not hide its tab header; only removing the page from TabPages does.
    ''' </summary>
    Friend WithEvents AlarmsDelaysTab As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Setting a GroupBox's Enabled to False disables every control inside it. Each child's Enabled
    ''' then reads False, but the child's own setting is kept and returns when the group is enabled
    ''' again.
    ''' </summary>
    Friend WithEvents DelaysGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PMGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum. Setting it in code to a
    ''' number outside that range throws ArgumentOutOfRangeException instead of clamping. Any value
    ''' loaded into these count, delay and reduce-time controls has to lie within each control's own
    ''' limits.
    ''' </summary>
    Friend WithEvents PMMaxCount As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Value is a Decimal. CUShort rounds it to the nearest whole number, with halves going to the
    ''' even side, so 2.5 becomes 2 and 3.5 becomes 4. A negative result or one above 65535 throws
    ''' OverflowException.
    ''' </summary>
    Friend WithEvents PMCountReduceTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' ValueChanged is raised when code assigns a different Value, not only when the user spins or
    ''' types. Filling these controls from stored data therefore fires it once for each control
    ''' whose value actually changes.
    ''' </summary>
    Friend WithEvents PM_SCDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents CMGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CM_SCDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents CMDelayUnits As System.Windows.Forms.Label
    Friend WithEvents CMMaxCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CMCountReduceTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents HighPressureGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The cool and heat delays are separate controls, each with its own Minimum and Maximum. One
    ''' number written to both must fit both ranges, or the assignment to the narrower one throws.
    ''' </summary>
    Friend WithEvents HPS_SCDelayCool As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents HPS_SCDelayHeat As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents HPSCountReduceTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents HPSMaxCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents IDFLOGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents IDFLO_SCDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents IDFLODelayUnits As System.Windows.Forms.Label
    Friend WithEvents IDFLOMaxCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents IDFLOCountReduceTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents IDFLOIgnoreOnStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents IDFLOIgnoreOnStartSecsLabel As System.Windows.Forms.Label
    Friend WithEvents ODFLOGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ODFLO_SCDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents ODFLOCountReduceTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents ODFLODelayUnits As System.Windows.Forms.Label
    Friend WithEvents ODFLOMaxCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents ODFLOIgnoreOnStartSecsLabel As System.Windows.Forms.Label
    Friend WithEvents ODFLOIgnoreOnStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents LowPressureGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Despite its name, this is declared as a Label, so it only displays text. It has no numeric
    ''' Value; any number shown must be formatted into Text and parsed back if it is read.
    ''' </summary>
    Friend WithEvents HPSCutoutCool As System.Windows.Forms.Label
    Friend WithEvents LoopType As System.Windows.Forms.Label
    Friend WithEvents AlarmControlsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LedI_OUT_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents LedI_IN_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents LedO_OUT_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents LedO_IN_Enabled As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A Button has no pressed or released state between clicks. Whether each of these features
    ''' counts as enabled has to be tracked outside the button.
    ''' </summary>
    Friend WithEvents I_OUTEnableButton As System.Windows.Forms.Button
    Friend WithEvents I_INEnableButton As System.Windows.Forms.Button
    Friend WithEvents O_OUTEnableButton As System.Windows.Forms.Button
    Friend WithEvents O_INEnableButton As System.Windows.Forms.Button
    Friend WithEvents IDFLOEnableButton As System.Windows.Forms.Button
    Friend WithEvents ODFLOEnableButton As System.Windows.Forms.Button
    Friend WithEvents LedODFLO_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents LedIDFLO_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents S2AlarmsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PM2EnableButton As System.Windows.Forms.Button
    Friend WithEvents C2StatusEnableButton As System.Windows.Forms.Button
    Friend WithEvents LedCM2_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents LedC2Status_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents LedPM2_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents CM2EnableButton As System.Windows.Forms.Button
    Friend WithEvents S1AlarmsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PM1EnableButton As System.Windows.Forms.Button
    Friend WithEvents LedPM1_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents C1StatusEnableButton As System.Windows.Forms.Button
    Friend WithEvents CM1EnableButton As System.Windows.Forms.Button
    Friend WithEvents LedCM1_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents LedC1Status_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents JumperConfigurationGroup As System.Windows.Forms.GroupBox
    Friend WithEvents JumperPC_Rejection_ModeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected. Setting it below -1, or to Items.Count or
    ''' more, throws ArgumentOutOfRangeException. SelectedIndexChanged is raised when code changes
    ''' the index as well as when the user picks an item.
    ''' </summary>
    Friend WithEvents PC_Rejection_ModeDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents OutdoorTempSensorDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents OutdoorTempSensorLabel As System.Windows.Forms.Label
    Friend WithEvents HydAuxDefrostDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents JumperHydAuxDefrostLabel As System.Windows.Forms.Label
    Friend WithEvents ControlSourceHydLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' With DropDownStyle set to DropDown, the user can type text that matches no item.
    ''' SelectedIndex then stays -1 while Text is not empty; DropDownList style prevents this.
    ''' </summary>
    Friend WithEvents ControlSourceHydDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents SetpointMethodDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents JumperSetpointProbesLabel As System.Windows.Forms.Label
    Friend WithEvents HeatPumpChillerDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents JumperHeatPumpChillerLabel As System.Windows.Forms.Label
    Friend WithEvents JumperNumberOfTanksLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is zero-based, so with three items the valid indices are 0, 1 and 2. An index
    ''' read from stored data has to be checked against Items.Count before it is assigned.
    ''' </summary>
    Friend WithEvents NumberOfTanksDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents ControlSourceAirLabel As System.Windows.Forms.Label
    Friend WithEvents ControlSourceAirDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents AirHydPriorityDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents JumperAirHydPriorityLabel As System.Windows.Forms.Label
    Friend WithEvents FluidSelectionGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The type and mixture lists for each loop are independent ComboBoxes. Changing one selection
    ''' neither updates nor checks the other, so any dependency between them has to be applied in
    ''' code.
    ''' </summary>
    Friend WithEvents OutdoorFluidTypeDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents IndoorFluidTypeDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents OutdoorFluidMixDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents IndoorFluidMixDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents OutdoorLoopLabel As System.Windows.Forms.Label
    Friend WithEvents IndoorLoopLabel As System.Windows.Forms.Label
    Friend WithEvents FluidTypeLabel As System.Windows.Forms.Label
    Friend WithEvents FluidMixtureLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' TabControl creates the controls on a tab page only when that page is first shown. Code that
    ''' reads or sets controls on an unvisited tab still works on the field objects, but their
    ''' handles may not exist yet.
    ''' </summary>
    Friend WithEvents ConfigurationTabs As System.Windows.Forms.TabControl
    Friend WithEvents FirmwareUpdateButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Interval is in milliseconds and must be at least 1; setting it lower throws. Calling Stop
    ''' and then Start begins a full new interval, so restarting a timer pushes its next Tick back.
    ''' </summary>
    Friend WithEvents FirmwareUpdateTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' A Timer keeps raising Tick every Interval until it is stopped. A timer meant to fire once
    ''' has to be stopped, usually at the start of its Tick handler, or it repeats.
    ''' </summary>
    Friend WithEvents DisconnectTimer As System.Windows.Forms.Timer
    Friend WithEvents JumperSummer_SetbackLabel As System.Windows.Forms.Label
    Friend WithEvents SummerSetbackDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents HeatCoolDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents OutdoorFanMaxReductionLabel As System.Windows.Forms.Label
    Friend WithEvents OutdoorFanMaxReductionDropBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Tick handlers of all these timers run one at a time on the UI thread, so they never overlap.
    ''' Windows merges pending timer messages: a timer whose interval passes while another handler
    ''' runs gets one late Tick, not several.
    ''' </summary>
    Friend WithEvents PORTimer As System.Windows.Forms.Timer
    Friend WithEvents PORDisconnectTimer As System.Windows.Forms.Timer
    Friend WithEvents DelayChangeReadParametersTimer As System.Windows.Forms.Timer
    Friend WithEvents CSGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents CSMaxCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents CSCountReduceTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents CS_SCDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents SendPORTimer As System.Windows.Forms.Timer
    Friend WithEvents SendFirmwareUpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents WV_OverrideButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Timer.Enabled already tells whether this timer is running. A separate Boolean such as
    ''' SplitParamTimerRunning matches it only if every Start, Stop and Enabled change also updates
    ''' that flag.
    ''' </summary>
    Friend WithEvents SplitParamTimer As System.Windows.Forms.Timer
    Friend WithEvents YelOn16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TailLabel As System.Windows.Forms.Label
    Friend WithEvents Tail As System.Windows.Forms.Label
    Friend WithEvents TempLimitsLabel As System.Windows.Forms.Label
    Friend WithEvents O_OUT_MinLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' These limit fields are Labels, so their values exist only as Text. Using them as numbers
    ''' means parsing that Text; Integer.TryParse returns False, instead of throwing, for text that
    ''' is not a whole number.
    ''' </summary>
    Friend WithEvents O_OUT_Max As System.Windows.Forms.Label
    Friend WithEvents O_OUT_MaxLabel As System.Windows.Forms.Label
    Friend WithEvents O_OUT_Min As System.Windows.Forms.Label
    Friend WithEvents OutdoorPortLabel As System.Windows.Forms.Label
    Friend WithEvents OutdoorUnitsLabel As System.Windows.Forms.Label
    Friend WithEvents I_OUT_MinLabel As System.Windows.Forms.Label
    Friend WithEvents I_OUT_Max As System.Windows.Forms.Label
    Friend WithEvents I_OUT_MaxLabel As System.Windows.Forms.Label
    Friend WithEvents I_OUT_Min As System.Windows.Forms.Label
    Friend WithEvents IndoorPortLabel As System.Windows.Forms.Label
    Friend WithEvents IndoorUnitsLabel As System.Windows.Forms.Label
    Friend WithEvents WVOnLabel As System.Windows.Forms.Label
    Friend WithEvents WVOnLED As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Hiding or disabling a Panel hides or disables everything inside it. A child's Location is
    ''' relative to its panel, so a control moved to the other loop panel keeps its coordinates but
    ''' is placed in the new panel's space.
    ''' </summary>
    Friend WithEvents IndoorLoopPanel As System.Windows.Forms.Panel
    Friend WithEvents OutdoorLoopPanel As System.Windows.Forms.Panel
    Friend WithEvents DebugLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Items are stored as objects and displayed through ToString. SelectedItem therefore has to be
    ''' converted back to the type that was added, while reading Text gives the displayed string.
    ''' </summary>
    Friend WithEvents BACNetMaxInfoFramesDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents MaxInfoLabel As System.Windows.Forms.Label
    Friend WithEvents WV_DelayLabel As System.Windows.Forms.Label
    Friend WithEvents WVSecsLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' As with the other NumericUpDown fields, Value here is Decimal and can hold fractions when
    ''' DecimalPlaces is above zero. Code that sends it as a whole number has to round or truncate
    ''' it explicitly.
    ''' </summary>
    Friend WithEvents WV_Delay As System.Windows.Forms.NumericUpDown
    Friend WithEvents JumperS2_Auto_A_TFLabel As System.Windows.Forms.Label
    Friend WithEvents S2_AUTO_A_TFDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents CMDLabel As System.Windows.Forms.Label
    Friend WithEvents CMDS As System.Windows.Forms.Label
    ''' <summary>
    ''' The serial number is split across three independent text boxes. Each accepts any text,
    ''' limited only by its MaxLength.
    ''' </summary>
    Friend WithEvents Ser_YY As System.Windows.Forms.TextBox
    ''' <summary>
    ''' MaxLength only limits what the user types or pastes. Text assigned in code is not cut to
    ''' that length, so values loaded from elsewhere can be longer than a user could enter.
    ''' </summary>
    Friend WithEvents Ser_MM As System.Windows.Forms.TextBox
    Friend WithEvents Ser_Num As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The firmware version is held only as Label text. Comparing versions needs parsing, since
    ''' plain string comparison orders "10" before "9".
    ''' </summary>
    Friend WithEvents FirmwareVersion As System.Windows.Forms.Label
    Friend WithEvents MODBUS_Tab As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each enable button is a separate control with its own Click event. One handler can list
    ''' several of them in its Handles clause and use its sender argument to tell which was pressed.
    ''' </summary>
    Friend WithEvents BAPISTAT4EnableButton As System.Windows.Forms.Button
    Friend WithEvents LedBAPISTAT_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents WattnodeEnableButton As System.Windows.Forms.Button
    Friend WithEvents LocalEEVEnableButton As System.Windows.Forms.Button
    Friend WithEvents LedLocalEEV_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents LedWattnode_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents RemoteEEVEnableButton As System.Windows.Forms.Button
    Friend WithEvents LedRemoteEEV_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents ODflowmeterEnableButton As System.Windows.Forms.Button
    Friend WithEvents IDflowmeterEnableButton As System.Windows.Forms.Button
    Friend WithEvents LedIDflowmeter_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents LedODflowmeter_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents R454bDetectorEnableButton As System.Windows.Forms.Button
    Friend WithEvents LedR454bDetectorEnabled As System.Windows.Forms.PictureBox
    Friend WithEvents P2057DisplayEnableButton As System.Windows.Forms.Button
    Friend WithEvents LedP2057DisplayEnabled As System.Windows.Forms.PictureBox
    Friend WithEvents ODflowmeterConfigButton As System.Windows.Forms.Button
    Friend WithEvents R454bDetectorConfigButton As System.Windows.Forms.Button
    Friend WithEvents IDflowmeterConfigButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The three configuration timers are separate instances, each with its own Interval and
    ''' Enabled flag. Starting or stopping one has no effect on the others.
    ''' </summary>
    Friend WithEvents ODflowmeterConfigTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Text assigned to a Label is repainted only once the UI thread is free. If a long operation
    ''' runs on the UI thread right after the assignment, the old text stays visible until it
    ''' returns.
    ''' </summary>
    Friend WithEvents IDFLowConfigText As System.Windows.Forms.Label
    Friend WithEvents IDflowmeterConfigTimer As System.Windows.Forms.Timer
    Friend WithEvents R454bDetectorConfigTimer As System.Windows.Forms.Timer
    Friend WithEvents JumperY2CoolDisabledLabel As System.Windows.Forms.Label
    Friend WithEvents Y2CoolDisabledDropBox As System.Windows.Forms.ComboBox
    Friend WithEvents BAPISTAT4ConfigButton As System.Windows.Forms.Button
    Friend WithEvents DetectorConfigText As System.Windows.Forms.Label
    Friend WithEvents ODFLowConfigText As System.Windows.Forms.Label
    Friend WithEvents DT2EnableButton As System.Windows.Forms.Button
    Friend WithEvents LedDT2_Enabled As System.Windows.Forms.PictureBox
    Friend WithEvents DT1EnableButton As System.Windows.Forms.Button
    Friend WithEvents LedDT1_Enabled As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' A Dim at class level is Private to this form. It starts at 0 and holds only 0 to 65535. With
    ''' Visual Basic's default integer overflow checking, any assignment or arithmetic result
    ''' outside that range throws OverflowException rather than wrapping.
    ''' </summary>
    Dim OldParameterChanged As UShort
    ''' <summary>
    ''' Starts False on every new instance of the form, so its state is not carried over between
    ''' openings.
    ''' </summary>
    Dim SplitParamTimerRunning As Boolean
    ''' <summary>
    ''' Starts False on every new instance of the form.
    ''' </summary>
    Dim SkipSerOnLoad As Boolean

    ''' <summary>
    ''' Each of these starts at 0 per form instance and follows the same UShort range and overflow
    ''' rules as the field above.
    ''' </summary>
    Dim ConfigToODflowmeter As UShort
    Dim ConfigToIDflowmeter As UShort
    Dim ConfigToR454bDetector As UShort

End Class
