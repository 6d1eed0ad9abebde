''' <summary>
''' The serial link to the JALNODEX GEN2 control board (19200 baud, 8N1, one ASCII line per
''' message, ending in CR). Commands wait in a FIFO; the main window's timer calls SerialService,
''' which sends the next one and parses the board's RP, RO and RM answers into Gen2_Objects.
''' </summary>
Public Module Module2

    Public SerialPort1 As New IO.Ports.SerialPort With {.BaudRate = 19200}
    Public CommandQueue As New Queue(Of String)
    ' The last whole line the board sent.
    Public LastLine As String = ""
    ' What has arrived after the last whole line.
    Public RxBuffer As String = ""

    ''' <summary>
    ''' Queues a command; name is its command word.
    ''' </summary>
    Public Sub PushComd(ByVal name As String, ByVal text As String)
        CommandQueue.Enqueue(text)
    End Sub

    Public Sub SendReadParameters()
        PushComd("RP", "RP")
    End Sub

    ''' <summary>
    ''' Queues cmd (OS selects an object's override, OP sets its value) for the object named.
    ''' </summary>
    Public Sub SendBoolean(ByVal cmd As String, ByVal objectName As String, ByVal value As Boolean)
        Dim index As Integer = [Enum].Parse(GetType(OBJECT_INDEX_E), objectName)
        PushComd(cmd, cmd & " " & index & " " & If(value, "1", "0"))
    End Sub

    ''' <summary>
    ''' Sends the next queued command, then parses every whole line that has arrived.
    ''' </summary>
    Public Sub SerialService()
        If Not SerialPort1.IsOpen Then Exit Sub
        If CommandQueue.Count > 0 Then SerialPort1.Write(CommandQueue.Dequeue() & vbCr)
        If SerialPort1.BytesToRead > 0 Then RxBuffer &= SerialPort1.ReadExisting()
        Dim EndOfLine As Integer = RxBuffer.IndexOf(vbCr)
        Do While EndOfLine >= 0
            ParseLine(RxBuffer.Substring(0, EndOfLine))
            RxBuffer = RxBuffer.Substring(EndOfLine + 1)
            EndOfLine = RxBuffer.IndexOf(vbCr)
        Loop
    End Sub

    Public Sub ParseLine(ByVal line As String)
        Dim fields() As String = line.Split(New Char() {" "c, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        If fields.Length < 2 Then Exit Sub
        LastLine = line
        Dim n As Integer = fields(1)
        Select Case fields(0)
            Case "RP"
                For i As Integer = 0 To Math.Min(n, eepromparameters.Length) - 1
                    eepromparameters(i) = fields(i + 2)
                Next
                sizeofparameters = n
                Unit_Model = eepromparameters(0)
                Unit_Size = eepromparameters(1)
                ParameterChanged = (ParameterChanged + 1) Mod 65534
            Case "RO"
                For i As Integer = 0 To Math.Min(n, obj.Length) - 1
                    obj(i).BoolValue = (fields(i + 2) = "1")
                Next
            Case "RM"
                ModbusQty = Math.Min(n, ModbusData.Length)
                For i As Integer = 0 To ModbusQty - 1
                    ModbusData(i) = fields(i + 2)
                Next
                ModbusRegistersReady = True
        End Select
    End Sub

End Module
