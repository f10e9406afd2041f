Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

Public Class StartTests

    ' The program's own start: My.Application creates the main form, whose Load brings up every tab
    ' and leaves the form disconnected.
    <Fact>
    Public Sub Start_CreatesMainForm_LoadEndsDisconnected()
        Dim app As New EMS_Analyzer.My.MyApplication()
        GetType(EMS_Analyzer.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim f As EMS_Analyzer.frmMain = CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app), EMS_Analyzer.frmMain)
        Try
            f.Show()
            Application.DoEvents()
            Assert.Equal("No Communication!", f.tsslCommunication.Text)
            Assert.False(EMS_Analyzer.gbConnected)
        Finally
            f.Dispose()
        End Try
    End Sub

End Class
