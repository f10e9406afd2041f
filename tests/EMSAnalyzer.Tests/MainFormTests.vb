Imports System.Windows.Forms
Imports Xunit
Imports EMS_Analyzer

' The main window's menus, on the program's own start (My.Application runs frmMain) with a copy of
' the shipped Settings.mdb, so the window starts disconnected.
Public Class MainFormTests

    ' Window > Calibration, Vehicle Information and Monitor, one a tick of the program's message loop:
    ' each selects its tab, Upload is on only on Calibration and Vehicle Information, Tools > Graph only
    ' on Monitor. The cut key (Ctrl+X) in a text box leaves the window open. File > Exit then closes
    ' the main form and ends the run (a tick that still finds it open counts, and closes it).
    <Fact>
    Public Sub WindowMenu_SelectsTheTab_UploadAndGraphFollowIt_CutKeyStays_FileExitCloses()
        PlaceShippedFiles()
        Dim f As frmMain = EMS_Analyzer.My.MyProject.Forms.frmMain
        Dim cut As Action = Sub()
                                Dim msg As Message = Message.Create(f.tbState.Handle, &H100, New IntPtr(Keys.X), IntPtr.Zero)
                                GetType(Control).GetMethod("ProcessCmdKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.tbState, New Object() {msg, Keys.Control Or Keys.X})
                            End Sub
        Dim clicks As Action() = {AddressOf f.msMain_Window_Calibration.PerformClick, AddressOf f.msMain_Window_VehicleInformation.PerformClick, AddressOf f.msMain_Window_Monitor.PerformClick, cut, AddressOf f.msMain_File_Exit.PerformClick}
        Dim seen As New List(Of String)
        Dim iStep As Integer = 0, bLeftOpen As Boolean = False
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               If Not f.Visible Then Exit Sub
                               If iStep = clicks.Length Then bLeftOpen = True : f.Close() : Exit Sub
                               If iStep > 0 Then seen.Add(String.Join(" ", f.tcMain.SelectedTab.Name, f.msMain_Actions_Upload.Enabled, f.tsMain_Upload.Enabled, f.msMain_Tools_Graph.Enabled, f.tsMain_ZoomGraph.Enabled))
                               iStep += 1
                               clicks(iStep - 1)()
                           End Sub
        t.Start()
        Try
            Call New EMS_Analyzer.My.MyApplication().Run(New String() {})
        Finally
            t.Dispose()
        End Try

        Assert.Equal({"tpCalibration True True False False", "tpVehicleInformation True True False False", "tpMonitor False False True True", "tpMonitor False False True True"}, seen)
        Assert.False(bLeftOpen)
    End Sub

End Class
