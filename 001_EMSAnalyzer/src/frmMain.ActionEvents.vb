' Holds the main form's event wiring: startup loading, tab switching, toolbar and menu commands,
' background-worker entry points, the serial-port receive path, a tick-based request timeout and
' per-series colour picking for the battery-voltage graph. Form load runs the loaders in a fixed
' order and ends in the disconnected state; each later command or worker reads and writes shared
' global flags such as gbConnected, gbBusy and the read/write/clear flags. Control changes are
' queued onto the UI thread with BeginInvoke, and serial bytes arrive on another thread before
' being handed to the UI one at a time. Excel instances are stored in excelApp by giExcelObjCount
' and all quit on close.
Imports System.Threading
Imports Microsoft.VisualBasic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads fault descriptions from Faults.xls beside the executable into three parallel arrays.
    ''' Column A holds the fault, B its cause and C its action, and row 1 is treated as a header.
    ''' After the loop, gsExcelFaults, gsExcelCauses and gsExcelActions each hold giTotNoOfFaults
    ''' entries at indices 0 to giTotNoOfFaults - 1.
    ''' </summary>
    Public Sub Monitor_Faults_Descriptions_Load()
        Dim i, loc As Integer

        'try for fault description
        Try
            'load faults

            giExcelObjCount += 1

            ' Each call takes the next excelApp slot, so repeated loads add new instances rather
            ' than reusing one; FormClosing quits slots 0 to 49.
            excelApp(giExcelObjCount) = CType(CreateObject("Excel.Application"), Excel.Application)
            excelApp(giExcelObjCount).Application.SheetsInNewWorkbook = 1
            excelApp(giExcelObjCount).Visible = False
            excelApp(giExcelObjCount).DisplayAlerts = False
            excelApp(giExcelObjCount).Workbooks.Open(Application.StartupPath & "\Faults.xls", , , , "FAULTTABLE")
            ' Selecting A1 and pressing End-Down stops at the last filled cell of the first
            ' unbroken block in column A. For example, if A1 to A4 are filled and A5 is empty, loc
            ' is 4 and rows 2 to 4 are read.
            excelApp(giExcelObjCount).Range("A1").Select()
            excelApp(giExcelObjCount).Selection.End(Excel.XlDirection.xlDown).Select()
            loc = excelApp(giExcelObjCount).ActiveCell.Row
            ' Reset before the loop so a reload rebuilds the arrays from index 0 instead of
            ' appending to an earlier load.
            giTotNoOfFaults = 0
            For i = 2 To loc
                Try
                    ' Cells that are empty or hold only spaces are skipped without using an index,
                    ' so array positions follow only the rows that have text.
                    If (Trim(excelApp(giExcelObjCount).Range("A" & CStr(i)).Value) = "") = False Then
                        ' All three arrays grow together at the same index, keeping fault, cause
                        ' and action for one row aligned.
                        ReDim Preserve gsExcelFaults(giTotNoOfFaults)
                        ReDim Preserve gsExcelCauses(giTotNoOfFaults)
                        ReDim Preserve gsExcelActions(giTotNoOfFaults)

                        gsExcelFaults(giTotNoOfFaults) = Trim(excelApp(giExcelObjCount).Range("A" & CStr(i)).Value)
                        gsExcelCauses(giTotNoOfFaults) = Trim(excelApp(giExcelObjCount).Range("B" & CStr(i)).Value)
                        gsExcelActions(giTotNoOfFaults) = Trim(excelApp(giExcelObjCount).Range("C" & CStr(i)).Value)
                        ' Counted only after all three columns are stored. An error in one row is
                        ' caught just below, and the loop moves on to the next row.
                        giTotNoOfFaults += 1
                    End If
                Catch ex As Exception

                End Try

            Next
            excelApp(giExcelObjCount).Workbooks("Faults.xls").Close()
        Catch ex As Exception
            ' Any failure to start Excel or open the workbook is shown to the user, and the arrays
            ' keep whatever was read before the failure.
            MsgBox(ex.Message)
        End Try


        ' Quit runs in its own Try so Excel is asked to close even when the load above failed part
        ' way.
        Try
            excelApp(giExcelObjCount).Quit()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hooks the state-of-charge trackbar and hides its label, the trackbar and two related labels.
    ''' The hiding is queued with BeginInvoke, so it happens after the current UI message finishes.
    ''' </summary>
    Public Sub ExtraSettings_Load()
        AddHandler trbSetSOC.ValueChanged, AddressOf SetSOC_TrackBar_ValueChanged
        Me.BeginInvoke(New DelegateForVisibleControl(AddressOf DelegateFunctionForVisibleControl), lblSetSOC, False)
        Me.BeginInvoke(New DelegateForVisibleControl(AddressOf DelegateFunctionForVisibleControl), trbSetSOC, False)
        Me.BeginInvoke(New DelegateForVisibleControl(AddressOf DelegateFunctionForVisibleControl), lbltrb1, False)
        Me.BeginInvoke(New DelegateForVisibleControl(AddressOf DelegateFunctionForVisibleControl), lbltrb2, False)
    End Sub
    ''' <summary>
    ''' The trackbar works in tenths of a percent: a value of 455 is shown as "45.5%".
    ''' </summary>
    Private Sub SetSOC_TrackBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblSetSOC, CStr(CDbl(trbSetSOC.Value) / 10) & "%")
    End Sub
    ''' <summary>
    ''' Builds gsSerialNumber from the parity of each digit in a fixed string: odd digits give "1"
    ''' and even digits give "0". Traced through the code, 5,4,7,2,3,8,6,0,9,4 gives "1010100010".
    ''' </summary>
    Public Sub SerialNumberCoding()
        Dim itemp As Integer
        Dim text As String = "5472386094"
        Dim str As String = ""
        For itemp = 1 To Len(text)
            str &= (CInt(Mid(text, itemp, 1)) Mod 2)
        Next itemp
        gsSerialNumber = str
    End Sub
    ''' <summary>
    ''' The order is fixed: graph zoom is set up first, then the database, monitor, summary/error
    ''' and extra-settings loaders. spEMSDisconnected runs last, after all the loaders.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ZoomGraph_Initiate()

        Database_Load()
        Monitor_Load()
        SummaryandError_Load()
        ExtraSettings_Load()

        spEMSDisconnected()

    End Sub
    ''' <summary>
    ''' Application.Exit also raises FormClosing, so Excel instances are quit on either exit path. A
    ''' slot that was never filled throws on Quit, and that error is ignored so the loop still
    ''' reaches every index.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim i As Integer

        For i = 0 To 49
            Try
                excelApp(i).Quit()
            Catch ex As Exception

            End Try
        Next
    End Sub
    ''' <summary>
    ''' The branch is chosen by the exact caption of the selected tab, so renaming a tab stops its
    ''' branch from running. Upload is enabled only on Calibration and Vehicle Information, and
    ''' graph zoom only on Monitor.
    ''' </summary>
    Private Sub tcMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged
        If (tcMain.SelectedTab.Text = "Monitor") Then
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Upload, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Upload, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_ZoomGraph, True)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Tools_Graph, True)

        ElseIf (tcMain.SelectedTab.Text = "Calibration") Then

            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Upload, True)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Upload, True)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_ZoomGraph, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Tools_Graph, False)

            ' The calibration tab is reset to its disconnected view only when no calibration read
            ' or write is in progress, so switching tabs does not disturb a running transfer.
            If gbWriteCalibration = False And gbReadCalibration = False Then
                Calibration_spEmsDisconnected()
            End If

        ElseIf (tcMain.SelectedTab.Text = "Vehicle Information") Then

            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Upload, True)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Upload, True)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_ZoomGraph, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Tools_Graph, False)

            ' Same guard as for calibration, applied to vehicle-information reads and writes.
            If gbWriteVehicleInformation = False And gbReadVehicleInformation = False Then
                VehicleInformation_spEmsDisconnected()
            End If

        ElseIf (tcMain.SelectedTab.Text = "Summary and Error") Then

            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Upload, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Upload, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_ZoomGraph, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Tools_Graph, False)

        ElseIf (tcMain.SelectedTab.Text = "Extra Settings") Then
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Upload, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Upload, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_ZoomGraph, False)
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Tools_Graph, False)

        End If


        ' When connected, the status text is cleared only if no write, clear or live analysis is
        ' running, so a progress message is not wiped by a tab change. Connected-state menus are
        ' restored only when gbBusy is false.
        If gbConnected = True Then
            If gbWriteVehicleInformation = False And gbWriteCalibration = False And gbClearSummary = False And gbClearError = False And gbAnalysis_Live = False Then
                Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslStatus, "")
                Me.BeginInvoke(New DelegateForToolTipTextToToolStripStatusLabel(AddressOf DelegateFunctionForToolTipTextToToolStripStatusLabel), tsslStatus, "Status")
            End If
            If gbBusy = False Then
                msMain_tsMain_spEMSConnected()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Runs on the worker thread, not the UI thread.
    ''' </summary>
    Private Sub bgwspEMS_Write_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwspEMS_Write.DoWork
        spEMS_Write()
    End Sub
    Private Sub bgwVehicleInformation_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwVehicleInformation.DoWork
        VehicleInformation_Database_Update()
    End Sub
    Private Sub bgwCalibration_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwCalibration.DoWork
        Calibration_Database_Update()
    End Sub
    ''' <summary>
    ''' Asks from the worker thread whether to analyse the summary/error download. gsFile_Analysis
    ''' is set before bgwAnalysis starts because bgwAnalysis_DoWork reads that global rather than an
    ''' argument.
    ''' </summary>
    Private Sub bgwSumErrAnalysis_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSumErrAnalysis.DoWork

        If MsgBox("Do you want to analyze?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            gsFile_Analysis = gsDownload_SummaryError_File
            Try
                ' RunWorkerAsync throws if the worker is already running, so IsBusy is checked
                ' first and the user is told to try later.
                If bgwAnalysis.IsBusy = False Then
                    bgwAnalysis.RunWorkerAsync()
                Else
                    MsgBox("Analysis Tool is Busy, Try Later")
                End If
            Catch ex As Exception

            End Try


        End If
    End Sub
    Private Sub bgwAnalysis_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwAnalysis.DoWork
        Analysis(gsFile_Analysis)
    End Sub

    ''' <summary>
    ''' Each command has a menu item and a toolbar button, and both call the same routine so they
    ''' behave the same way.
    ''' </summary>
    Private Sub msMain_File_Connect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_File_Connect.Click

        Connect()
    End Sub
    Private Sub tsMain_Connect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_Connect.Click
        Connect()
    End Sub
    Private Sub msMain_File_Disconnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_File_Disconnect.Click
        Disconnect()
    End Sub
    Private Sub tsMain_Disconnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_Disconnect.Click
        Disconnect()
    End Sub
    Private Sub msMain_File_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_File_Exit.Click
        Application.Exit()
    End Sub
    Private Sub tsMain_Read_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_Read.Click
        Read()
    End Sub
    Private Sub msMain_Actions_Read_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_Actions_Read.Click
        Read()
    End Sub
    Private Sub msMain_Actions_Write_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_Actions_Write.Click
        Write()
    End Sub
    Private Sub tsMain_Write_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_Write.Click
        Write()
    End Sub
    Private Sub msMain_Actions_Download_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_Actions_Download.Click
        Download()
    End Sub
    Private Sub tsMain_Download_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_Download.Click
        Download()
    End Sub
    Private Sub msMain_Actions_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_Actions_Stop.Click
        StopDownload()
    End Sub
    Private Sub tsMain_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_Stop.Click
        StopDownload()
    End Sub
    Private Sub msMain_Actions_Upload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_Actions_Upload.Click
        Upload()
    End Sub
    Private Sub tsMain_Upload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_Upload.Click
        Upload()
    End Sub
    ''' <summary>
    ''' giTimeCount goes up once per tick and is not reset here. The first matching flag, in the
    ''' order checked, sets the limit: monitoring 250, reads 100, vehicle-information write 600,
    ''' calibration write 300, clear summary or error 600, anything else 100. For example, while
    ''' writing calibration, Timeout fires on every tick from the 301st onward.
    ''' </summary>
    Private Sub tmrTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeOut.Tick
        giTimeCount += 1
        If gbConnected = True Then
            If gbMonitor = True Then
                If giTimeCount > 250 Then
                    ' Monitoring passes an empty message, unlike the request timeouts below.
                    Timeout("")
                End If
            ElseIf gbReadVehicleInformation = True Then
                If giTimeCount > 100 Then
                    Timeout(gsFunction & " - Read - Request Timed Out")
                End If
            ElseIf gbReadCalibration = True Then
                If giTimeCount > 100 Then
                    Timeout(gsFunction & " - Read - Request Timed Out")
                End If
            ElseIf gbWriteVehicleInformation = True Then
                If giTimeCount > 600 Then
                    Timeout(gsFunction & " - Write - Request Timed Out")
                End If

            ElseIf gbWriteCalibration = True Then
                If giTimeCount > 300 Then
                    Timeout(gsFunction & " - Write - Request Timed Out")
                End If

            ElseIf gbClearSummary = True Then
                If giTimeCount > 600 Then
                    Timeout(gsFunction & " - Request Timed Out")
                End If
            ElseIf gbClearError = True Then
                If giTimeCount > 600 Then
                    Timeout(gsFunction & " - Request Timed Out")
                End If
            Else

                If giTimeCount > 100 Then
                    Timeout(gsFunction & " - Request Timed Out")
                End If
            End If
        Else
            If gbReadVehicleInformation = True Then
                If giTimeCount > 100 Then
                    Timeout("")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on the serial port's thread. Each byte is queued separately to the UI thread in arrival
    ''' order, so the parser sees the stream one byte at a time. Errors such as the port closing
    ''' mid-read are ignored.
    ''' </summary>
    Private Sub lspEMS_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles lspEMS.DataReceived
        Try
            Do While lspEMS.BytesToRead > 0
                Me.BeginInvoke(New DelegateForspEMS_Read(AddressOf DelegateFunctionForspEMS_Read), CType(lspEMS.ReadByte, Byte))
            Loop
        Catch ex As Exception

        End Try
    End Sub


    Private Sub tsMain_ZoomGraph_BatteryVoltages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_ZoomGraph_BatteryVoltages.Click
        ZoomGraph_BV()
    End Sub
    Private Sub tsMain_ZoomGraph_Others_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_ZoomGraph_Others.Click
        ZoomGraph_Others()
    End Sub
    Private Sub tsMain_ZoomGraph_Reset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_ZoomGraph_Reset.Click
        ZoomGraph_Reset()
    End Sub
    Private Sub msMain_Tools_ZoomGraph_BatteryVoltages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_Tools_Graph_Zoom_BatteryVoltages.Click
        ZoomGraph_BV()
    End Sub
    Private Sub msMain_Tools_ZoomGraph_Others_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_Tools_Graph_Zoom_Others.Click
        ZoomGraph_Others()
    End Sub
    Private Sub msMain_Tools_ZoomGraph_Reset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_Tools_Graph_Zoom_Reset.Click
        ZoomGraph_Reset()
    End Sub
    Private Sub msMain_Tools_Options_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msMain_Tools_Options.Click
        dlgOptions.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clicking the battery-voltage graph opens graph settings on its first tab, and the other
    ''' graph opens it on the second tab.
    ''' </summary>
    Private Sub ntgBV_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntgBV.ClickEvent
        dlgGraphSettings.tcGraphSettings.SelectTab(0)
        dlgGraphSettings.ShowDialog()
    End Sub
    Private Sub ntgOthers_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntgOthers.ClickEvent
        dlgGraphSettings.tcGraphSettings.SelectTab(1)
        dlgGraphSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' The colour dialog starts with the label's current colour, and the result is applied without
    ''' checking the dialog result. A cancelled dialog leaves Color as it was set, so the label
    ''' keeps its colour.
    ''' </summary>
    Private Sub lblLinentgBV1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLinentgBV1.Click
        cdMain.Color = lblLinentgBV1.ForeColor
        cdMain.ShowDialog()
        lblLinentgBV1.ForeColor = cdMain.Color

        ' The label number maps through gshntgBV_Yaxis to an element index. That index selects the
        ' graph element and is also the key into gcntgBV_Yaxis, which keeps the stored colour in
        ' step with the drawn line.
        ntgBV.Element = gshntgBV_Yaxis(0)
        ntgBV.ElementLineColor = lblLinentgBV1.ForeColor
        gcntgBV_Yaxis(gshntgBV_Yaxis(0)) = lblLinentgBV1.ForeColor

    End Sub

    ''' <summary>
    ''' Same steps as the first line label, using entry 1 of gshntgBV_Yaxis.
    ''' </summary>
    Private Sub lblLinentgBV2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLinentgBV2.Click
        cdMain.Color = lblLinentgBV2.ForeColor
        cdMain.ShowDialog()
        lblLinentgBV2.ForeColor = cdMain.Color

        ntgBV.Element = gshntgBV_Yaxis(1)
        ntgBV.ElementLineColor = lblLinentgBV2.ForeColor
        gcntgBV_Yaxis(gshntgBV_Yaxis(1)) = lblLinentgBV2.ForeColor
    End Sub

    ''' <summary>
    ''' Same steps, using entry 2 of gshntgBV_Yaxis.
    ''' </summary>
    Private Sub lblLinentgBV3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLinentgBV3.Click
        cdMain.Color = lblLinentgBV3.ForeColor
        cdMain.ShowDialog()
        lblLinentgBV3.ForeColor = cdMain.Color

        ntgBV.Element = gshntgBV_Yaxis(2)
        ntgBV.ElementLineColor = lblLinentgBV3.ForeColor
        gcntgBV_Yaxis(gshntgBV_Yaxis(2)) = lblLinentgBV3.ForeColor
    End Sub

    ''' <summary>
    ''' Same steps, using entry 3 of gshntgBV_Yaxis.
    ''' </summary>
    Private Sub lblLinentgBV4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLinentgBV4.Click
        cdMain.Color = lblLinentgBV4.ForeColor
        cdMain.ShowDialog()
        lblLinentgBV4.ForeColor = cdMain.Color

        ntgBV.Element = gshntgBV_Yaxis(3)
        ntgBV.ElementLineColor = lblLinentgBV4.ForeColor
        gcntgBV_Yaxis(gshntgBV_Yaxis(3)) = lblLinentgBV4.ForeColor

    End Sub

    ''' <summary>
    ''' Same steps, using entry 4 of gshntgBV_Yaxis; the five labels cover entries 0 to 4.
    ''' </summary>
    Private Sub lblLinentgBV5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLinentgBV5.Click
        cdMain.Color = lblLinentgBV5.ForeColor
        cdMain.ShowDialog()
        lblLinentgBV5.ForeColor = cdMain.Color

        ntgBV.Element = gshntgBV_Yaxis(4)
        ntgBV.ElementLineColor = lblLinentgBV5.ForeColor
        gcntgBV_Yaxis(gshntgBV_Yaxis(4)) = lblLinentgBV5.ForeColor
    End Sub
End Class
