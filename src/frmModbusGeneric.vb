''' <summary>
''' Modbus test form that edits three stored parameters (bit 6 of parameter 7 for the comms type,
''' 196 for baud, 197 for parity) and sends register read and write commands through PushComd. The
''' read button queues a "WM 3" or "WM 4" command and starts UpdateValuesTimer. The timer then
''' clears the lists and ModbusData and queues "RM" with the same quantity. UpdateForm shows
''' received registers whenever ModbusRegistersReady is set, and refreshes the combo boxes whenever
''' the global ParameterChanged differs from the form's copy. Closing the form writes fixed values
''' back to parameters 196 and 197.
''' </summary>
Public Class frmModbusGeneric

    ''' <summary>
    ''' Form's copy of the global ParameterChanged counter. UpdateForm reloads the combo boxes only
    ''' when the two differ.
    ''' </summary>
    Dim OldParameterChanged As UInt16
    ''' <summary>
    ''' Kept as a string so it can be concatenated straight into commands. ReadButton_Click sets it
    ''' and the timer reuses it for the "RM" command.
    ''' </summary>
    Dim MBqty As String

    Private Sub MODBUS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmJALNODEXMain
        RegisterOffset.SelectedIndex = 1
        InputHoldSelect.SelectedIndex = 0
        ' Offset by 2 so that it differs from ParameterChanged, which makes the first UpdateForm
        ' call load the combo boxes from the stored parameters.
        OldParameterChanged = ParameterChanged + 2
        UpdateForm()
    End Sub

    Private Sub CommsType_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles CommsType.SelectionChangeCommitted
        Dim sendvalue As UInt16

        ' Index 1 sets bit 6 of parameter 7 and any other index clears it. UpdateForm reads the
        ' same bit back to pick the index.
        If CommsType.SelectedIndex = 1 Then

            sendvalue = SetBitParameter(7, 6)
            ChangeParameterValue(7, sendvalue)

        Else

            sendvalue = ClearBitParameter(7, 6)

            ChangeParameterValue(7, sendvalue)

        End If

        SendReadParameters()

    End Sub

    Private Sub Address_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Address.KeyPress

        ' Enter is consumed rather than inserted and triggers validation instead.
        If e.KeyChar = vbCr Then
            e.Handled = True
            Me.Validate()

            Exit Sub
        End If


        ' Space is replaced rather than rejected. Point, backspace and minus pass through
        ' unchanged, and any other non-numeric key is dropped.
        If (e.KeyChar = " ") Then                ' SET UNDERSCORE FOR SPACE AS IT IS INVALID FOR FILE NAMING

            e.KeyChar = "_"

        ElseIf e.KeyChar = "." Then
            e.KeyChar = e.KeyChar     ' DECIMAL POINT IS OK
        ElseIf e.KeyChar = vbBack Then
            e.KeyChar = e.KeyChar     ' BACKSPACE IS OK
        ElseIf e.KeyChar = "-" Then
            e.KeyChar = e.KeyChar     ' MINUS SIGN IS OK
        Else

            If Not IsNumeric(e.KeyChar) Then
                e.Handled = True        'IGNORE RESERVED CHARACTERS
            End If

        End If

    End Sub

    Private Sub Baudrate_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Baudrate.SelectionChangeCommitted

        'Load a new value
        Select Case Baudrate.SelectedIndex
            ' Each list index maps to a value stored in parameter 196. UpdateForm uses the reverse
            ' table, so an unknown index saves 1920 and reloads as index 1.
            Case 0
                ChangeParameterValue(196, 960)
            Case 1
                ChangeParameterValue(196, 1920)
            Case 2
                ChangeParameterValue(196, 3840)
            Case 3
                ChangeParameterValue(196, 5760)
            Case 4
                ChangeParameterValue(196, 11520)
            Case 5
                ChangeParameterValue(196, 4966)
            Case Else
                ChangeParameterValue(196, 1920)
        End Select

        SendReadParameters()

    End Sub

    Private Sub Parity_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Parity.SelectionChangeCommitted

        ' The parity index is stored directly. Any index outside 0 to 2 is saved as 2.
        Select Case Parity.SelectedIndex

            Case 0
                ChangeParameterValue(197, 0)
            Case 1
                ChangeParameterValue(197, 1)
            Case 2
                ChangeParameterValue(197, 2)
            Case Else
                ChangeParameterValue(197, 2)
        End Select

        SendReadParameters()
    End Sub

    Private Sub ReadButton_Click(sender As Object, e As System.EventArgs) Handles ReadButton.Click
        Dim myCommand As String
        Dim myRegisterValue As String

        ' Index 0 sends the typed register number as is. Otherwise one is subtracted, so "40" is
        ' sent as "39".
        If RegisterOffset.SelectedIndex = 0 Then
            myRegisterValue = BaseReadRegister.Text
        Else
            myRegisterValue = Val(BaseReadRegister.Text) - 1
        End If

        ' "ALL" gives 0, which skips the WM command and only starts the timer. Counts above 20 are
        ' capped at 20, matching the 20 ModbusData entries the timer clears.
        If ReadRegisterQuantity.Text = "ALL" Then
            MBqty = 0
        ElseIf Val(ReadRegisterQuantity.Text) > 20 Then
            MBqty = 20
        Else
            MBqty = Val(ReadRegisterQuantity.Text)
        End If

        If MBqty = 0 Then
            GoTo jump1
        End If

        ' Function 4 uses the count as given. Function 3 first adds one to MBqty, so "5" becomes
        ' "6" in both this command and the later "RM".
        If InputHoldSelect.SelectedIndex = 1 Then
            myCommand = "WM 4 " + Address.Text + " " + myRegisterValue + " " + MBqty

        Else
            MBqty += 1
            myCommand = "WM 3 " + Address.Text + " " + myRegisterValue + " " + MBqty
        End If

        PushComd("WM", myCommand)
        CommandBox.Text = myCommand

jump1:
        ' Also reached when the quantity is 0, so "RM 0" is still queued.
        UpdateValuesTimer.Enabled = True

    End Sub

    Private Sub UpdateValuesTimer_Tick(sender As System.Object, e As System.EventArgs) Handles UpdateValuesTimer.Tick
        Dim myddata As UInt16

        ' The timer fires once per read: it clears the displays and the first 20 ModbusData
        ' entries, queues "RM", then disables itself.
        DoubleDataList.Items.Clear()
        SingleUnsignedList.Items.Clear()
        SingleSignedList.Items.Clear()
        RegNumList.Items.Clear()

        For myddata = 0 To 19
            ModbusData(myddata) = 0
        Next


        PushComd("RM", "RM " + MBqty)

        UpdateValuesTimer.Enabled = False


    End Sub


    Private Sub WriteButton_Click(sender As Object, e As System.EventArgs) Handles WriteButton.Click

        Dim myCommand As String
        Dim myRegisterValue As String

        ' Uses the same offset rule as reading. WriteValue text is sent unchanged with function 6.
        If RegisterOffset.SelectedIndex = 0 Then
            myRegisterValue = WriteRegister.Text
        Else
            myRegisterValue = Val(WriteRegister.Text) - 1
        End If


        myCommand = "WM 6 " + Address.Text + " " + myRegisterValue + " " + WriteValue.Text

        PushComd("WM", myCommand)
        CommandBox.Text = myCommand


    End Sub
    Public Sub UpdateForm()
        Dim MBNum As UInt16
        Dim MBValue As UInt32
        Dim MBUValue As Int32

        ' The lists are only rebuilt when a batch is flagged ready. The flag is cleared at the
        ' end, so each batch is shown once.
        If ModbusRegistersReady Then
            If ModbusQty = 0 Then
                DoubleDataList.Items.Add("No Data")
            Else
                If ModbusQty > 1 Then
                    ' Pairs run over even indexes only. For example, with ModbusQty 5, MBNum takes
                    ' 0 and 2 and the fifth register is left unpaired. With ms 1 and ls 2 the pair
                    ' shows 65538.
                    For MBNum = 0 To ModbusQty - 2 Step 2  'only do even numbers
                        Dim msdata As UInt32 = ModbusData(MBNum)      'most significant 2 bytes
                        Dim lsdata As UInt32 = ModbusData(MBNum + 1)   'least significant 2 bytes
                        MBValue = (msdata * 65536) + lsdata
                        DoubleDataList.Items.Add("--------------------")
                        DoubleDataList.Items.Add(MBValue)
                    Next
                End If
            End If
            If ModbusQty = 0 Then
                SingleUnsignedList.Items.Add("No Data")
            Else
                For MBNum = 0 To ModbusQty - 1
                    'Single
                    MBValue = ModbusData(MBNum)
                    SingleUnsignedList.Items.Add(MBValue)

                Next

            End If

            If ModbusQty = 0 Then
                SingleSignedList.Items.Add("No Data")

            Else


                For MBNum = 0 To ModbusQty - 1

                    ' Two's complement: 65535 shows as -1 and 32768 shows as -32768.
                    If ModbusData(MBNum) > 32767 Then
                        MBUValue = (65536 - ModbusData(MBNum)) * -1
                    Else
                        MBUValue = ModbusData(MBNum)
                    End If

                    SingleSignedList.Items.Add(MBUValue)

                Next

            End If

            If ModbusQty = 0 Then
                RegNumList.Items.Add("")

            Else


                ' These are zero-based positions in the reply, not register addresses.
                For MBNum = 0 To ModbusQty - 1

                    RegNumList.Items.Add(MBNum)

                Next


            End If
            ModbusRegistersReady = False
        End If

        ' The combo boxes are reloaded only after the parameters change, so a user's selection is
        ' not overwritten on every call.
        If OldParameterChanged <> ParameterChanged Then

            OldParameterChanged = ParameterChanged

            If CheckBitParameter(7, 6) = 0 Then
                CommsType.SelectedIndex = 0
            Else
                CommsType.SelectedIndex = 1
            End If

            ' Reverse of the baud table in Baudrate_SelectionChangeCommitted. Unrecognised values
            ' show index 1.
            Select Case eepromparameters(196)
                Case 960
                    Baudrate.SelectedIndex = 0
                Case 1920
                    Baudrate.SelectedIndex = 1
                Case 3840
                    Baudrate.SelectedIndex = 2
                Case 5760
                    Baudrate.SelectedIndex = 3
                Case 11520
                    Baudrate.SelectedIndex = 4
                Case 4966
                    Baudrate.SelectedIndex = 5
                Case Else
                    Baudrate.SelectedIndex = 1
            End Select

            Select Case eepromparameters(197)

                Case 0
                    Parity.SelectedIndex = 0
                Case 1
                    Parity.SelectedIndex = 1
                Case 2
                    Parity.SelectedIndex = 2
                Case Else
                    Parity.SelectedIndex = 2
            End Select

        End If

    End Sub

    ''' <summary>
    ''' A single click raises this MDI child and a double click lowers it.
    ''' </summary>
    Private Sub Me_Click(sender As System.Object, e As System.EventArgs) Handles Me.Click
        Me.BringToFront()
    End Sub

    Private Sub Me_DoubleClick(sender As Object, e As System.EventArgs) Handles Me.DoubleClick
        Me.SendToBack()
    End Sub

    Private Sub frmModbusGeneric_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        '' Restore parameters to default (19200 baud, parity = 0)

        ChangeParameterValue(196, 1920)
        ' Both values are written regardless of the current selections, then sent together in one
        ' SendReadParameters call.
        ChangeParameterValue(197, 0)
        SendReadParameters()

    End Sub
End Class
