Imports System.Diagnostics
Imports System.IO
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

    ' Help > About opens dlgAbout with the assembly's title and version; its OK closes it (a tick
    ' that still finds it open counts, and closes it).
    <Fact>
    Public Sub HelpAbout_ShowsTheAssemblysTitleAndVersion_OKCloses()
        Dim asm As Assembly = GetType(frmMain).Assembly
        Dim sShown As String = Nothing, iLeftOpen As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim d As dlgAbout = Application.OpenForms.OfType(Of dlgAbout)().FirstOrDefault()
                               If d Is Nothing Then Exit Sub
                               If sShown IsNot Nothing Then iLeftOpen += 1 : d.Close() : Exit Sub
                               sShown = String.Join("|", d.Text, d.lblTitle.Text, d.lblVersion.Text)
                               d.btnOK.PerformClick()
                           End Sub
        t.Start()
        Using f As New frmMain
            f.msMain_Help_About.PerformClick()
        End Using
        t.Dispose()

        Dim sTitle As String = asm.GetCustomAttribute(Of AssemblyTitleAttribute)().Title
        Assert.Equal(String.Join("|", "About " & sTitle, sTitle, "Version " & asm.GetName().Version.ToString()), sShown)
        Assert.Equal(0, iLeftOpen)
    End Sub

    ' The uninstall start as the README runs it: the built program under Mono hands its /u= product
    ' code to <System folder>\msiexec.exe, which is /msiexec.exe here (linked to the stand-in, unless a
    ' file is there already), and ends at once with code 0; a window shown would keep it running.
    <Fact>
    Public Sub UninstallStart_HandsTheProductCodeToMsiexec_EndsWithoutAWindow()
        Dim sCode As String = "{" & Guid.NewGuid().ToString().ToUpper() & "}"
        Dim bLinked As Boolean = Not File.Exists("/msiexec.exe")
        If bLinked Then Process.Start("ln", "-s """ & Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/msiexec.exe")) & """ /msiexec.exe").WaitForExit()
        Try
            Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EMSAnalyzer.exe") & """ /u=" & sCode) With {.UseShellExecute = False, .RedirectStandardOutput = True}
            psi.EnvironmentVariables("MONO_IOMAP") = "all"
            Using p As Process = Process.Start(psi)
                Dim bEnded As Boolean = p.WaitForExit(30000)
                If Not bEnded Then p.Kill()
                Assert.True(bEnded)
                Assert.Equal(0, p.ExitCode)
                Assert.Equal("msiexec.exe /x " & sCode, p.StandardOutput.ReadToEnd().Trim())
            End Using
        Finally
            If bLinked Then File.Delete("/msiexec.exe")
        End Try
    End Sub

End Class
