<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBatteryWarranty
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
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbEMSSWVer = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbCarNum = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbCarType = New System.Windows.Forms.ComboBox
        Me.cbBatteryType = New System.Windows.Forms.ComboBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.tbSummaryMaster = New System.Windows.Forms.TextBox
        Me.btnSummaryMasterBrowse = New System.Windows.Forms.Button
        Me.btnErrorMasterBrowse = New System.Windows.Forms.Button
        Me.tbErrorMaster = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ofdBatteryWarranty = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "EMS Software Ver:"
        '
        'cbEMSSWVer
        '
        Me.cbEMSSWVer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEMSSWVer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEMSSWVer.Items.AddRange(New Object() {"Charge", "Drive", "Idle (Charge)", "Idle (Drive)", "Equalize", "Summary and Error"})
        Me.cbEMSSWVer.Location = New System.Drawing.Point(114, 78)
        Me.cbEMSSWVer.Name = "cbEMSSWVer"
        Me.cbEMSSWVer.Size = New System.Drawing.Size(349, 21)
        Me.cbEMSSWVer.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Car Num:"
        '
        'tbCarNum
        '
        Me.tbCarNum.Location = New System.Drawing.Point(114, 12)
        Me.tbCarNum.Name = "tbCarNum"
        Me.tbCarNum.Size = New System.Drawing.Size(349, 21)
        Me.tbCarNum.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "Car Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Battery Type:"
        '
        'cbCarType
        '
        Me.cbCarType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCarType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCarType.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4"})
        Me.cbCarType.Location = New System.Drawing.Point(114, 34)
        Me.cbCarType.Name = "cbCarType"
        Me.cbCarType.Size = New System.Drawing.Size(349, 21)
        Me.cbCarType.Sorted = True
        Me.cbCarType.TabIndex = 1
        '
        'cbBatteryType
        '
        Me.cbBatteryType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBatteryType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBatteryType.Items.AddRange(New Object() {"110", "300", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "460800", "921600"})
        Me.cbBatteryType.Location = New System.Drawing.Point(114, 56)
        Me.cbBatteryType.Name = "cbBatteryType"
        Me.cbBatteryType.Size = New System.Drawing.Size(349, 21)
        Me.cbBatteryType.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(400, 165)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(330, 165)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tbSummaryMaster
        '
        Me.tbSummaryMaster.BackColor = System.Drawing.Color.White
        Me.tbSummaryMaster.Location = New System.Drawing.Point(114, 100)
        Me.tbSummaryMaster.Name = "tbSummaryMaster"
        Me.tbSummaryMaster.ReadOnly = True
        Me.tbSummaryMaster.Size = New System.Drawing.Size(330, 21)
        Me.tbSummaryMaster.TabIndex = 107
        Me.tbSummaryMaster.TabStop = False
        '
        'btnSummaryMasterBrowse
        '
        Me.btnSummaryMasterBrowse.Location = New System.Drawing.Point(444, 99)
        Me.btnSummaryMasterBrowse.Name = "btnSummaryMasterBrowse"
        Me.btnSummaryMasterBrowse.Size = New System.Drawing.Size(20, 22)
        Me.btnSummaryMasterBrowse.TabIndex = 4
        Me.btnSummaryMasterBrowse.UseVisualStyleBackColor = True
        '
        'btnErrorMasterBrowse
        '
        Me.btnErrorMasterBrowse.Location = New System.Drawing.Point(444, 121)
        Me.btnErrorMasterBrowse.Name = "btnErrorMasterBrowse"
        Me.btnErrorMasterBrowse.Size = New System.Drawing.Size(20, 22)
        Me.btnErrorMasterBrowse.TabIndex = 5
        Me.btnErrorMasterBrowse.UseVisualStyleBackColor = True
        '
        'tbErrorMaster
        '
        Me.tbErrorMaster.BackColor = System.Drawing.Color.White
        Me.tbErrorMaster.Location = New System.Drawing.Point(114, 122)
        Me.tbErrorMaster.Name = "tbErrorMaster"
        Me.tbErrorMaster.ReadOnly = True
        Me.tbErrorMaster.Size = New System.Drawing.Size(330, 21)
        Me.tbErrorMaster.TabIndex = 109
        Me.tbErrorMaster.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "Summary Master:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "Error Master:"
        '
        'ofdBatteryWarranty
        '
        Me.ofdBatteryWarranty.FileName = "OpenFileDialog1"
        '
        'dlgBatteryWarranty
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(477, 201)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnErrorMasterBrowse)
        Me.Controls.Add(Me.tbErrorMaster)
        Me.Controls.Add(Me.btnSummaryMasterBrowse)
        Me.Controls.Add(Me.tbSummaryMaster)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbEMSSWVer)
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
        Me.Name = "dlgBatteryWarranty"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Battery Warranty"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbEMSSWVer As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbCarNum As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbCarType As System.Windows.Forms.ComboBox
    Friend WithEvents cbBatteryType As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tbSummaryMaster As System.Windows.Forms.TextBox
    Friend WithEvents btnSummaryMasterBrowse As System.Windows.Forms.Button
    Friend WithEvents btnErrorMasterBrowse As System.Windows.Forms.Button
    Friend WithEvents tbErrorMaster As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ofdBatteryWarranty As System.Windows.Forms.OpenFileDialog
End Class
