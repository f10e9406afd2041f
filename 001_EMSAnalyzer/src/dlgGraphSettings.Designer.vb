<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGraphSettings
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
        Me.tcGraphSettings = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.gbBVYaxis = New System.Windows.Forms.GroupBox
        Me.lbBVYaxisReqd = New System.Windows.Forms.ListBox
        Me.btnBVYaxisRemove = New System.Windows.Forms.Button
        Me.btnBVYaxisAdd = New System.Windows.Forms.Button
        Me.lbBVYaxisAll = New System.Windows.Forms.ListBox
        Me.gbBVScale = New System.Windows.Forms.GroupBox
        Me.dtpBVXmax = New System.Windows.Forms.DateTimePicker
        Me.dtpBVXmin = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbBVYmin = New System.Windows.Forms.TextBox
        Me.tbBVYmax = New System.Windows.Forms.TextBox
        Me.gbBVMode = New System.Windows.Forms.GroupBox
        Me.rbBVAuto = New System.Windows.Forms.RadioButton
        Me.rbBVManual = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbOthersYaxisReqd = New System.Windows.Forms.ListBox
        Me.btnOthersYaxisRemove = New System.Windows.Forms.Button
        Me.btnOthersYaxisAdd = New System.Windows.Forms.Button
        Me.lbOthersYaxisAll = New System.Windows.Forms.ListBox
        Me.gbOthersScale = New System.Windows.Forms.GroupBox
        Me.dtpOthersXmax = New System.Windows.Forms.DateTimePicker
        Me.dtpOthersXmin = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbOthersYmin = New System.Windows.Forms.TextBox
        Me.tbOthersYmax = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbOthersAuto = New System.Windows.Forms.RadioButton
        Me.rbOthersManual = New System.Windows.Forms.RadioButton
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.tcGraphSettings.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbBVYaxis.SuspendLayout()
        Me.gbBVScale.SuspendLayout()
        Me.gbBVMode.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbOthersScale.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcGraphSettings
        '
        Me.tcGraphSettings.Controls.Add(Me.TabPage1)
        Me.tcGraphSettings.Controls.Add(Me.TabPage3)
        Me.tcGraphSettings.ItemSize = New System.Drawing.Size(147, 18)
        Me.tcGraphSettings.Location = New System.Drawing.Point(12, 12)
        Me.tcGraphSettings.Name = "tcGraphSettings"
        Me.tcGraphSettings.SelectedIndex = 0
        Me.tcGraphSettings.Size = New System.Drawing.Size(302, 304)
        Me.tcGraphSettings.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcGraphSettings.TabIndex = 39
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.gbBVYaxis)
        Me.TabPage1.Controls.Add(Me.gbBVScale)
        Me.TabPage1.Controls.Add(Me.gbBVMode)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(294, 278)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Battery Voltages"
        '
        'gbBVYaxis
        '
        Me.gbBVYaxis.Controls.Add(Me.lbBVYaxisReqd)
        Me.gbBVYaxis.Controls.Add(Me.btnBVYaxisRemove)
        Me.gbBVYaxis.Controls.Add(Me.btnBVYaxisAdd)
        Me.gbBVYaxis.Controls.Add(Me.lbBVYaxisAll)
        Me.gbBVYaxis.Location = New System.Drawing.Point(6, 135)
        Me.gbBVYaxis.Name = "gbBVYaxis"
        Me.gbBVYaxis.Size = New System.Drawing.Size(282, 136)
        Me.gbBVYaxis.TabIndex = 18
        Me.gbBVYaxis.TabStop = False
        Me.gbBVYaxis.Text = "Yaxis"
        '
        'lbBVYaxisReqd
        '
        Me.lbBVYaxisReqd.FormattingEnabled = True
        Me.lbBVYaxisReqd.Location = New System.Drawing.Point(163, 19)
        Me.lbBVYaxisReqd.Name = "lbBVYaxisReqd"
        Me.lbBVYaxisReqd.Size = New System.Drawing.Size(110, 108)
        Me.lbBVYaxisReqd.TabIndex = 24
        '
        'btnBVYaxisRemove
        '
        Me.btnBVYaxisRemove.Location = New System.Drawing.Point(125, 74)
        Me.btnBVYaxisRemove.Name = "btnBVYaxisRemove"
        Me.btnBVYaxisRemove.Size = New System.Drawing.Size(32, 23)
        Me.btnBVYaxisRemove.TabIndex = 23
        Me.btnBVYaxisRemove.Text = "<<"
        Me.btnBVYaxisRemove.UseVisualStyleBackColor = True
        '
        'btnBVYaxisAdd
        '
        Me.btnBVYaxisAdd.Location = New System.Drawing.Point(125, 45)
        Me.btnBVYaxisAdd.Name = "btnBVYaxisAdd"
        Me.btnBVYaxisAdd.Size = New System.Drawing.Size(32, 23)
        Me.btnBVYaxisAdd.TabIndex = 19
        Me.btnBVYaxisAdd.Text = ">>"
        Me.btnBVYaxisAdd.UseVisualStyleBackColor = True
        '
        'lbBVYaxisAll
        '
        Me.lbBVYaxisAll.FormattingEnabled = True
        Me.lbBVYaxisAll.Location = New System.Drawing.Point(9, 19)
        Me.lbBVYaxisAll.Name = "lbBVYaxisAll"
        Me.lbBVYaxisAll.Size = New System.Drawing.Size(110, 108)
        Me.lbBVYaxisAll.TabIndex = 18
        '
        'gbBVScale
        '
        Me.gbBVScale.Controls.Add(Me.dtpBVXmax)
        Me.gbBVScale.Controls.Add(Me.dtpBVXmin)
        Me.gbBVScale.Controls.Add(Me.Label5)
        Me.gbBVScale.Controls.Add(Me.Label6)
        Me.gbBVScale.Controls.Add(Me.Label7)
        Me.gbBVScale.Controls.Add(Me.Label8)
        Me.gbBVScale.Controls.Add(Me.tbBVYmin)
        Me.gbBVScale.Controls.Add(Me.tbBVYmax)
        Me.gbBVScale.Location = New System.Drawing.Point(6, 59)
        Me.gbBVScale.Name = "gbBVScale"
        Me.gbBVScale.Size = New System.Drawing.Size(282, 70)
        Me.gbBVScale.TabIndex = 16
        Me.gbBVScale.TabStop = False
        Me.gbBVScale.Text = "Scale"
        '
        'dtpBVXmax
        '
        Me.dtpBVXmax.CustomFormat = "HH:mm:ss"
        Me.dtpBVXmax.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBVXmax.Location = New System.Drawing.Point(48, 41)
        Me.dtpBVXmax.Name = "dtpBVXmax"
        Me.dtpBVXmax.ShowUpDown = True
        Me.dtpBVXmax.Size = New System.Drawing.Size(71, 21)
        Me.dtpBVXmax.TabIndex = 35
        '
        'dtpBVXmin
        '
        Me.dtpBVXmin.CustomFormat = "HH:mm:ss"
        Me.dtpBVXmin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBVXmin.Location = New System.Drawing.Point(48, 15)
        Me.dtpBVXmin.Name = "dtpBVXmin"
        Me.dtpBVXmin.ShowUpDown = True
        Me.dtpBVXmin.Size = New System.Drawing.Size(71, 21)
        Me.dtpBVXmin.TabIndex = 34
        Me.dtpBVXmin.Value = New Date(2008, 12, 5, 23, 11, 0, 0)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Xmin:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Xmax:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(160, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Ymax:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(160, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Ymin:"
        '
        'tbBVYmin
        '
        Me.tbBVYmin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBVYmin.Location = New System.Drawing.Point(202, 16)
        Me.tbBVYmin.Name = "tbBVYmin"
        Me.tbBVYmin.Size = New System.Drawing.Size(71, 21)
        Me.tbBVYmin.TabIndex = 4
        '
        'tbBVYmax
        '
        Me.tbBVYmax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBVYmax.Location = New System.Drawing.Point(202, 42)
        Me.tbBVYmax.Name = "tbBVYmax"
        Me.tbBVYmax.Size = New System.Drawing.Size(71, 21)
        Me.tbBVYmax.TabIndex = 5
        '
        'gbBVMode
        '
        Me.gbBVMode.BackColor = System.Drawing.SystemColors.Control
        Me.gbBVMode.Controls.Add(Me.rbBVAuto)
        Me.gbBVMode.Controls.Add(Me.rbBVManual)
        Me.gbBVMode.Location = New System.Drawing.Point(6, 6)
        Me.gbBVMode.Name = "gbBVMode"
        Me.gbBVMode.Size = New System.Drawing.Size(282, 47)
        Me.gbBVMode.TabIndex = 15
        Me.gbBVMode.TabStop = False
        Me.gbBVMode.Text = "Mode"
        '
        'rbBVAuto
        '
        Me.rbBVAuto.AutoSize = True
        Me.rbBVAuto.Location = New System.Drawing.Point(48, 19)
        Me.rbBVAuto.Name = "rbBVAuto"
        Me.rbBVAuto.Size = New System.Drawing.Size(48, 17)
        Me.rbBVAuto.TabIndex = 13
        Me.rbBVAuto.TabStop = True
        Me.rbBVAuto.Text = "Auto"
        Me.rbBVAuto.UseVisualStyleBackColor = True
        '
        'rbBVManual
        '
        Me.rbBVManual.AutoSize = True
        Me.rbBVManual.Location = New System.Drawing.Point(169, 19)
        Me.rbBVManual.Name = "rbBVManual"
        Me.rbBVManual.Size = New System.Drawing.Size(59, 17)
        Me.rbBVManual.TabIndex = 14
        Me.rbBVManual.TabStop = True
        Me.rbBVManual.Text = "Manual"
        Me.rbBVManual.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.gbOthersScale)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(294, 278)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Others"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbOthersYaxisReqd)
        Me.GroupBox1.Controls.Add(Me.btnOthersYaxisRemove)
        Me.GroupBox1.Controls.Add(Me.btnOthersYaxisAdd)
        Me.GroupBox1.Controls.Add(Me.lbOthersYaxisAll)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 135)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(282, 136)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Yaxis"
        '
        'lbOthersYaxisReqd
        '
        Me.lbOthersYaxisReqd.FormattingEnabled = True
        Me.lbOthersYaxisReqd.Location = New System.Drawing.Point(163, 19)
        Me.lbOthersYaxisReqd.Name = "lbOthersYaxisReqd"
        Me.lbOthersYaxisReqd.Size = New System.Drawing.Size(110, 108)
        Me.lbOthersYaxisReqd.TabIndex = 24
        '
        'btnOthersYaxisRemove
        '
        Me.btnOthersYaxisRemove.Location = New System.Drawing.Point(125, 74)
        Me.btnOthersYaxisRemove.Name = "btnOthersYaxisRemove"
        Me.btnOthersYaxisRemove.Size = New System.Drawing.Size(32, 23)
        Me.btnOthersYaxisRemove.TabIndex = 23
        Me.btnOthersYaxisRemove.Text = "<<"
        Me.btnOthersYaxisRemove.UseVisualStyleBackColor = True
        '
        'btnOthersYaxisAdd
        '
        Me.btnOthersYaxisAdd.Location = New System.Drawing.Point(125, 45)
        Me.btnOthersYaxisAdd.Name = "btnOthersYaxisAdd"
        Me.btnOthersYaxisAdd.Size = New System.Drawing.Size(32, 23)
        Me.btnOthersYaxisAdd.TabIndex = 19
        Me.btnOthersYaxisAdd.Text = ">>"
        Me.btnOthersYaxisAdd.UseVisualStyleBackColor = True
        '
        'lbOthersYaxisAll
        '
        Me.lbOthersYaxisAll.FormattingEnabled = True
        Me.lbOthersYaxisAll.Location = New System.Drawing.Point(9, 19)
        Me.lbOthersYaxisAll.Name = "lbOthersYaxisAll"
        Me.lbOthersYaxisAll.Size = New System.Drawing.Size(110, 108)
        Me.lbOthersYaxisAll.TabIndex = 18
        '
        'gbOthersScale
        '
        Me.gbOthersScale.Controls.Add(Me.dtpOthersXmax)
        Me.gbOthersScale.Controls.Add(Me.dtpOthersXmin)
        Me.gbOthersScale.Controls.Add(Me.Label1)
        Me.gbOthersScale.Controls.Add(Me.Label2)
        Me.gbOthersScale.Controls.Add(Me.Label3)
        Me.gbOthersScale.Controls.Add(Me.Label4)
        Me.gbOthersScale.Controls.Add(Me.tbOthersYmin)
        Me.gbOthersScale.Controls.Add(Me.tbOthersYmax)
        Me.gbOthersScale.Location = New System.Drawing.Point(6, 59)
        Me.gbOthersScale.Name = "gbOthersScale"
        Me.gbOthersScale.Size = New System.Drawing.Size(282, 70)
        Me.gbOthersScale.TabIndex = 20
        Me.gbOthersScale.TabStop = False
        Me.gbOthersScale.Text = "Scale"
        '
        'dtpOthersXmax
        '
        Me.dtpOthersXmax.CustomFormat = "HH:mm:ss"
        Me.dtpOthersXmax.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOthersXmax.Location = New System.Drawing.Point(48, 41)
        Me.dtpOthersXmax.Name = "dtpOthersXmax"
        Me.dtpOthersXmax.ShowUpDown = True
        Me.dtpOthersXmax.Size = New System.Drawing.Size(71, 21)
        Me.dtpOthersXmax.TabIndex = 35
        '
        'dtpOthersXmin
        '
        Me.dtpOthersXmin.CustomFormat = "HH:mm:ss"
        Me.dtpOthersXmin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOthersXmin.Location = New System.Drawing.Point(48, 15)
        Me.dtpOthersXmin.Name = "dtpOthersXmin"
        Me.dtpOthersXmin.ShowUpDown = True
        Me.dtpOthersXmin.Size = New System.Drawing.Size(71, 21)
        Me.dtpOthersXmin.TabIndex = 34
        Me.dtpOthersXmin.Value = New Date(2008, 12, 5, 23, 11, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Xmin:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Xmax:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(160, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Ymax:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(160, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Ymin:"
        '
        'tbOthersYmin
        '
        Me.tbOthersYmin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOthersYmin.Location = New System.Drawing.Point(202, 16)
        Me.tbOthersYmin.Name = "tbOthersYmin"
        Me.tbOthersYmin.Size = New System.Drawing.Size(71, 21)
        Me.tbOthersYmin.TabIndex = 4
        '
        'tbOthersYmax
        '
        Me.tbOthersYmax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOthersYmax.Location = New System.Drawing.Point(202, 42)
        Me.tbOthersYmax.Name = "tbOthersYmax"
        Me.tbOthersYmax.Size = New System.Drawing.Size(71, 21)
        Me.tbOthersYmax.TabIndex = 5
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.rbOthersAuto)
        Me.GroupBox3.Controls.Add(Me.rbOthersManual)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(282, 47)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Mode"
        '
        'rbOthersAuto
        '
        Me.rbOthersAuto.AutoSize = True
        Me.rbOthersAuto.Location = New System.Drawing.Point(48, 19)
        Me.rbOthersAuto.Name = "rbOthersAuto"
        Me.rbOthersAuto.Size = New System.Drawing.Size(48, 17)
        Me.rbOthersAuto.TabIndex = 13
        Me.rbOthersAuto.TabStop = True
        Me.rbOthersAuto.Text = "Auto"
        Me.rbOthersAuto.UseVisualStyleBackColor = True
        '
        'rbOthersManual
        '
        Me.rbOthersManual.AutoSize = True
        Me.rbOthersManual.Location = New System.Drawing.Point(169, 19)
        Me.rbOthersManual.Name = "rbOthersManual"
        Me.rbOthersManual.Size = New System.Drawing.Size(59, 17)
        Me.rbOthersManual.TabIndex = 14
        Me.rbOthersManual.TabStop = True
        Me.rbOthersManual.Text = "Manual"
        Me.rbOthersManual.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(249, 333)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 23)
        Me.btnCancel.TabIndex = 38
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Location = New System.Drawing.Point(180, 333)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 23)
        Me.btnOK.TabIndex = 37
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'dlgGraphSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(324, 368)
        Me.Controls.Add(Me.tcGraphSettings)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGraphSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Graph-Settings"
        Me.tcGraphSettings.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gbBVYaxis.ResumeLayout(False)
        Me.gbBVScale.ResumeLayout(False)
        Me.gbBVScale.PerformLayout()
        Me.gbBVMode.ResumeLayout(False)
        Me.gbBVMode.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbOthersScale.ResumeLayout(False)
        Me.gbOthersScale.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcGraphSettings As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents gbBVYaxis As System.Windows.Forms.GroupBox
    Friend WithEvents btnBVYaxisRemove As System.Windows.Forms.Button
    Friend WithEvents btnBVYaxisAdd As System.Windows.Forms.Button
    Friend WithEvents lbBVYaxisAll As System.Windows.Forms.ListBox
    Friend WithEvents gbBVScale As System.Windows.Forms.GroupBox
    Friend WithEvents dtpBVXmax As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpBVXmin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbBVYmin As System.Windows.Forms.TextBox
    Friend WithEvents tbBVYmax As System.Windows.Forms.TextBox
    Friend WithEvents gbBVMode As System.Windows.Forms.GroupBox
    Friend WithEvents rbBVAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rbBVManual As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lbBVYaxisReqd As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbOthersYaxisReqd As System.Windows.Forms.ListBox
    Friend WithEvents btnOthersYaxisRemove As System.Windows.Forms.Button
    Friend WithEvents btnOthersYaxisAdd As System.Windows.Forms.Button
    Friend WithEvents lbOthersYaxisAll As System.Windows.Forms.ListBox
    Friend WithEvents gbOthersScale As System.Windows.Forms.GroupBox
    Friend WithEvents dtpOthersXmax As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOthersXmin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbOthersYmin As System.Windows.Forms.TextBox
    Friend WithEvents tbOthersYmax As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbOthersAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rbOthersManual As System.Windows.Forms.RadioButton
End Class
