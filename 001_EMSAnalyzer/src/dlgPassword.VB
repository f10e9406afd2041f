Public Class dlgPassword
    
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If (tbPassword.Text = "engineer") Then
            gbPassword = True
            Me.Close()
        Else
            MsgBox("Wrong Password!")
            frmMain.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbPassword, ""})
            frmMain.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbPassword})
            Exit Sub
        End If
    End Sub

    Private Sub dlgPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gbPassword = False
        frmMain.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbPassword, ""})
        frmMain.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbPassword})
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
