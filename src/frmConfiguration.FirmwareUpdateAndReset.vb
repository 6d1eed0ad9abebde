' Asks the user to confirm a firmware update or a power on reset of the control board, with each
' confirmation taken from a Yes/No/Cancel box where only Yes goes ahead and No or Cancel shows an
' aborted message. On Yes, both routines send the same three "OS" True then "OP" False message
' pairs and enable a timer. A power on reset also raises HoldPoll first and disables the main
' form's connect button. Two event handlers simply pass on to POR and ModelSelectionChange.
Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''''''''''''''''''''
    '     Firmware Update
    ''''''''''''''''''''''''''''''''''''''''''
    Public Sub Firmware_Update()

        Dim Prompt1 As String = "Proceed with firmware update?  PC APP will automatically disconnect from JALNODEX GEN2 control board."
        Dim BoxTitle1 As String = "Preparing Firmware Update"
        ' Yes/No/Cancel buttons, so the result is tested against vbYes.
        Dim ButtonStyle1 As MsgBoxStyle = MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground
        Dim SendPOR As MsgBoxResult
        SendPOR = MsgBox(Prompt1, ButtonStyle1, BoxTitle1)

        If SendPOR = vbYes Then

            ' Each output gets an "OS" message with True followed at once by an "OP" message with
            ' False, and POR sends the same three pairs in the same order.
            SendBoolean("OS", "SYSTEM_Y1", True)
            SendBoolean("OP", "SYSTEM_Y1", False)

            SendBoolean("OS", "SYSTEM_Y1A", True)
            SendBoolean("OP", "SYSTEM_Y1A", False)

            SendBoolean("OS", "SYSTEM_Y2A", True)            ' Close damper
            SendBoolean("OP", "SYSTEM_Y2A", False)

            ' The later work is left to this timer, so this method returns straight after showing
            ' the popup.
            SendFirmwareUpdateTimer.Enabled = True
            FirmTimeCount = 0   'Allows wait time without locking up UI.

            ' The popup is shown first and then moved to the top-left corner of the screen.
            frmExportDatalogPopUp.Show()
            frmExportDatalogPopUp.Location = New Point(0, 0)

        Else

            Dim Prompt2 As String = "Firmware Update Aborted."
            Dim ButtonStyle2 As MsgBoxStyle = MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground
            MsgBox(Prompt2, ButtonStyle2, BoxTitle1)

        End If

    End Sub


    Private Sub PORButton_Click(sender As System.Object, e As System.EventArgs) Handles PORButton.Click
        POR()
    End Sub

    Public Sub POR()

        Dim Prompt1 As String = "Proceed with Power On Reset?  PC APP will automatically disconnect from JALNODEX GEN2 control board."
        Dim BoxTitle1 As String = "Preparing for Power On Reset"
        Dim ButtonStyle1 As MsgBoxStyle = MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground
        Dim SendPOR As MsgBoxResult
        SendPOR = MsgBox(Prompt1, ButtonStyle1, BoxTitle1)

        If SendPOR = vbYes Then

            ' HoldPoll is set before any output message goes out.
            HoldPoll = True

            SendBoolean("OS", "SYSTEM_Y1", True)
            SendBoolean("OP", "SYSTEM_Y1", False)

            SendBoolean("OS", "SYSTEM_Y1A", True)
            SendBoolean("OP", "SYSTEM_Y1A", False)

            SendBoolean("OS", "SYSTEM_Y2A", True)            ' Close damper
            SendBoolean("OP", "SYSTEM_Y2A", False)

            ' The timer is enabled before the modal notice below is shown.
            SendPORTimer.Enabled = True

            ' Nothing in this routine enables the connect button again.
            frmJALNODEXMain.ConnectButton.Enabled = False
            Dim Prompt2 As String = "Power On Reset in progress, please wait for message box before reconnecting."
            Dim ButtonStyle2 As MsgBoxStyle = MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground
            MsgBox(Prompt2, ButtonStyle2, BoxTitle1)

        Else

            Dim Prompt2 As String = "Power On Reset Aborted."
            Dim ButtonStyle2 As MsgBoxStyle = MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground
            MsgBox(Prompt2, ButtonStyle2, BoxTitle1)

        End If

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a change made by the user, so setting the selection
    ''' in code does not call ModelSelectionChange.
    ''' </summary>
    Private Sub ModelSeries_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelSeriesDropBox.SelectionChangeCommitted
        ModelSelectionChange()
    End Sub

End Class
