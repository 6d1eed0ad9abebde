''' <summary>
''' Stand-in for the JALNODEX GEN2 control board, the device that the program talks to over a
''' serial line. It answers the board link's commands from state it keeps in memory: 256
''' parameters, 32 objects with their names, units and overrides, the system timers, and a Modbus
''' bus on which every slave address answers from its own register map. It prints every line it
''' receives and sends.
''' Usage: mono Board.exe PORT [index=value ...]   (the parameters start at 0 or at the values given)
''' </summary>
Module Board

    ReadOnly Parameters(255) As UInt16
    ReadOnly ObjectNames(31) As String
    ReadOnly ObjectUnits(31) As Integer
    ReadOnly OverrideSelected(31) As Boolean
    ReadOnly OverrideValue(31) As Boolean
    ReadOnly Timers As New Dictionary(Of Integer, Integer)
    ' Register maps by slave address.
    ReadOnly Slaves As New Dictionary(Of Integer, Dictionary(Of Integer, UInt16))
    Dim ModbusBuffer As New List(Of UInt16)
    Dim Port As IO.Ports.SerialPort

    Sub Main(ByVal args() As String)
        For Each setting As String In args.Skip(1)
            Dim pair() As String = setting.Split("="c)
            Parameters(CInt(pair(0))) = CInt(pair(1)) And &HFFFF
        Next
        Port = New IO.Ports.SerialPort(args(0), 19200, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One)
        Port.Open()
        Console.WriteLine("board on " & args(0))
        Dim received As String = ""
        Do
            If Port.BytesToRead > 0 Then received &= Port.ReadExisting() Else Threading.Thread.Sleep(20)
            Dim endOfLine As Integer = received.IndexOf(vbCr)
            Do While endOfLine >= 0
                Dim line As String = received.Substring(0, endOfLine).Trim()
                received = received.Substring(endOfLine + 1)
                If line <> "" Then Answer(line)
                endOfLine = received.IndexOf(vbCr)
            Loop
        Loop
    End Sub

    Sub Answer(ByVal line As String)
        Console.WriteLine("<< " & line)
        Dim f() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Select Case f(0)
            Case "RP"
                Send("RP 256 " & String.Join(" ", Parameters))
            Case "WP"
                Parameters(CInt(f(1))) = CInt(f(2)) And &HFFFF
            Case "RO"
                Send("RO 32 " & String.Join(" ", Enumerable.Range(0, 32).Select(Function(i) If(OverrideSelected(i) And OverrideValue(i), 1, 0))))
            Case "OS"
                OverrideSelected(CInt(f(1))) = f(2) = "1"
            Case "OP"
                OverrideValue(CInt(f(1))) = f(2) = "1"
            Case "WN"
                ObjectNames(CInt(f(1))) = f(2)
            Case "WU"
                ObjectUnits(CInt(f(1))) = CInt(f(2))
            Case "WT"
                Timers(CInt(f(1))) = CInt(f(2))
            Case "WM"
                Modbus(CInt(f(1)), CInt(f(2)), CInt(f(3)), CInt(f(4)))
            Case "RM"
                Dim n As Integer = CInt(f(1))
                Dim data = If(n = 0, ModbusBuffer, ModbusBuffer.Take(n).ToList())
                Send(("RM " & data.Count & " " & String.Join(" ", data)).TrimEnd())
            Case "B", "P"
                Array.Clear(OverrideSelected, 0, 32)
                Array.Clear(OverrideValue, 0, 32)
        End Select
    End Sub

    ''' <summary>
    ''' Function 6 writes x to register r of slave a; a write to an ID register (320 for a
    ''' flowmeter, 100 for the R454b detector) moves the slave to address x. Functions 3 and 4
    ''' read x registers from r into the Modbus buffer.
    ''' </summary>
    Sub Modbus(ByVal func As Integer, ByVal address As Integer, ByVal register As Integer, ByVal x As Integer)
        If Not Slaves.ContainsKey(address) Then Slaves(address) = New Dictionary(Of Integer, UInt16)
        Dim map = Slaves(address)
        If func = 6 Then
            map(register) = x And &HFFFF
            If (register = 320 Or register = 100) And x <> address Then
                Slaves(x) = map
                Slaves.Remove(address)
            End If
        ElseIf func = 3 Or func = 4 Then
            ModbusBuffer = Enumerable.Range(register, x).Select(Function(r) If(map.ContainsKey(r), map(r), 0US)).ToList()
        End If
    End Sub

    Sub Send(ByVal line As String)
        Console.WriteLine(">> " & line)
        Port.Write(line & vbCr)
    End Sub

End Module
