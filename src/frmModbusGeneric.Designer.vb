<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModbusGeneric
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Address = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Baudrate = New System.Windows.Forms.ComboBox()
        Me.Parity = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DoubleDataList = New System.Windows.Forms.ListBox()
        Me.ReadButton = New System.Windows.Forms.Button()
        Me.BaseReadRegister = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.WriteValue = New System.Windows.Forms.TextBox()
        Me.WriteRegister = New System.Windows.Forms.TextBox()
        Me.WriteButton = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CommsType = New System.Windows.Forms.ComboBox()
        Me.SingleUnsignedList = New System.Windows.Forms.ListBox()
        Me.RegisterOffset = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.UpdateValuesTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CommandBox = New System.Windows.Forms.TextBox()
        Me.InputHoldSelect = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SingleSignedList = New System.Windows.Forms.ListBox()
        Me.ReadRegisterQuantity = New System.Windows.Forms.ComboBox()
        Me.RegNumList = New System.Windows.Forms.ListBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 15)
        Me.Label12.TabIndex = 379
        Me.Label12.Text = "Address (ID)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Address
        '
        Me.Address.AcceptsReturn = True
        Me.Address.BackColor = System.Drawing.Color.White
        Me.Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Address.Location = New System.Drawing.Point(6, 23)
        Me.Address.Name = "Address"
        Me.Address.Size = New System.Drawing.Size(70, 21)
        Me.Address.TabIndex = 383
        Me.Address.Text = "0"
        Me.Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(97, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 389
        Me.Label2.Text = "Baud Rate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(208, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 15)
        Me.Label3.TabIndex = 390
        Me.Label3.Text = "Parity"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Baudrate
        '
        Me.Baudrate.BackColor = System.Drawing.Color.White
        Me.Baudrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Baudrate.FormattingEnabled = True
        Me.Baudrate.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200", "FM Config"})
        Me.Baudrate.Location = New System.Drawing.Point(94, 23)
        Me.Baudrate.Name = "Baudrate"
        Me.Baudrate.Size = New System.Drawing.Size(83, 23)
        Me.Baudrate.TabIndex = 391
        '
        'Parity
        '
        Me.Parity.BackColor = System.Drawing.Color.White
        Me.Parity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Parity.FormattingEnabled = True
        Me.Parity.Items.AddRange(New Object() {"NONE", "ODD", "EVEN"})
        Me.Parity.Location = New System.Drawing.Point(195, 22)
        Me.Parity.Name = "Parity"
        Me.Parity.Size = New System.Drawing.Size(70, 23)
        Me.Parity.TabIndex = 392
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(121, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 15)
        Me.Label5.TabIndex = 396
        Me.Label5.Text = "Communications Type"
        '
        'DoubleDataList
        '
        Me.DoubleDataList.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.DoubleDataList.FormattingEnabled = True
        Me.DoubleDataList.Location = New System.Drawing.Point(168, 286)
        Me.DoubleDataList.Name = "DoubleDataList"
        Me.DoubleDataList.Size = New System.Drawing.Size(101, 316)
        Me.DoubleDataList.TabIndex = 397
        '
        'ReadButton
        '
        Me.ReadButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReadButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadButton.Location = New System.Drawing.Point(6, 174)
        Me.ReadButton.Name = "ReadButton"
        Me.ReadButton.Size = New System.Drawing.Size(100, 23)
        Me.ReadButton.TabIndex = 398
        Me.ReadButton.Text = "Read Registers"
        Me.ReadButton.UseVisualStyleBackColor = True
        '
        'BaseReadRegister
        '
        Me.BaseReadRegister.Location = New System.Drawing.Point(114, 175)
        Me.BaseReadRegister.Name = "BaseReadRegister"
        Me.BaseReadRegister.Size = New System.Drawing.Size(70, 20)
        Me.BaseReadRegister.TabIndex = 399
        Me.BaseReadRegister.Text = "1209"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(188, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 15)
        Me.Label4.TabIndex = 401
        Me.Label4.Text = "Base Register"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(188, 205)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 15)
        Me.Label6.TabIndex = 402
        Me.Label6.Text = "# of Registers"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(190, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 15)
        Me.Label7.TabIndex = 407
        Me.Label7.Text = "Value"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(189, 117)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 15)
        Me.Label8.TabIndex = 406
        Me.Label8.Text = "Register"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WriteValue
        '
        Me.WriteValue.Location = New System.Drawing.Point(114, 141)
        Me.WriteValue.Name = "WriteValue"
        Me.WriteValue.Size = New System.Drawing.Size(70, 20)
        Me.WriteValue.TabIndex = 405
        Me.WriteValue.Text = "0"
        '
        'WriteRegister
        '
        Me.WriteRegister.Location = New System.Drawing.Point(114, 115)
        Me.WriteRegister.Name = "WriteRegister"
        Me.WriteRegister.Size = New System.Drawing.Size(70, 20)
        Me.WriteRegister.TabIndex = 404
        Me.WriteRegister.Text = "1343"
        '
        'WriteButton
        '
        Me.WriteButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.WriteButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WriteButton.Location = New System.Drawing.Point(6, 115)
        Me.WriteButton.Name = "WriteButton"
        Me.WriteButton.Size = New System.Drawing.Size(100, 45)
        Me.WriteButton.TabIndex = 408
        Me.WriteButton.Text = "Write Single Register"
        Me.WriteButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(45, 254)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 30)
        Me.Label9.TabIndex = 409
        Me.Label9.Text = "Single Register Data" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Unsigned      Signed"
        '
        'CommsType
        '
        Me.CommsType.BackColor = System.Drawing.Color.White
        Me.CommsType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommsType.FormattingEnabled = True
        Me.CommsType.Items.AddRange(New Object() {"SERIAL (Debug)", "MODBUS RTU", ""})
        Me.CommsType.Location = New System.Drawing.Point(114, 69)
        Me.CommsType.Name = "CommsType"
        Me.CommsType.Size = New System.Drawing.Size(150, 23)
        Me.CommsType.TabIndex = 410
        '
        'SingleUnsignedList
        '
        Me.SingleUnsignedList.FormattingEnabled = True
        Me.SingleUnsignedList.Location = New System.Drawing.Point(45, 286)
        Me.SingleUnsignedList.Name = "SingleUnsignedList"
        Me.SingleUnsignedList.Size = New System.Drawing.Size(58, 316)
        Me.SingleUnsignedList.TabIndex = 411
        '
        'RegisterOffset
        '
        Me.RegisterOffset.BackColor = System.Drawing.Color.White
        Me.RegisterOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegisterOffset.FormattingEnabled = True
        Me.RegisterOffset.Items.AddRange(New Object() {"NO", "YES"})
        Me.RegisterOffset.Location = New System.Drawing.Point(6, 69)
        Me.RegisterOffset.Name = "RegisterOffset"
        Me.RegisterOffset.Size = New System.Drawing.Size(100, 23)
        Me.RegisterOffset.TabIndex = 412
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(10, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 15)
        Me.Label10.TabIndex = 413
        Me.Label10.Text = "Register Offset"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UpdateValuesTimer
        '
        Me.UpdateValuesTimer.Interval = 2000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(170, 256)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 30)
        Me.Label1.TabIndex = 414
        Me.Label1.Text = "Double Register" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CommandBox
        '
        Me.CommandBox.ForeColor = System.Drawing.Color.Blue
        Me.CommandBox.Location = New System.Drawing.Point(114, 232)
        Me.CommandBox.Name = "CommandBox"
        Me.CommandBox.Size = New System.Drawing.Size(151, 20)
        Me.CommandBox.TabIndex = 415
        '
        'InputHoldSelect
        '
        Me.InputHoldSelect.BackColor = System.Drawing.Color.White
        Me.InputHoldSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputHoldSelect.FormattingEnabled = True
        Me.InputHoldSelect.Items.AddRange(New Object() {"(03) Holding", "(04) Input"})
        Me.InputHoldSelect.Location = New System.Drawing.Point(6, 202)
        Me.InputHoldSelect.Name = "InputHoldSelect"
        Me.InputHoldSelect.Size = New System.Drawing.Size(100, 23)
        Me.InputHoldSelect.TabIndex = 417
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(6, 234)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 15)
        Me.Label11.TabIndex = 418
        Me.Label11.Text = "Command Sent:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SingleSignedList
        '
        Me.SingleSignedList.FormattingEnabled = True
        Me.SingleSignedList.Location = New System.Drawing.Point(107, 286)
        Me.SingleSignedList.Name = "SingleSignedList"
        Me.SingleSignedList.Size = New System.Drawing.Size(58, 316)
        Me.SingleSignedList.TabIndex = 419
        '
        'ReadRegisterQuantity
        '
        Me.ReadRegisterQuantity.BackColor = System.Drawing.Color.White
        Me.ReadRegisterQuantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadRegisterQuantity.FormattingEnabled = True
        Me.ReadRegisterQuantity.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "ALL"})
        Me.ReadRegisterQuantity.Location = New System.Drawing.Point(114, 202)
        Me.ReadRegisterQuantity.Name = "ReadRegisterQuantity"
        Me.ReadRegisterQuantity.Size = New System.Drawing.Size(70, 23)
        Me.ReadRegisterQuantity.TabIndex = 420
        Me.ReadRegisterQuantity.Text = "1"
        '
        'RegNumList
        '
        Me.RegNumList.FormattingEnabled = True
        Me.RegNumList.Location = New System.Drawing.Point(6, 286)
        Me.RegNumList.Name = "RegNumList"
        Me.RegNumList.Size = New System.Drawing.Size(35, 316)
        Me.RegNumList.TabIndex = 421
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 253)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 30)
        Me.Label13.TabIndex = 422
        Me.Label13.Text = "Reg" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Num"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmModbusGeneric
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(274, 609)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.RegNumList)
        Me.Controls.Add(Me.ReadRegisterQuantity)
        Me.Controls.Add(Me.SingleSignedList)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.InputHoldSelect)
        Me.Controls.Add(Me.CommandBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.RegisterOffset)
        Me.Controls.Add(Me.SingleUnsignedList)
        Me.Controls.Add(Me.CommsType)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.WriteButton)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.WriteValue)
        Me.Controls.Add(Me.WriteRegister)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BaseReadRegister)
        Me.Controls.Add(Me.ReadButton)
        Me.Controls.Add(Me.DoubleDataList)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Parity)
        Me.Controls.Add(Me.Baudrate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Address)
        Me.Controls.Add(Me.Label12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmModbusGeneric"
        Me.Text = "MODBUS Communications"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Address As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Baudrate As System.Windows.Forms.ComboBox
    Friend WithEvents Parity As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DoubleDataList As System.Windows.Forms.ListBox
    Friend WithEvents ReadButton As System.Windows.Forms.Button
    Friend WithEvents BaseReadRegister As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents WriteValue As System.Windows.Forms.TextBox
    Friend WithEvents WriteRegister As System.Windows.Forms.TextBox
    Friend WithEvents WriteButton As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CommsType As System.Windows.Forms.ComboBox
    Friend WithEvents SingleUnsignedList As System.Windows.Forms.ListBox
    Friend WithEvents RegisterOffset As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents UpdateValuesTimer As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CommandBox As System.Windows.Forms.TextBox
    Friend WithEvents InputHoldSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents SingleSignedList As System.Windows.Forms.ListBox
    Friend WithEvents ReadRegisterQuantity As System.Windows.Forms.ComboBox
    Friend WithEvents RegNumList As System.Windows.Forms.ListBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
