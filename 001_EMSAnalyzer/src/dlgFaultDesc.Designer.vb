<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFaultDesc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgFaultDesc))
        Me.tbCauses = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbActions = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblFault = New System.Windows.Forms.Label
        Me.AxNTGraph1 = New AxNTGRAPHLib.AxNTGraph
        Me.btnCancel = New System.Windows.Forms.Button
        CType(Me.AxNTGraph1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbCauses
        '
        Me.tbCauses.BackColor = System.Drawing.Color.White
        Me.tbCauses.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCauses.Location = New System.Drawing.Point(12, 52)
        Me.tbCauses.Multiline = True
        Me.tbCauses.Name = "tbCauses"
        Me.tbCauses.ReadOnly = True
        Me.tbCauses.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbCauses.Size = New System.Drawing.Size(250, 250)
        Me.tbCauses.TabIndex = 1
        Me.tbCauses.Text = resources.GetString("tbCauses.Text")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cause(s):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbActions
        '
        Me.tbActions.BackColor = System.Drawing.Color.White
        Me.tbActions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbActions.Location = New System.Drawing.Point(263, 52)
        Me.tbActions.Multiline = True
        Me.tbActions.Name = "tbActions"
        Me.tbActions.ReadOnly = True
        Me.tbActions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbActions.Size = New System.Drawing.Size(250, 250)
        Me.tbActions.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(263, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Action(s):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Location = New System.Drawing.Point(379, 312)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblFault
        '
        Me.lblFault.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFault.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFault.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFault.Location = New System.Drawing.Point(12, 9)
        Me.lblFault.Name = "lblFault"
        Me.lblFault.Size = New System.Drawing.Size(501, 24)
        Me.lblFault.TabIndex = 6
        Me.lblFault.Text = "Acgion(s):"
        Me.lblFault.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AxNTGraph1
        '
        Me.AxNTGraph1.Location = New System.Drawing.Point(0, 0)
        Me.AxNTGraph1.Name = "AxNTGraph1"
        Me.AxNTGraph1.OcxState = CType(resources.GetObject("AxNTGraph1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxNTGraph1.Size = New System.Drawing.Size(250, 150)
        Me.AxNTGraph1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(449, 312)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'dlgFaultDesc
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(525, 344)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblFault)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbActions)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbCauses)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFaultDesc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fault Cause(s) and Action(s)"
        CType(Me.AxNTGraph1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbCauses As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbActions As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblFault As System.Windows.Forms.Label
    Private WithEvents AxNTGraph1 As AxNTGRAPHLib.AxNTGraph
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
