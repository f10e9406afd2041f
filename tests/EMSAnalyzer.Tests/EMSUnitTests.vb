Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports EMS_Analyzer

' Test helper: the program's main form (its default instance, as dialogs reach it) with the EMS unit
' stand-in on its own pseudo-terminal, and a timer answering dialogs and message boxes.
Public Class EMSUnitFixture
    Implements IDisposable

    ''' <summary>
    ''' Made unique through the process id; the unit process creates this path, the constructor
    ''' deletes any leftover before starting it, and Dispose deletes it again.
    ''' </summary>
    Public ReadOnly Link As String = "/dev/ttyUSB-T" & Process.GetCurrentProcess().Id
    ''' <summary>
    ''' Started with redirected standard input, so tests steer the unit by writing command lines
    ''' such as "on", "mute" and "silent".
    ''' </summary>
    Public ReadOnly Unit As Process
    ''' <summary>
    ''' Holds the text of each message box Answer finds open, in the order found. The test class
    ''' constructors clear it before each test.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Maps an exact message text to the caption of the button to click, written without its
    ''' "&amp;". Any text not listed gets "OK".
    ''' </summary>
    Public ReadOnly Answers As New Dictionary(Of String, String)
    ''' <summary>
    ''' Typed into the password dialog by Answer. When it is Nothing, the dialog is left for the
    ''' test to answer itself.
    ''' </summary>
    Public Password As String = "engineer"
    ''' <summary>
    ''' A Windows Forms timer, so Answer runs on the UI thread whenever messages are pumped. That
    ''' includes the modal loop of a dialog or message box that the code under test is blocked on.
    ''' </summary>
    Private ReadOnly tmr As New Timer With {.Interval = 100}

    ''' <summary>
    ''' The order matters. Shipped files are copied before the first Form access creates the main
    ''' form. The old link is deleted so the wait below succeeds only once the new unit has made it.
    ''' The timer starts before Show, so dialogs raised while the form loads are answered.
    ''' </summary>
    Public Sub New()
        PlaceShippedFiles()
        Dim bin As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Climbs five folders from the test output folder and reuses the name of that folder's
        ' parent, so the unit comes from the build folder that matches the test build.
        Dim exe As String = IO.Path.Combine(bin.FullName, "../../../../../stubs/EMSUnit/bin", bin.Parent.Name, "net48/EMSUnit.exe")
        IO.File.Delete(Link)
        Unit = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & Link) With {.UseShellExecute = False, .RedirectStandardInput = True})
        ' The result is ignored: if the link never appears within 10 s, the failure shows up later
        ' when connecting.
        Pump(10000, Function() IO.File.Exists(Link))
        AddHandler tmr.Tick, AddressOf Answer
        tmr.Start()
        Form.Show()
        Pump(500)
    End Sub

    Public ReadOnly Property Form As frmMain
        Get
            ' This is the VB default instance, the same object the program's dialogs reach. Once
            ' Dispose has disposed it, the next access builds a fresh form, which is how each test
            ' class gets its own.
            Return EMS_Analyzer.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' Runs DoEvents about every 10 ms. With a condition, it returns True as soon as the condition
    ''' holds (checked after events are handled) and False after ms if it never did. Without one, it
    ''' waits the full ms and returns True.
    ''' </summary>
    Public Shared Function Pump(ByVal ms As Integer, Optional ByVal until As Func(Of Boolean) = Nothing) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            If until IsNot Nothing AndAlso until() Then Return True
            Threading.Thread.Sleep(10)
        Loop
        Return until Is Nothing
    End Function

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        ' A copy, because clicking a button closes its form and would change OpenForms during the
        ' loop.
        For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If fm.GetType().Name = "MessageBoxForm" Then
                ' The message box form is matched by its type name, and its text and buttons are
                ' read from non-public fields by reflection.
                Dim text As String = CStr(fm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fm))
                Messages.Add(text)
                ' For example, "Do you want to analyze?" mapped to "No" clicks the button
                ' captioned "No" or "&No". A box with no matching button stays open and is
                ' recorded again on the next tick.
                Dim want As String = If(Answers.ContainsKey(text), Answers(text), "OK")
                For Each b As Button In CType(fm.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fm), Button())
                    If b IsNot Nothing AndAlso b.Text.Replace("&", "") = want Then b.PerformClick() : Exit For
                Next
            ElseIf TypeOf fm Is dlgConnect AndAlso fm.Visible Then
                CType(fm, dlgConnect).cbPortName.Text = Link
                CType(fm, dlgConnect).btnOK.PerformClick()
            ElseIf TypeOf fm Is dlgPassword AndAlso fm.Visible AndAlso Password IsNot Nothing Then
                CType(fm, dlgPassword).tbPassword.Text = Password
                CType(fm, dlgPassword).btnOK.PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Connects through the toolbar unless connected, and waits for monitoring.</summary>
    Public Sub Connected()
        ' The unit is sent "on" before the toolbar click, so it answers the connect that follows.
        ' The connect dialog that opens is answered by the timer.
        If Not gbConnected Then
            Unit.StandardInput.WriteLine("on")
            Form.tsMain_Connect.PerformClick()
        End If
        ' Being connected is not enough: monitoring must also have started and no job may be busy.
        ' The test fails after 10 s.
        Assert.True(Pump(10000, Function() gbConnected AndAlso gbMonitor AndAlso Not gbBusy), "not connected")
        Idle()
    End Sub

    ''' <summary>
    ''' Waits for the form's workers: one still busy drops the next command, and one busy at a
    ''' test's end keeps xunit waiting for its completion on the form's message loop.
    ''' </summary>
    Public Sub Idle()
        ' Gives up after 5 s without failing, so a worker that is still busy shows up as a later
        ' failure.
        Pump(5000, Function() Not (Form.bgwspEMS_Write.IsBusy OrElse Form.bgwCalibration.IsBusy OrElse Form.bgwVehicleInformation.IsBusy OrElse Form.bgwSumErrAnalysis.IsBusy))
    End Sub

    ''' <summary>Clicks a toolbar button and waits for the status bar to report the request.</summary>
    Public Function Request(ByVal button As ToolStripItem, Optional ByVal fast As Boolean = False) As String
        Idle()
        ' Cleared so the wait below matches only the status this request writes, not an earlier
        ' one.
        Form.tsslStatus.Text = ""
        button.PerformClick()
        ' A long write goes to the unit at once rather than at 200 ms a character.
        If fast AndAlso gbCommand Then
            gbCommand = False
            Using s As New IO.FileStream(Link, IO.FileMode.Open, IO.FileAccess.Write)
                Dim b As Byte() = Text.Encoding.ASCII.GetBytes(gsCommand)
                s.Write(b, 0, b.Length)
            End Using
        End If
        ' Any status containing "Request" ends the wait: "Request succeeded", "Request Succeeded"
        ' and "Request Timed Out" all match, and the caller asserts which one it got. If none
        ' appears within 15 s, the current text, possibly "", is returned.
        Pump(15000, Function() Form.tsslStatus.Text.Contains("Request"))
        Idle()
        Return Form.tsslStatus.Text
    End Function

    ''' <summary>
    ''' The timer is stopped first so nothing answers dialogs during teardown. The disconnect gets
    ''' 200 ms of messages before the form is disposed, and the unit is killed after that.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        Form.Disconnect()
        Pump(200)
        ' The form never disposes its components, so its timers would go on ticking.
        For Each t As Timer In {Form.tmrMode, Form.tmrTimeOut, Form.tmrStatus}
            t.Stop()
        Next
        Form.Dispose()
        Unit.Kill()
        IO.File.Delete(Link)
    End Sub
End Class

' One test a job, through the main form and its toolbar with the unit stand-in on the serial port.
Public Class EMSUnitJobTests
    Implements IClassFixture(Of EMSUnitFixture)

    Private ReadOnly u As EMSUnitFixture
    Private ReadOnly f As frmMain

    ''' <summary>
    ''' xunit builds a new test class instance for each test but shares one fixture per class, so
    ''' this runs before every test. A test that disconnected is reconnected, and earlier messages
    ''' are cleared.
    ''' </summary>
    Public Sub New(ByVal fixture As EMSUnitFixture)
        u = fixture
        u.Connected()
        f = u.Form
        u.Messages.Clear()
    End Sub

    <Fact>
    Public Sub Connect_ShowsUnitInStatusBar_DisconnectAndMenuReconnect()
        ' Shows the unit's identity as reported: its car number after "Connected to", the link
        ' path as the port, and the car type, battery type and EMS version.
        Assert.StartsWith("Connected to TRUCK-", f.tsslCommunication.Text)
        Assert.Equal({u.Link, "DC DRIVE", "CMP", "1.84"}, {f.tsslPort.Text, f.tsslCartype.Text, f.tsslBatterytype.Text, f.tsslEMSVer.Text})
        Assert.Equal("MaxDV Factor:", f.lblCal15.Text)
        ' Uses the menu path rather than the toolbar. The connect dialog is answered by the
        ' fixture timer, and Idle leaves no worker running at the end.
        f.msMain_File_Disconnect.PerformClick()
        EMSUnitFixture.Pump(300)
        Assert.Equal("No Communication!", f.tsslCommunication.Text)
        f.msMain_File_Connect.PerformClick()
        Assert.True(EMSUnitFixture.Pump(10000, Function() f.tsslCommunication.Text.StartsWith("Connected to TRUCK-")))
        u.Idle()
    End Sub

    <Fact>
    Public Sub Monitor_FramesFillBoxesLampAndFaultTitle()
        ' A changed time box means at least one new frame has been shown since the test began. Box
        ' BV8 must be filled as well.
        Dim t As String = f.tbTime.Text
        Assert.True(EMSUnitFixture.Pump(3000, Function() f.tbTime.Text <> t AndAlso f.tbBV8.Text <> ""))
        Assert.True(CDbl(f.tbSOC.Text) > 0 AndAlso CDbl(f.tbVpack.Text) > 80)
        Assert.True(f.ntgBV.get_ElementYValue(0, 7) > 10 AndAlso f.ntgOthers.get_ElementYValue(0, 2) > 80)
        ' The state code picks the lamp: "im" gives idle, "dd" gives drive, and anything else
        ' gives charge. The lamp's colour is waited for rather than read once.
        Dim lamp As Label = If(f.tbState.Text = "im", f.lblIdle, If(f.tbState.Text = "dd", f.lblDrive, f.lblCharge))
        Assert.True(EMSUnitFixture.Pump(2500, Function() lamp.ForeColor = Drawing.Color.Lime))
        Assert.StartsWith("FAULTS (Fault Code:", f.gbFaults.Text)
    End Sub

    <Fact>
    Public Sub DownloadThenStop_WritesHeaderedLogAndAsksToAnalyze()
        f.tcMain.SelectTab(0)
        EMSUnitFixture.Pump(200)
        u.Answers("Do you want to analyze?") = "No"
        f.tsMain_Download.PerformClick()
        EMSUnitFixture.Pump(1500)
        f.tsMain_Stop.PerformClick()
        ' The log named by gsDownload_Monitor_File starts with the header marker, and its last
        ' line holds 57 as a colon-separated field.
        Dim lines As String() = IO.File.ReadAllLines(gsDownload_Monitor_File)
        Assert.StartsWith("ZALBETOR", lines(0))
        Assert.Contains(":57:", lines(lines.Length - 1))
        Assert.Contains("Do you want to analyze?", u.Messages)
    End Sub

    <Fact>
    Public Sub Calibration_ReadWriteRead_ShowsWrittenValue()
        f.tcMain.SelectTab(1)
        ' Request returns the status text, so each step's outcome is asserted exactly.
        Assert.Equal("Calibration - Read - Request succeeded", u.Request(f.tsMain_Read))
        Assert.Equal("1000", f.tbCalib1.Text)
        f.tbCalib2.Text = "4321"
        Assert.Equal("Calibration - Write - Request succeeded", u.Request(f.tsMain_Write, True))
        ' Emptied so that only the next read can put 4321 back, showing the unit stored the
        ' written value.
        f.tbCalib2.Text = ""
        u.Request(f.tsMain_Read)
        Assert.Equal("4321", f.tbCalib2.Text)
    End Sub

    <Fact>
    Public Sub VehicleInformation_ReadWriteRead_UpdatesCarNumber()
        f.tcMain.SelectTab(2)
        Assert.Equal("Vehicle Information - Read - Request succeeded", u.Request(f.tsMain_Read))
        Assert.Equal(#6/10/2019#, f.dtpDate_EMS.Value)
        f.tbVehicleSerialNumber.Text = "TRUCK-0077"
        Assert.Equal("Vehicle Information - Write - Request succeeded", u.Request(f.tsMain_Write, True))
        ' Writing a new vehicle serial also changes the car number shown in the status bar.
        Assert.Equal("Connected to TRUCK-0077", f.tsslCommunication.Text)
        f.tbBatteryPack4SerialNumber.Text = ""
        u.Request(f.tsMain_Read)
        ' Values are read back padded with spaces to 12 characters: "TRUCK-0077" has 10 and gains
        ' 2, and "BAT-A004" gains 4. The date read at first survives the write.
        Assert.Equal({"TRUCK-0077  ", "BAT-A004    "}, {f.tbVehicleSerialNumber.Text, f.tbBatteryPack4SerialNumber.Text})
        Assert.Equal(#6/10/2019#, f.dtpDate_EMS.Value)
    End Sub

    <Fact>
    Public Sub SummaryRead_NeedsNameAndNumericOdometer_WritesLogFile()
        f.tcMain.SelectTab(3)
        u.Answers("Do you want to analyze?") = "No"
        f.tbEngineerTechnician.Text = "Tech"
        ' "12a" is refused before any request is sent. The name box is filled, so the expected
        ' message is the odometer one.
        f.tbOdometerReading.Text = "12a"
        f.tsMain_Read.PerformClick()
        EMSUnitFixture.Pump(300)
        Assert.Contains("Odometer Reading should be numeric", u.Messages)
        f.tbOdometerReading.Text = "1234"
        f.rbSummary.Checked = True
        Assert.Equal("Summary - Request Succeeded", u.Request(f.tsMain_Read))
        ' The analyze prompt comes after the status, so it is waited for separately.
        Assert.True(EMSUnitFixture.Pump(3000, Function() u.Messages.Contains("Do you want to analyze?")))
        Dim lines As String() = IO.File.ReadAllLines(gsDownload_SummaryError_File)
        Assert.StartsWith("ZALBETOR", lines(0))
        ' The summary log has the header marker on its first line, "$RSD" on its third and "END"
        ' on its last.
        Assert.Equal({"$RSD", "END"}, {lines(2), lines(lines.Length - 1)})
    End Sub

    <Fact>
    Public Sub ExtraSettings_SetSocThenClearLogs()
        f.tcMain.SelectTab(4)
        f.rbSetSOC.Checked = True
        ' The track bar counts tenths of a percent, so 600 stands for 60.0%, the SOC the unit then
        ' reports.
        f.trbSetSOC.Value = 600
        EMSUnitFixture.Pump(200)
        Assert.Equal("Extra Settings - Set SOC - Request Succeeded", u.Request(f.tsMain_Write))
        ' Prefixing "0" keeps an empty box parseable: "" becomes "0", which is 0, and "60.1"
        ' becomes "060.1", which is 60.1.
        Assert.True(EMSUnitFixture.Pump(2000, Function() Math.Abs(CDbl("0" & f.tbSOC.Text) - 60) < 0.5))
        ' The clear is confirmed with "Yes"; an unlisted text would get "OK" instead.
        u.Answers("Are you sure you want to clear Summary Log?") = "Yes"
        f.rbClearSummaryLog.Checked = True
        Assert.Equal("Extra Settings - Clear Summary Log - Request Succeeded", u.Request(f.tsMain_Write))
        f.rbResetServiceLight.Checked = True
        Assert.Equal("Extra Settings - Reset Service Light - Request Succeeded", u.Request(f.tsMain_Write))
    End Sub

    <Fact>
    Public Sub Timeouts_UnansweredCommandThenSilentUnitDisconnects()
        f.tcMain.SelectTab(1)
        ' Sent before the read, so this read goes unanswered.
        u.Unit.StandardInput.WriteLine("mute")
        f.tsslStatus.Text = ""
        f.tsMain_Read.PerformClick()
        EMSUnitFixture.Pump(1500)
        giTimeCount = 95                                  ' the 10 s allowance, less its first 9.5 s
        Assert.True(EMSUnitFixture.Pump(3000, Function() f.tsslStatus.Text = "Calibration - Read - Request Timed Out"))
        u.Unit.StandardInput.WriteLine("silent")
        EMSUnitFixture.Pump(1000)
        ' As with 95 above, the same counter is jumped ahead rather than waited out, here for the
        ' loss of communication once the unit is silent.
        giTimeCount = 245
        Assert.True(EMSUnitFixture.Pump(3000, Function() f.tsslCommunication.Text = "No Communication!"))
    End Sub

End Class

' The rules those jobs rest on, with the form's receive path fed bytes where no port is needed.
Public Class EMSUnitRuleTests
    Implements IClassFixture(Of EMSUnitFixture)

    ''' <summary>
    ''' There is no Connected call here: these tests drive form methods and globals directly, some
    ''' with the form disconnected.
    ''' </summary>
    Private ReadOnly u As EMSUnitFixture
    Private ReadOnly f As frmMain

    Public Sub New(ByVal fixture As EMSUnitFixture)
        u = fixture
        f = u.Form
        u.Messages.Clear()
    End Sub

    <Fact>
    Public Sub ParseParams_SplitsAtColons_DropsTail_ClearsOldSlots()
        ' The numbers 0 to 32, each followed by a colon, give 33 fields, with field 30 being "30".
        gsEMS = String.Join(":", Enumerable.Range(0, 33)) & ":"
        f.EMS_ParseParams()
        Assert.Equal({33, "30"}, {giEMSParmsCount, gsParam(30)})
        ' With no trailing colon, "C" is the tail and is dropped, giving 2 fields. Slot 2 and slot
        ' 30 from the previous parse are emptied.
        gsEMS = "A:B:C"
        f.EMS_ParseParams()
        Assert.Equal({2, "A", "B", "", ""}, {giEMSParmsCount, gsParam(0), gsParam(1), gsParam(2), gsParam(30)})
    End Sub

    <Fact>
    Public Sub CalibrationChecksum_XorOfCommand_OutOfRangeRefused()
        Dim boxes As TextBox() = {f.tbCalib1, f.tbCalib2, f.tbCalib3, f.tbCalib4, f.tbCalib5, f.tbCalib6, f.tbCalib7, f.tbCalib8, f.tbCalib9, f.tbCalib10, f.tbCalib11, f.tbCalib12, f.tbCalib13, f.tbCalib14, f.tbCalib15, f.tbCalib16, f.tbCalib17}
        For i As Integer = 0 To 16
            ' Box i+1 gets i+1, so the command carries 1 to 17 as five digits each. The last
            ' value, "00017", comes right before the checksum 122.
            boxes(i).Text = CStr(i + 1)
        Next
        Assert.True(f.Calibration_Validate())
        Assert.Equal(109, gsCommand.Length)
        Assert.EndsWith("00017:122", gsCommand)
        ' An entry that passes as the integer 1 is sent as that integer.
        Dim sCommand As String = gsCommand
        ' A leading space and ".0" still pass as the integer 1, so the command is unchanged.
        f.tbCalib1.Text = " 1.0"
        Assert.True(f.Calibration_Validate())
        Assert.Equal(sCommand, gsCommand)
        ' 70000 is above 65535, so validation refuses it and shows the range message.
        f.tbCalib5.Text = "70000"
        Assert.False(f.Calibration_Validate())
        Assert.Contains("Value should be in between 0 and 65535", u.Messages)
    End Sub

    <Fact>
    Public Sub VehicleInformationCommand_FieldOrderPack4SerialEmsDateAndChecksum()
        Dim texts As TextBox() = {f.tbVehicleSerialNumber, f.tbMotorSerialNumber, f.tbControllerSerialNumber, f.tbSWVersion_Controller, f.tbEMSSerialNumber, f.tbSWVersion_EMS, f.tbChargerSerialNumber, f.tbBatteryPack1SerialNumber, f.tbKms_BatteryPack1, f.tbBatteryPack2SerialNumber, f.tbKms_BatteryPack2, f.tbBatteryPack3SerialNumber, f.tbKms_BatteryPack3, f.tbBatteryPack4SerialNumber, f.tbKms_BatteryPack4, f.tbKms_LastService}
        Dim values As String() = {"V1", "M1", "C1", "1.2", "E1", "1.84", "CH1", "P1", "100", "P2", "200", "P3", "300", "P4", "400", "500"}
        For i As Integer = 0 To texts.Length - 1
            texts(i).Text = values(i)
        Next
        f.dtpDate_Vehicle.Value = #5/20/2019#
        f.dtpDate_Motor.Value = #6/2/2019#
        f.dtpDate_Controller.Value = #6/2/2019#
        f.dtpDate_EMS.Value = #6/10/2019#
        f.dtpDate_Charger.Value = #6/10/2019#
        For Each d As DateTimePicker In {f.dtpDate_BatteryPack1, f.dtpDate_BatteryPack2, f.dtpDate_BatteryPack3, f.dtpDate_BatteryPack4}
            d.Value = #3/1/2021#
        Next
        f.dtpDate_LastService.Value = #9/15/2023#
        Assert.True(f.VehicleInformation_Validate())
        ' Fields follow the box order. Texts are padded to 12 characters and dates are sent as day
        ' counts (42164 for the EMS date, as in DateConversions). Versions are multiplied by 100
        ' in five digits ("1.2" becomes 00120), kilometres use five digits, and the checksum 080
        ' comes last.
        Dim sCommand As String = "$WVIV1          :42143:M1          :42156:C1          :42156:00120:E1          :42164:00184:CH1         :42164:P1          :42794:00100:P2          :42794:00200:P3          :42794:00300:P4          :42794:00400:43722:00500:080"
        Assert.Equal(sCommand, gsCommand)
        ' A date's time of day and a kilometre entry's zero decimals are not sent.
        f.dtpDate_Vehicle.Value = #5/20/2019 6:00:00 PM#
        f.tbKms_BatteryPack1.Text = "100.0"
        Assert.True(f.VehicleInformation_Validate())
        Assert.Equal(sCommand, gsCommand)
        f.tbKms_BatteryPack2.Text = "70000"
        Assert.False(f.VehicleInformation_Validate())
    End Sub

    <Fact>
    Public Sub ConnectDialog_RefusesMissingPortCarTypeAndBatteryType()
        ' A fresh dialog rather than the default instance, shown modelessly so each OK click
        ' returns. Blanks are made in the order port, car type, battery type, so each click has
        ' exactly one blank combo.
        Dim d As New dlgConnect()
        d.Show()
        d.cbPortName.SelectedIndex = -1
        d.btnOK.PerformClick()
        d.cbPortName.SelectedIndex = 0
        d.cbCarType.SelectedIndex = -1
        d.btnOK.PerformClick()
        d.cbCarType.SelectedIndex = 0
        d.cbBatteryType.SelectedIndex = -1
        d.btnOK.PerformClick()
        d.Dispose()
        ' There is one message per click, in the order the blanks were made, and gbConnect stays
        ' False.
        Assert.Equal({"Invalid Serial Port!", "Invalid Car Type!", "Invalid Battery Type!"}, u.Messages.ToArray())
        Assert.False(gbConnect)
    End Sub

    <Fact>
    Public Sub WrongPassword_Refused()
        ' Nothing keeps the fixture timer off the password dialog, so closer answers it instead.
        u.Password = Nothing
        Try
            f.tcMain.SelectTab(1)
            f.Functions_Disable()
            gbMonitor = True
            ' closer stops itself on its first tick, so it types once. "Engineer" differs from the
            ' fixture's password only in the case of its first letter, and it is refused.
            Dim closer As New Timer With {.Interval = 300}
            AddHandler closer.Tick, Sub()
                                        closer.Stop()
                                        EMS_Analyzer.My.MyProject.Forms.dlgPassword.tbPassword.Text = "Engineer"
                                        EMS_Analyzer.My.MyProject.Forms.dlgPassword.btnOK.PerformClick()
                                        EMS_Analyzer.My.MyProject.Forms.dlgPassword.Close()
                                    End Sub
            closer.Start()
            f.Write()
            Assert.Contains("Wrong Password!", u.Messages)
            Assert.False(gbWriteCalibration)
        Finally
            ' Restored in Finally, so later tests get the password typed and monitoring off even
            ' if an assertion failed.
            u.Password = "engineer"
            gbMonitor = False
        End Try
    End Sub

    <Fact>
    Public Sub SetSocValidate_ScalesToTenths_HundredIsAAA_EmptyRefused()
        Dim results As New List(Of String)
        ' Labels are scaled to tenths in three digits: "45.5%" gives 455, "5%" gives 50 padded to
        ' "050", and "100%" gives "AAA" instead of four digits.
        For Each label As String In {"45.5%", "5%", "100%"}
            f.lblSetSOC.Text = label
            Assert.True(f.SetSOC_Validate())
            results.Add(gsSetSOC)
        Next
        Assert.Equal({"455", "050", "AAA"}, results.ToArray())
        ' A label with no number is refused.
        f.lblSetSOC.Text = "%"
        Assert.False(f.SetSOC_Validate())
    End Sub

    <Fact>
    Public Sub CarNumValidate_RefusesFileNameAndNonPrintableCharacters()
        ' An empty name is accepted. ":" and "?" are refused as file-name characters, and Chr(31)
        ' and Chr(127) as non-printable ones.
        Assert.Equal({True, True, False, False, False, False}, {"TRUCK-0042", "", "A:B", "A?", "A" & Chr(31), "A" & Chr(127)}.Select(Function(s) f.CarNum_Validate(s)).ToArray())
    End Sub

    <Fact>
    Public Sub FaultCode_HighByteRowLowBitsEntries()
        gsFaultCodeLast = ""
        gsFault(2, 0) = "F20" : gsFault(2, 3) = "F23" : gsFault(0, 0) = "F00"
        ' 521 is 2×256+9. The high byte 2 picks row 2 of gsFault, and the set bits of 9 (binary
        ' 1001) pick entries 0 and 3. So F20 and F23 are listed, while row 0's F00 is not.
        f.Monitor_Faults_spEmsConnected("521")
        EMSUnitFixture.Pump(200)
        Assert.Equal({"F20", "F23"}, f.lbFaults.Items.Cast(Of String).ToArray())
        Assert.Equal("FAULTS (Fault Code:521)", f.gbFaults.Text)
    End Sub

    <Fact>
    Public Sub DriveFrame_ShowsEstdSocFromField21_AfterAFrameThatFailed()
        ' No frame from the unit may come between the ones fed here and the check, and the receive
        ' buffer starts empty, as after any line the form has read. The first frame's bad Ichrg
        ' fails its handling, and the next frame must still be read alone.
        f.Disconnect()
        ' Disconnecting stops the unit's frames. gsEMS is emptied as the receive buffer, and the
        ' globals are set to the monitoring state the frames are handled in.
        EMSUnitFixture.Pump(200)
        gsEMS = ""
        f.Functions_Disable()
        gbMonitor = True : gbCommand = False : gbReset = True : gbDownload_Monitor = False : gsCarType = "DC DRIVE"
        Try
            For Each b As Byte In Text.Encoding.ASCII.GetBytes("dd:5:57:x:-600:1231:1238:1235:1241:1238:1234:1241:1235:9893:252:0:0:0:500:10:0:765:95:60:48:3:250:41:37:31:59:" & vbCrLf &
                                                                "dd:5:57:0:-600:1231:1238:1235:1241:1238:1234:1241:1235:9893:252:0:0:0:500:10:0:765:95:60:48:3:250:41:37:31:59:" & vbCrLf)
                ' Fed one byte at a time through the form's receive path. The first frame has "x"
                ' in its fourth field.
                f.DelegateFunctionForspEMS_Read(b)
            Next
            EMSUnitFixture.Pump(300)
            ' Field 21 is 765, shown as 76.5, and field 22 is 95.
            Assert.Equal({"76.5", "95"}, {f.tbEstdSOC.Text, f.tbVarm.Text})
            ' The chart plots the value the box shows.
            Assert.Equal(76.5, gdblOthers(12))
        Finally
            gbMonitor = False
        End Try
    End Sub

    <Fact>
    Public Sub DateConversions_DaysFrom1904()
        ' Values are day counts from the base day: 42164 gives the EMS date used above, 0.5 gives
        ' noon of the base day, and "x" gives Date.MinValue rather than throwing.
        Assert.Equal(#6/10/2019#, f.DoubleToDate("42164"))
        Assert.Equal(#1/1/1904 12:00:00 PM#, f.DoubleToDate("0.5"))
        Assert.Equal(Date.MinValue, f.DoubleToDate("x"))
        Assert.Equal(42164.0, f.DatetoDouble(#6/10/2019#))
    End Sub

    <Fact>
    Public Sub MonitorDownloadHeader_ShiftedFieldsFlagsAndChecksum()
        gsCarNum = "CAR1" : gsCarType = "DC DRIVE" : gsBatteryType = "TROJAN" : gsngEMSVer = 1.84
        gseoclimit = "56" : gseodlimit = "20" : gsUnitforDistance = "MILE" : gsState = "DRIVE" : gsParam(2) = "57"
        Dim h As String = f.Monitor_Download_Header()
        ' Adds 127 to every character code, so "0" (code 48) becomes Chr(175).
        Dim shift As Func(Of String, String) = Function(s) String.Concat(s.Select(Function(c) Chr(Asc(c) + 127)))
        ' Expected layout: the marker, then the car number padded to 12, then "00184056020"
        ' (version 1.84 as 00184 and the limits 56 and 20 as three digits each). Then come ten
        ' zeros and 20 spaces, 57 as 00057, the day, month and two-digit year each plus 127, and
        ' "135", all shifted. The single bytes 127 and 128 are 0 and 1 under the same shift.
        Dim expected As String = "ZALBETOR" & Chr(128) & Chr(127) & shift("CAR1        ") & Chr(127) & Chr(128) & shift("00184056020") & Chr(128) &
            shift("0000000000" & Space(20)) & Chr(157) & shift("00057") & Chr(Now.Day + 127) & Chr(Now.Month + 127) & Chr(Now.Year Mod 2000 + 127) & shift("135") & vbCrLf
        Assert.Equal(expected, h)
    End Sub

End Class
