Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports EMS_Analyzer

Public Class OptionsTests

    ' Clicks btn and closes every message box it raises from a timer; returns how many there were.
    Private Shared Function ClickClosingMessages(ByVal btn As Button) As Integer
        Dim n As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then f.Close() : n += 1
                               Next
                           End Sub
        t.Start()
        btn.PerformClick()
        t.Dispose()
        Application.DoEvents()
        Return n
    End Function

    ' Options on a copy of the shipped Settings.mdb: Load shows the globals, a bad limit is refused,
    ' OK sets the globals and saves them where the next start's Database_Load reads them.
    <Fact>
    Public Sub Options_ShowsGlobals_RefusesBadLimit_OKSavesToSettings()
        PlaceShippedFiles()
        Dim sFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "emsopt")
        Dim dlg As New dlgOptions
        Try
            gseoclimit = "80" : gseodlimit = "20" : gsUnitforDistance = "KM" : gsHDDforDownload = "/tmp/" : giBaudRate = 9600
            dlg.Show()
            Assert.Equal({"80", "20", "KM", "/tmp/", "9600"}, {dlg.tbeoclimit.Text, dlg.tbeodlimit.Text, dlg.cbUnitforDistance.Text, dlg.tbHDDforDownload.Text, dlg.cbBaudRate.Text})

            For Each sBad As String In {"", "abc"}
                dlg.tbeodlimit.Text = sBad
                Assert.Equal(1, ClickClosingMessages(dlg.btnOK))
                Assert.True(dlg.Visible)
                Assert.Equal("20", gseodlimit)
            Next

            dlg.tbeoclimit.Text = "75" : dlg.tbeodlimit.Text = "25" : dlg.cbUnitforDistance.Text = "MILE"
            dlg.tbHDDforDownload.Text = sFolder : dlg.cbBaudRate.Text = "19200"
            Assert.Equal(0, ClickClosingMessages(dlg.btnOK))
            Assert.Equal(sFolder & IO.Path.DirectorySeparatorChar, gsHDDforDownload)

            gseoclimit = "" : gseodlimit = "" : gsUnitforDistance = "" : gsHDDforDownload = "" : giBaudRate = 0
            Using f As New frmMain
                GetType(frmMain).GetMethod("Database_Load", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
            End Using
            Assert.Equal({"75", "25", "MILE", sFolder & IO.Path.DirectorySeparatorChar, "19200"}, {gseoclimit, gseodlimit, gsUnitforDistance, gsHDDforDownload, CStr(giBaudRate)})
        Finally
            dlg.Dispose()
        End Try
    End Sub

End Class
