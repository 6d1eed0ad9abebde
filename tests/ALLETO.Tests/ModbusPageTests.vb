''' <summary>
''' The MODBUS Communications page, opened from the main window's menu.
''' </summary>
Public Class ModbusPageTests

    ReadOnly Main As frmJALNODEXMain
    ReadOnly Page As frmModbusGeneric

    Public Sub New()
        Restart()
        Main = MainWindow()
        ' Sent() clears whatever the page sends on opening, so each fact sees only its own
        ' traffic.
        Page = Open(Of frmModbusGeneric)(Main.MODBUSToolStripMenuItem)
        Sent()
    End Sub

    <Fact>
    Public Sub ShowsCommsBaudAndParityFromTheBoard()
        ' P7 bit 6 (64) shows MODBUS RTU; P196 holds the baud rate divided by 10 (5760 shows
        ' 57600); P197 = 1 shows ODD.
        AnswerRP(7, 64, 196, 5760, 197, 1)
        Raise(Main.LinkTimer, "Tick")
        Assert.Equal("MODBUS RTU", Page.CommsType.Text)
        Assert.Equal("57600", Page.Baudrate.Text)
        Assert.Equal("ODD", Page.Parity.Text)
        ' Values outside the lists, 1234 and 9, show 19200 and EVEN.
        AnswerRP(196, 1234, 197, 9)
        Raise(Main.LinkTimer, "Tick")
        Assert.Equal("SERIAL (Debug)", Page.CommsType.Text)
        Assert.Equal("19200", Page.Baudrate.Text)
        Assert.Equal("EVEN", Page.Parity.Text)
    End Sub

    <Fact>
    Public Sub CommsTypeWritesP7Bit6()
        ' Position 1 sets bit 6 (1 + 64 = 65) and position 2 clears it back to 1; each choice
        ' writes P7 twice, then reads.
        eepromparameters(7) = 1
        Page.CommsType.SelectedIndex = 1
        Raise(Page.CommsType, "SelectionChangeCommitted")
        Assert.Equal({"WP 7 65", "WP 7 65", "RP"}, Sent())
        Page.CommsType.SelectedIndex = 2
        Raise(Page.CommsType, "SelectionChangeCommitted")
        Assert.Equal({"WP 7 1", "WP 7 1", "RP"}, Sent())
    End Sub

    <Fact>
    Public Sub BaudRateWritesP196AndParityP197()
        Page.Baudrate.SelectedIndex = 5
        Raise(Page.Baudrate, "SelectionChangeCommitted")
        Page.Parity.SelectedIndex = 1
        Raise(Page.Parity, "SelectionChangeCommitted")
        ' Baud-rate position 5 writes 4966 to P196, and parity position 1 writes 1 to P197.
        Assert.Equal({"WP 196 4966", "RP", "WP 197 1", "RP"}, Sent())
    End Sub

    <Fact>
    Public Sub ReadAsksTheSlaveThenListsTheBuffer()
        Page.Address.Text = "5"
        Page.BaseReadRegister.Text = "10"
        ' Function 3 to slave 5. With the default offset, register 10 is sent as 9, and 2
        ' registers are read. The timer's tick then sends "RM 2".
        Page.ReadButton.PerformClick()
        Raise(Page.UpdateValuesTimer, "Tick")
        Assert.Equal({"WM 3 5 9 2", "RM 2"}, Sent())
        Assert.Equal("WM 3 5 9 2", Page.CommandBox.Text)
        ' The two registers 1 and 65535 give 1 × 65536 + 65535 = 131071 as a double, and -1 for
        ' 65535 read as signed.
        ParseLine("RM 2 1 65535")
        Raise(Main.LinkTimer, "Tick")
        Assert.Equal({"--------------------", "131071"}, Page.DoubleDataList.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Assert.Equal({"1", "65535"}, Page.SingleUnsignedList.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Assert.Equal({"1", "-1"}, Page.SingleSignedList.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Assert.Equal({"0", "1"}, Page.RegNumList.Items.Cast(Of Object).Select(Function(x) x.ToString()))
    End Sub

    <Fact>
    Public Sub ReadRulesForOffsetInputQuantityAndAll()
        Page.Address.Text = "7"
        Page.BaseReadRegister.Text = "100"
        ' Offset position 0 keeps 100 as typed, and input position 1 selects function 4.
        Page.RegisterOffset.SelectedIndex = 0
        Page.InputHoldSelect.SelectedIndex = 1
        Page.ReadRegisterQuantity.SelectedIndex = -1
        Page.ReadRegisterQuantity.Text = "25"
        Page.ReadButton.PerformClick()
        Page.ReadRegisterQuantity.Text = "ALL"
        Page.ReadButton.PerformClick()
        Raise(Page.UpdateValuesTimer, "Tick")
        ' A quantity of 25 is held to 20. "ALL" sends no "WM" line, and the tick asks for "RM 0".
        Assert.Equal({"WM 4 7 100 20", "RM 0"}, Sent())
        ' Emptied boxes read as 0, as ALL does.
        Page.RegisterOffset.SelectedIndex = 1
        Page.BaseReadRegister.Text = ""
        Page.ReadRegisterQuantity.Text = ""
        Page.ReadButton.PerformClick()
        Raise(Page.UpdateValuesTimer, "Tick")
        Assert.Equal({"RM 0"}, Sent())
        ' An empty answer fills the lists with "No Data".
        ParseLine("RM 0")
        Raise(Main.LinkTimer, "Tick")
        Assert.Equal("No Data", Page.DoubleDataList.Items(0))
        Assert.Equal("No Data", Page.SingleSignedList.Items(0))
    End Sub

    <Fact>
    Public Sub WriteSendsFunction6()
        Page.Address.Text = "5"
        Page.WriteRegister.Text = "10"
        Page.WriteValue.Text = "1234"
        Page.WriteButton.PerformClick()
        ' Function 6 to slave 5, register 10 sent as 9, value 1234.
        Assert.Equal({"WM 6 5 9 1234"}, Sent())
        Page.WriteRegister.Text = ""
        Page.WriteButton.PerformClick()
        ' With the register box emptied, the click still sends exactly one line.
        Assert.Single(Sent())
    End Sub

    <Fact>
    Public Sub ClosingRestoresBaudAndParity()
        Page.Close()
        ' Closing the page writes P196 = 1920 (19200 baud) and P197 = 0, then reads.
        Assert.Equal({"WP 196 1920", "WP 197 0", "RP"}, Sent())
    End Sub

End Class
