''' <summary>
''' The rules the pages rest on: the parameter bits, the queue and the parsing of the board's answers.
''' </summary>
Public Class LinkTests

    Public Sub New()
        Restart()
    End Sub

    <Fact>
    Public Sub BitChangesWriteTheWordAtOnceUnlessSkipSave()
        ' Starting from &H8001: setting bit 3 gives &H8009 (32777), clearing bit 0 gives &H8008
        ' (32776), and toggling bit 15 gives 8. Each change sends the whole word in unsigned
        ' decimal.
        eepromparameters(6) = &H8001
        Assert.Equal(&H8009US, SetBitParameter(6, 3))
        Assert.Equal(&H8008US, ClearBitParameter(6, 0))
        Assert.Equal(&H8US, ToggleBitParameter(6, 15))
        Assert.True(CheckBitParameter(6, 3))
        Assert.False(CheckBitParameter(6, 15))
        Assert.Equal({"WP 6 32777", "WP 6 32776", "WP 6 8"}, Sent())
        ' Under SkipSave the word changes in memory only: 8, then bit 0 set gives 9, then bit 3
        ' toggled gives 1, and nothing is sent.
        SkipSave = True
        SetBitParameter(6, 0)
        ToggleBitParameter(6, 3)
        Assert.Empty(Sent())
        Assert.Equal(1US, eepromparameters(6))
    End Sub

    <Fact>
    Public Sub ParameterWritesKeepTheWordAndSendTheValue()
        ' A negative value is stored as its 16-bit pattern (65536 - 7 = 65529) but sent as the
        ' signed value -7.
        ChangeParameterValue(26, -7)
        ChangeParameterValue(1, "8")
        ' Text is read as Val reads it: "10%" is 10.
        ChangeParameterValue(33, "10%")
        Assert.Equal(65529US, eepromparameters(26))
        Assert.Equal(10US, eepromparameters(33))
        Assert.Equal({"WP 26 -7", "WP 1 8", "WP 33 10"}, Sent())
    End Sub

    <Fact>
    Public Sub AnswersFillParametersObjectsAndModbusBuffer()
        Dim changed As UInt16 = ParameterChanged
        ' An "RP" line gives a count (256), then the values; P0 and P1 also fill Unit_Model and
        ' Unit_Size. The 254 repeats fill P2 to P255, and each parse raises ParameterChanged by 1.
        ParseLine("RP 256 17 8" & String.Concat(Enumerable.Repeat(" 65535", 254)))
        Assert.Equal(256, sizeofparameters)
        Assert.Equal(17US, Unit_Model)
        Assert.Equal(8US, Unit_Size)
        Assert.Equal(65535US, eepromparameters(255))
        Assert.Equal(changed + 1, ParameterChanged)
        ' An "RO" line gives a count, then one flag per object; extra spaces between fields are
        ' tolerated.
        ParseLine("RO  3  0 1   1")
        Assert.False(obj(0).BoolValue)
        Assert.True(obj(2).BoolValue)
        ' An "RM" line gives a count and the register values, and flags the buffer as ready.
        ParseLine("RM 3 7 8 9")
        Assert.True(ModbusRegistersReady)
        Assert.Equal(3, ModbusQty)
        Assert.Equal(9US, ModbusData(2))
    End Sub

    <Fact>
    Public Sub CommandsLeaveInOrderWithTheObjectsIndex()
        ' Object names are sent as their index (SYSTEM_Y2A is 8, AI0 is 0), and True goes out as
        ' 1.
        SendBoolean("OS", "SYSTEM_Y2A", True)
        SendReadParameters()
        SendBoolean("OP", "AI0", False)
        Assert.Equal({"OS 8 1", "RP", "OP 0 0"}, Sent())
    End Sub

    <Fact>
    Public Sub TheLinkTalksToTheBoardOverTheSerialLine()
        ConnectToStandIn("0=17", "1=8")
        ' Connect itself reads the board's parameters.
        RunLink()
        Assert.Equal({17US, 8US}, {eepromparameters(0), eepromparameters(1)})
        ' -2 comes back from the board as 65534.
        ChangeParameterValue(5, -2)
        SendReadParameters()
        ' Two writes, then a read of 2 registers: the buffer holds 1234 and 0.
        PushComd("WM", "WM 6 5 9 1234")
        PushComd("WM", "WM 3 5 9 2")
        PushComd("RM", "RM 2")
        RunLink()
        Assert.Equal(256, sizeofparameters)
        Assert.Equal(65534US, eepromparameters(5))
        Assert.Equal({1234US, 0US}, ModbusData.Take(ModbusQty))
        ' A second Connect click disconnects, closes the port and forgets the parameters.
        MainWindow().ConnectButton.PerformClick()
        Assert.False(SerialPort1.IsOpen)
        Assert.Equal(0, sizeofparameters)
        Assert.Equal("Connect", MainWindow().ConnectButton.Text)
    End Sub

    <Fact>
    Public Sub AnUnknownPortGivesAMessage()
        AnswerMessages("OK")
        ' A port that does not exist gives one "Connect" message and leaves the port closed.
        MainWindow().PortBox.Text = "/nonexistent/port"
        MainWindow().ConnectButton.PerformClick()
        Assert.Equal({"Connect"}, Messages)
        Assert.False(SerialPort1.IsOpen)
    End Sub

End Class
