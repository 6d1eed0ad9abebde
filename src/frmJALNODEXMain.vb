''' <summary>
''' The main window: the MDI parent of the pages, the serial port choice and the link timer that
''' drives Module2.
''' </summary>
Public Class frmJALNODEXMain

    ' Link timer ticks since the last object poll.
    Dim PollCount As Integer

    Private Sub frmJALNODEXMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PortBox.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
    End Sub

    Private Sub ConfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigurationToolStripMenuItem.Click
        frmConfiguration.MdiParent = Me
        frmConfiguration.Show()
    End Sub

    Private Sub MODBUSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MODBUSToolStripMenuItem.Click
        ' Made a child before it is shown: under Mono a shown window made a child in its Load
        ' stays behind as a stale top-level window.
        frmModbusGeneric.MdiParent = Me
        frmModbusGeneric.Show()
    End Sub

    Private Sub ConnectButton_Click(sender As Object, e As EventArgs) Handles ConnectButton.Click
        If SerialPort1.IsOpen Then
            LinkTimer.Enabled = False
            SerialPort1.Close()
            CommandQueue.Clear()
            ' A line cut short by the disconnect must not run into the next connection's first.
            RxBuffer = ""
            sizeofparameters = 0
            ConnectButton.Text = "Connect"
        Else
            Try
                SerialPort1.PortName = PortBox.Text
                SerialPort1.Open()
            Catch ex As Exception
                MsgBox("Cannot open port " & PortBox.Text & ": " & ex.Message, MsgBoxStyle.Exclamation, "Connect")
                Exit Sub
            End Try
            HoldPoll = False
            LinkTimer.Enabled = True
            ' The pages' Load expects the board's parameters held.
            SendReadParameters()
            ConnectButton.Text = "Disconnect"
        End If
    End Sub

    Public Sub Enable_Auto_Buttons()
        ManualOverrideButton.Enabled = True
    End Sub

    Private Sub ManualOverrideButton_Click(sender As Object, e As EventArgs) Handles ManualOverrideButton.Click
        Manual_Override_Mode()
    End Sub

    ''' <summary>
    ''' Selects (or releases) the override of the outputs, following ManualOverrideButton.
    ''' </summary>
    Public Sub Manual_Override_Mode()
        For Each name As String In {"SYSTEM_Y1", "SYSTEM_Y1A", "SYSTEM_Y2A", "L5", "L6"}
            SendBoolean("OS", name, ManualOverrideButton.Checked)
        Next
    End Sub

    Private Sub LinkTimer_Tick(sender As Object, e As EventArgs) Handles LinkTimer.Tick
        SerialService()
        PollCount += 1
        If PollCount >= 10 Then
            PollCount = 0
            If Not HoldPoll And CommandQueue.Count = 0 Then PushComd("RO", "RO")
        End If
        TimerStateLabel.Text = CommandQueue.Count
        rxstatelabel.Text = LastLine
        For Each page As Form In MdiChildren
            If TypeOf page Is frmModbusGeneric Then CType(page, frmModbusGeneric).UpdateForm()
            If TypeOf page Is frmConfiguration Then CType(page, frmConfiguration).UpdateForm()
        Next
    End Sub

    ''' <summary>
    ''' Under Mono a message box's modal loop disables every other form, and Button.PerformClick
    ''' does nothing on a disabled form. The power-on reset disconnects through PerformClick while
    ''' its notice is open, so this button's PerformClick raises Click all the same.
    ''' </summary>
    Public Class LinkButton
        Inherits Button

        Public Shadows Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub
    End Class

End Class
