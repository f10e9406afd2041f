<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAnalysis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbCarType = New System.Windows.Forms.ComboBox
        Me.cbBatteryType = New System.Windows.Forms.ComboBox
        Me.tbCarNum = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbDataType = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbEMSSWVer = New System.Windows.Forms.ComboBox
        Me.tbUsername = New System.Windows.Forms.TextBox
        Me.cbUnitforDistance = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cbeodlimit = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbeoclimit = New System.Windows.Forms.ComboBox
        Me.lblOdometerReading = New System.Windows.Forms.Label
        Me.tbOdometerReading = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "Car Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 85
        Me.Label2.Text = "Battery Type:"
        '
        'cbCarType
        '
        Me.cbCarType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCarType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCarType.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4"})
        Me.cbCarType.Location = New System.Drawing.Point(167, 38)
        Me.cbCarType.Name = "cbCarType"
        Me.cbCarType.Size = New System.Drawing.Size(111, 21)
        Me.cbCarType.Sorted = True
        Me.cbCarType.TabIndex = 1
        '
        'cbBatteryType
        '
        Me.cbBatteryType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBatteryType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBatteryType.Items.AddRange(New Object() {"110", "300", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "460800", "921600"})
        Me.cbBatteryType.Location = New System.Drawing.Point(167, 60)
        Me.cbBatteryType.Name = "cbBatteryType"
        Me.cbBatteryType.Size = New System.Drawing.Size(111, 21)
        Me.cbBatteryType.TabIndex = 2
        '
        'tbCarNum
        '
        Me.tbCarNum.Location = New System.Drawing.Point(167, 16)
        Me.tbCarNum.Name = "tbCarNum"
        Me.tbCarNum.Size = New System.Drawing.Size(111, 21)
        Me.tbCarNum.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = "Car Num:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Data Type:"
        '
        'cbDataType
        '
        Me.cbDataType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDataType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDataType.Items.AddRange(New Object() {"Charge", "Drive", "Idle (Charge)", "Idle (Drive)", "Equalize", "Summary and Error"})
        Me.cbDataType.Location = New System.Drawing.Point(167, 104)
        Me.cbDataType.Name = "cbDataType"
        Me.cbDataType.Size = New System.Drawing.Size(111, 21)
        Me.cbDataType.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Date:"
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(167, 236)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(111, 21)
        Me.dtpDate.TabIndex = 10
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(150, 278)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(80, 278)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 96
        Me.Label5.Text = "EMS Software Ver:"
        '
        'cbEMSSWVer
        '
        Me.cbEMSSWVer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEMSSWVer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEMSSWVer.Items.AddRange(New Object() {"Charge", "Drive", "Idle (Charge)", "Idle (Drive)", "Equalize", "Summary and Error"})
        Me.cbEMSSWVer.Location = New System.Drawing.Point(167, 82)
        Me.cbEMSSWVer.Name = "cbEMSSWVer"
        Me.cbEMSSWVer.Size = New System.Drawing.Size(111, 21)
        Me.cbEMSSWVer.TabIndex = 3
        '
        'tbUsername
        '
        Me.tbUsername.Location = New System.Drawing.Point(167, 148)
        Me.tbUsername.Name = "tbUsername"
        Me.tbUsername.Size = New System.Drawing.Size(111, 21)
        Me.tbUsername.TabIndex = 6
        '
        'cbUnitforDistance
        '
        Me.cbUnitforDistance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbUnitforDistance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUnitforDistance.Items.AddRange(New Object() {"1", "2"})
        Me.cbUnitforDistance.Location = New System.Drawing.Point(167, 126)
        Me.cbUnitforDistance.Name = "cbUnitforDistance"
        Me.cbUnitforDistance.Size = New System.Drawing.Size(111, 21)
        Me.cbUnitforDistance.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 217)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(148, 13)
        Me.Label10.TabIndex = 107
        Me.Label10.Text = "SOC limit in eod for TheoCap:"
        '
        'cbeodlimit
        '
        Me.cbeodlimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbeodlimit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbeodlimit.Items.AddRange(New Object() {"None", "Even", "Odd", "Mark", "Space"})
        Me.cbeodlimit.Location = New System.Drawing.Point(167, 214)
        Me.cbeodlimit.Name = "cbeodlimit"
        Me.cbeodlimit.Size = New System.Drawing.Size(111, 21)
        Me.cbeodlimit.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 195)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(147, 13)
        Me.Label11.TabIndex = 106
        Me.Label11.Text = "SOC limit in eoc for TheoCap:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 129)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 13)
        Me.Label12.TabIndex = 105
        Me.Label12.Text = "Unit for Distance:"
        '
        'cbeoclimit
        '
        Me.cbeoclimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbeoclimit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbeoclimit.Items.AddRange(New Object() {"5", "6", "7", "8"})
        Me.cbeoclimit.Location = New System.Drawing.Point(167, 192)
        Me.cbeoclimit.Name = "cbeoclimit"
        Me.cbeoclimit.Size = New System.Drawing.Size(111, 21)
        Me.cbeoclimit.TabIndex = 8
        '
        'lblOdometerReading
        '
        Me.lblOdometerReading.AutoSize = True
        Me.lblOdometerReading.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOdometerReading.Location = New System.Drawing.Point(12, 173)
        Me.lblOdometerReading.Name = "lblOdometerReading"
        Me.lblOdometerReading.Size = New System.Drawing.Size(149, 13)
        Me.lblOdometerReading.TabIndex = 109
        Me.lblOdometerReading.Text = "Odometer Reading (in Miles): "
        '
        'tbOdometerReading
        '
        Me.tbOdometerReading.Location = New System.Drawing.Point(167, 170)
        Me.tbOdometerReading.Name = "tbOdometerReading"
        Me.tbOdometerReading.Size = New System.Drawing.Size(111, 21)
        Me.tbOdometerReading.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 13)
        Me.Label7.TabIndex = 110
        Me.Label7.Text = "Engineer/Technician Name:"
        '
        'dlgAnalysis
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(295, 314)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblOdometerReading)
        Me.Controls.Add(Me.tbOdometerReading)
        Me.Controls.Add(Me.cbUnitforDistance)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cbeodlimit)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cbeoclimit)
        Me.Controls.Add(Me.tbUsername)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbEMSSWVer)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbDataType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbCarNum)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbCarType)
        Me.Controls.Add(Me.cbBatteryType)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAnalysis"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Analysis"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbCarType As System.Windows.Forms.ComboBox
    Friend WithEvents cbBatteryType As System.Windows.Forms.ComboBox
    Friend WithEvents tbCarNum As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbDataType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbEMSSWVer As System.Windows.Forms.ComboBox
    Friend WithEvents tbUsername As System.Windows.Forms.TextBox
    Friend WithEvents cbUnitforDistance As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbeodlimit As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbeoclimit As System.Windows.Forms.ComboBox
    Friend WithEvents lblOdometerReading As System.Windows.Forms.Label
    Friend WithEvents tbOdometerReading As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
