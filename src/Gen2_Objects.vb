''' <summary>
''' The JALNODEX GEN2 control board's data as the program holds it: a copy of its parameters and
''' objects, the model tables and the board's Modbus buffer. Module2 fills it from the board's
''' answers; the pages read and change it.
''' </summary>
Public Module Gen2_Objects

    Public eepromparameters(255) As UInt16
    ' How many parameters the last RP answer held; 0 while none are held.
    Public sizeofparameters As Integer
    ' Counts RP answers; pages compare it with their OldParameterChanged.
    Public ParameterChanged As UInt16
    ' Series (P0) and size (P1) codes of the last RP answer.
    Public Unit_Model As UInt16
    Public Unit_Size As UInt16

    Public ModbusData(124) As UInt16
    Public ModbusQty As Integer
    Public ModbusRegistersReady As Boolean

    Public SkipSave As Boolean
    Public ResetPerformed As Boolean
    Public HoldPoll As Boolean
    Public DebugManualTemps As Boolean
    Public SkipTstatButtons As Boolean
    Public FirmTimeCount As Integer

    Public Enum OBJECT_INDEX_E
        AI0
        AI1
        AI2
        AI3
        AI4
        AI5
        SYSTEM_Y1
        SYSTEM_Y1A
        SYSTEM_Y2A
        L5
        L6
    End Enum

    Public Enum STIMERS_E
        WATER_VALVE_DELAY_TIMER = 4
    End Enum

    Public Structure Gen2Object
        Public BoolValue As Boolean
    End Structure

    ' The board's 32 objects, filled from RO answers.
    Public obj(31) As Gen2Object

    Public Structure UnitName
        Public Name As String
        Public Unit As Integer
        Public Sub New(ByVal Name As String, ByVal Unit As Integer)
            Me.Name = Name
            Me.Unit = Unit
        End Sub
    End Structure

    ' BACnet engineering unit codes.
    Public UnitNames() As UnitName = {New UnitName("amperes", 3), New UnitName("volts", 5), New UnitName("degrees-Celsius", 62), New UnitName("degrees-Fahrenheit", 64)}

    ' Size, refrigerant and function codes (P1, P3, P2) as the Configuration Page lists them.
    Public ReadOnly model_size() As UInt16 = {9, 12, 16, 19, 25, 35, 45, 55, 65, 75, 80, 85, 90, 100, 120, 140, 150, 180, 185, 235, 240, 300, 400, 500, 600, 800, 900, 1000}
    Public ReadOnly model_refrigerant() As String = {"R410a", "R407c", "R404a", "R134a", "R22", "R410a/R134a", "R454b", "R513a", "R454b/R513a"}

    Public Function model_function(ByVal code As Integer) As String
        ' Code 0 of the PC series (12) is pool heat.
        If code = 0 And eepromparameters(0) = 12 Then Return "T - Pool Heat"
        Return {"H", "HW", "HAC", "HACW", "AC", "X - No Pool Heat", "HSCW"}(code)
    End Function

    ''' <summary>
    ''' Keeps the 16-bit word locally and queues its write to the board.
    ''' </summary>
    Public Sub ChangeParameterValue(ByVal index As Integer, ByVal value As String)
        ' Callers hand in list items and box text too: " ", "10%" and an emptied box read as Val
        ' reads them.
        Dim number As Integer = Val(value)
        eepromparameters(index) = CUShort(number And &HFFFF)
        PushComd("WP", "WP " & index & " " & number)
    End Sub

    Public Function SetBitParameter(ByVal index As Integer, ByVal bit As Integer) As UInt16
        Return PutBitParameter(index, eepromparameters(index) Or (1 << bit))
    End Function

    Public Function ClearBitParameter(ByVal index As Integer, ByVal bit As Integer) As UInt16
        Return PutBitParameter(index, eepromparameters(index) And Not (1 << bit))
    End Function

    Public Function ToggleBitParameter(ByVal index As Integer, ByVal bit As Integer) As UInt16
        Return PutBitParameter(index, eepromparameters(index) Xor (1 << bit))
    End Function

    Public Function CheckBitParameter(ByVal index As Integer, ByVal bit As Integer) As Boolean
        Return (eepromparameters(index) >> bit And 1) = 1
    End Function

    ''' <summary>
    ''' Keeps the changed word and, unless SkipSave holds a batch back, writes it at once.
    ''' </summary>
    Private Function PutBitParameter(ByVal index As Integer, ByVal word As Integer) As UInt16
        If SkipSave Then
            eepromparameters(index) = CUShort(word And &HFFFF)
        Else
            ChangeParameterValue(index, word And &HFFFF)
        End If
        Return eepromparameters(index)
    End Function

End Module
