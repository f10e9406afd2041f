Public Class dlgAbout

   Private Sub dlgAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Title, version and description are the assembly's own, set in the project file.
      Me.Text = "About " & My.Application.Info.Title
      lblTitle.Text = My.Application.Info.Title
      lblVersion.Text = "Version " & My.Application.Info.Version.ToString
      lblDescription.Text = My.Application.Info.Description
   End Sub

   Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
      Me.Close()
   End Sub
End Class
