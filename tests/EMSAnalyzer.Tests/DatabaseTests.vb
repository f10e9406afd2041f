Imports System.IO
Imports System.Reflection
Imports EMS_Analyzer
Imports Xunit
Imports Forms = System.Windows.Forms

' The jobs that read and write the program's three databases, each run on fresh copies of the
' shipped databases placed beside the program.
Public Class DatabaseTests
    Implements IDisposable

    Public Sub New()
        ' Every test starts from fresh copies of the shipped databases, so rows one test writes do
        ' not reach another.
        PlaceShippedFiles()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        EMS_Analyzer.My.MyProject.Forms.frmMain = Nothing
    End Sub

    Private Shared Function Table(ByVal sFile As String, ByVal sTable As String) As DataTable
        Dim ds As New DataSet()
        ' The database file is read with DataSet.ReadXml using its inline schema; a table name not
        ' in the file gives Nothing.
        ds.ReadXml(Path.Combine(Forms.Application.StartupPath, sFile), XmlReadMode.ReadSchema)
        Return ds.Tables(sTable)
    End Function

    Private Shared Sub SaveTable(ByVal sFile As String, ByVal t As DataTable)
        ' The whole DataSet is written back with its schema, so the next Table call sees the same
        ' columns.
        t.DataSet.WriteXml(Path.Combine(Forms.Application.StartupPath, sFile), XmlWriteMode.WriteSchema)
    End Sub

    Private Shared Sub DatabaseLoad()
        ' Database_Load is private, so it is called by reflection on the default main form.
        GetType(frmMain).GetMethod("Database_Load", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(MainForm(), Nothing)
    End Sub

    ' The main form, with the window handle that the dialogs' BeginInvoke calls on it need.
    Private Shared Function MainForm() As frmMain
        Dim f As frmMain = EMS_Analyzer.My.MyProject.Forms.frmMain
        ' Reading Handle creates the window handle without showing the form.
        f.Handle.ToInt64()
        Return f
    End Function

    ' Adds rows as the program writes them: every column filled, here with "" past the values given.
    Private Shared Sub AddRows(ByVal sFile As String, ByVal sTable As String, ByVal ParamArray rows As String()())
        Dim t As DataTable = Table(sFile, sTable)
        For Each r As String() In rows
            ' Each row is padded with "" up to the column count; a row with more values than
            ' columns would make the repeat count negative and throw.
            t.Rows.Add(r.Concat(Enumerable.Repeat("", t.Columns.Count - r.Length)).ToArray())
        Next
        SaveTable(sFile, t)
    End Sub

    ' Runs act while a timer plays the steps, one a tick, on the newest open form; a message box
    ' is closed and counted, and once the steps are spent any form still open is closed.
    Private Shared Function Drive(ByVal act As Action, ByVal ParamArray steps As Action(Of Forms.Form)()) As Integer
        Dim iStep As Integer = 0
        Dim iBoxes As Integer = 0
        Dim t As New Forms.Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               If Forms.Application.OpenForms.Count = 0 Then Exit Sub
                               ' The newest form is last in OpenForms, and it is the one a step or
                               ' a close acts on.
                               Dim top As Forms.Form = Forms.Application.OpenForms(Forms.Application.OpenForms.Count - 1)
                               ' Any form from another assembly is counted as a message box and
                               ' closed.
                               If top.GetType().Assembly IsNot GetType(frmMain).Assembly Then
                                   iBoxes += 1
                                   top.Close()
                               ElseIf iStep < steps.Length Then
                                   ' Posted, so that a dialog the step opens doesn't hold up the timer.
                                   Dim act1 As Action(Of Forms.Form) = steps(iStep)
                                   iStep += 1
                                   top.BeginInvoke(Sub() act1(top))
                               ElseIf top.Modal Then
                                   ' Once the steps are spent, a leftover modal dialog is closed
                                   ' so that act can return.
                                   top.Close()
                               End If
                           End Sub
        t.Start()
        Try
            ' act blocks in the dialogs' modal loops, where the timer keeps ticking; Finally
            ' disposes the timer even if act throws.
            act()
        Finally
            t.Dispose()
        End Try
        Return iBoxes
    End Function

    Private Shared Function Password(ByVal sPassword As String) As Action(Of Forms.Form)
        Return Sub(f)
                   CType(f, dlgPassword).tbPassword.Text = sPassword
                   CType(f, dlgPassword).btnOK.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub Start_MainFormLoad_ReadsTheShippedSettings_EndsDisconnected()
        ' Blanks the globals first, so the asserts can only pass if the values really come from
        ' the start-up load.
        gsCarType = "" : gsBatteryType = "" : giBaudRate = 0
        Array.Clear(gbntgBV_Yaxis, 0, gbntgBV_Yaxis.Length)

        ' The program's own start: My.Application makes frmMain its main form.
        Dim app As New EMS_Analyzer.My.MyApplication()
        ' OnCreateMainForm is what sets the application's main form; it is run here and the
        ' non-public MainForm property read back.
        GetType(EMS_Analyzer.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim f As Forms.Form = CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app), Forms.Form)
        Assert.Same(MainForm(), f)

        ' Zero means the load raised no message box.
        Assert.Equal(0, Drive(Sub() f.Show()))
        Forms.Application.DoEvents()

        Assert.Equal("No Communication!", MainForm().tsslCommunication.Text)

        Assert.Equal("DC DRIVE", gsCarType)
        Assert.Equal("CMP", gsBatteryType)
        Assert.Equal(9600, giBaudRate)
        Assert.EndsWith("/", gsHDDforDownload)
        Assert.All(gbntgBV_Yaxis, Sub(b) Assert.True(b))
        Assert.True(gbntgOthers_Yaxis(2) And gbntgOthers_Yaxis(7))
    End Sub

    <Fact>
    Public Sub DatabaseLoad_YaxisTokens_OnlyColonEndedInRangeNumbers()
        Dim t As DataTable = Table("Settings.mdb", "Settings")
        t.Rows(0)("BV_Yaxis") = "1.5:x:8:-1:0:3"
        ' The Others list gets 22 and 23; 22 is set, 23 is skipped, and the count assert shows it
        ' is the only flag that is on.
        t.Rows(0)("Others_Yaxis") = "22:23:"
        SaveTable("Settings.mdb", t)
        Array.Clear(gbntgBV_Yaxis, 0, gbntgBV_Yaxis.Length)
        Array.Clear(gbntgOthers_Yaxis, 0, gbntgOthers_Yaxis.Length)

        DatabaseLoad()

        ' "1.5" rounds to 2, "x", "8" and "-1" are skipped, "0" is set, the unclosed "3" is not.
        Assert.Equal({True, False, True, False, False, False, False, False}, gbntgBV_Yaxis)
        Assert.True(gbntgOthers_Yaxis(22))
        Assert.Equal(1, gbntgOthers_Yaxis.Count(Function(b) b))
    End Sub

    <Fact>
    Public Sub Connect_BatteryListFollowsCarType_OKSavesToSettings()
        gsCarType = "DC DRIVE" : gsBatteryType = "CMP" : gsPortName = ""
        Dim d As New dlgConnect()
        d.Show()
        ' A port is added only when the machine lists none, so that OK always has a port to save.
        If d.cbPortName.Items.Count = 0 Then d.cbPortName.Items.Add("/dev/ttyS0")
        d.cbPortName.SelectedIndex = 0
        Assert.Equal("CMP", d.cbBatteryType.Text)

        ' Changing the car type refills the battery list, which must then hold these three types
        ' in this order.
        d.cbCarType.Text = "AC DRIVE"
        Assert.Equal({"CMP", "TROJAN", "EXIDE"}, d.cbBatteryType.Items.Cast(Of String)())
        d.cbBatteryType.Text = "EXIDE"
        Dim sPort As String = d.cbPortName.Text
        ' OK writes the port, car type and battery type to Settings.mdb and sets gbConnect.
        d.btnOK.PerformClick()

        Dim r As DataRow = Table("Settings.mdb", "Settings").Rows(0)
        Assert.Equal({sPort, "AC DRIVE", "EXIDE"}, {CStr(r("PortName")), CStr(r("CarType")), CStr(r("BatteryType"))})
        Assert.True(gbConnect)
    End Sub

    <Fact>
    Public Sub Upload_ListsSavedRows_OKLoadsTheChosenRowIntoTheTab()
        Dim f As frmMain = MainForm()
        gsCarType = "DC DRIVE" : gsBatteryType = "CMP" : gsngEMSVer = 1.84
        ' Saves two rows, R1 and R2, each with the 26 fields set to "car-index", for example
        ' "R2-0" to "R2-25".
        For Each sCar As String In {"R1", "R2"}
            gsCarNum = sCar
            For i As Integer = 0 To 25
                gsVehicleInformation(i) = sCar & "-" & i
            Next
            f.VehicleInformation_Database_Update()
        Next
        ' The Vehicle Information tab is selected so that Upload loads the chosen row into it.
        f.tcMain.SelectedTab = f.tpVehicleInformation
        Dim iRows As Integer

        Drive(AddressOf f.Upload, Sub(dlg)
                                      Dim u As dlgUpload = CType(dlg, dlgUpload)
                                      iRows = u.dgvUpload.Rows.Count
                                      ' Row index 1 is R2, so its field 0 and field 25 should
                                      ' reach the serial-number and last-service boxes.
                                      u.dgvUpload.CurrentCell = u.dgvUpload(0, 1)
                                      u.btnOK.PerformClick()
                                  End Sub)
        Forms.Application.DoEvents()

        Assert.Equal(2, iRows)
        Assert.Equal("R2-0", f.tbVehicleSerialNumber.Text)
        Assert.Equal("R2-25", f.tbKms_LastService.Text)
    End Sub

    <Fact>
    Public Sub ClearSelected_DeletesTheFirstRowMatchingAllFiveSharedFields()
        MainForm()
        Dim sKey As String() = {"R1", "01/02/2024 10:00:00", "DC DRIVE", "CMP"}
        AddRows("Vehicle Information.mdb", "VehicleInformation", sKey.Concat({"1.67", "Y"}).ToArray(), sKey.Concat({"1.84", "X"}).ToArray(), sKey.Concat({"1.84", "Z"}).ToArray())
        ' With this flag on, dlgUpload lists the vehicle information table.
        gbUploadVehicleInformation = True
        Dim d As New dlgUpload()
        d.Show()
        ' Row index 2 is the "Z" row.
        d.dgvUpload.CurrentCell = d.dgvUpload(0, 2)

        ' Clear Selected asks for a password; the step enters the one that is accepted.
        Drive(AddressOf d.btnClearSelected.PerformClick, Password("engineer"))
        d.Close()

        ' Row "Z" is chosen: "Y" before it differs in EMSVer alone and stays; "X" shows the same five
        ' fields as "Z" and comes first, so it is the one deleted.
        Dim t As DataTable = Table("Vehicle Information.mdb", "VehicleInformation")
        Assert.Equal({"Y", "Z"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Veh1"))))
    End Sub

    <Fact>
    Public Sub ClearAll_RefusesAWrongPassword_EmptiesTheTableAfterEngineer()
        MainForm()
        AddRows("Calibration.mdb", "Calibration", {"R1", "01/02/2024 10:00:00", "DC DRIVE", "CMP", "1.84", "1.00"})
        ' With the flag off, dlgUpload lists the calibration table.
        gbUploadVehicleInformation = False
        Dim d As New dlgUpload()
        d.Show()

        ' The wrong password raises one box, counted as 1; a password dialog is then the newest
        ' form, and Cancel ends it with the row kept.
        Dim iBoxes As Integer = Drive(AddressOf d.btnClearAll.PerformClick, Password("wrong"), Sub(p) CType(p, dlgPassword).btnCancel.PerformClick())
        Assert.Equal(1, iBoxes)
        Assert.Equal(1, Table("Calibration.mdb", "Calibration").Rows.Count)

        Drive(AddressOf d.btnClearAll.PerformClick, Password("engineer"))
        Assert.Equal(0, Table("Calibration.mdb", "Calibration").Rows.Count)
        ' The grid is emptied along with the table.
        Assert.Equal(0, d.dgvUpload.Rows.Count)
        d.Close()
    End Sub

    <Fact>
    Public Sub AnalysisAndBatteryWarranty_ListTheBatteryTypesAndTheirVersions()
        gsCarType = "DC DRIVE" : gsBatteryType = "TROJAN"
        Dim a As New dlgAnalysis()
        a.Show()
        Assert.Equal({"CMP", "TROJAN", "EXIDE"}, a.cbBatteryType.Items.Cast(Of String)())
        Assert.Equal("TROJAN", a.cbBatteryType.Text)
        ' The version box shows 1.84.
        Assert.Equal("1.84", a.cbEMSSWVer.Text)
        a.Close()

        gsCarType = "AC DRIVE"
        Dim w As New dlgBatteryWarranty()
        w.Show()
        Assert.Equal({"CMP", "TROJAN", "EXIDE"}, w.cbBatteryType.Items.Cast(Of String)())
        ' Battery warranty lists both versions, 1.84 then 1.67.
        Assert.Equal({"1.84", "1.67"}, w.cbEMSSWVer.Items.Cast(Of String)())
        w.Close()
    End Sub
End Class
