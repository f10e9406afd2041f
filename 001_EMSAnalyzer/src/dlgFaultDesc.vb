''' <summary>
''' Dialog that shows the selected fault's description, causes and actions, taken from the shared
''' values gsFaultSelected, gsFaultCauses and gsFaultActions, in three controls; OK and Cancel both
''' just close it.
''' </summary>
Public Class dlgFaultDesc

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub
    Private Sub dlgFaultDesc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The strings are read now, but BeginInvoke queues each call, so it runs after Load
        ' returns.
        Me.BeginInvoke(New ModgVarDec.DelegateForTextToControl(AddressOf ModgVarDec.DelegateFunctionForTextToControl), lblFault, gsFaultSelected)
        Me.BeginInvoke(New ModgVarDec.DelegateForTextToControl(AddressOf ModgVarDec.DelegateFunctionForTextToControl), tbCauses, gsFaultCauses)
        Me.BeginInvoke(New ModgVarDec.DelegateForTextToControl(AddressOf ModgVarDec.DelegateFunctionForTextToControl), tbActions, gsFaultActions)
    End Sub
End Class
