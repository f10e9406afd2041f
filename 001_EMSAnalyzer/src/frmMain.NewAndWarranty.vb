' Builds the main form unless the command line asks for an uninstall, and runs the
' battery-warranty analysis in a background worker that drives a hidden Excel instance through a
' macro add-in. The menu click shows a dialog and starts the worker only when the dialog approves
' and no run is active. The worker disables the analysis menu items, starts a timer whose ticks
' animate the status text with dots, runs the macro, then restores the menus and either shows or
' quits Excel.
Option Strict On

Imports System
Imports System.IO.File
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Threading
Imports System.ComponentModel
Imports System.Environment
Imports System.Environment.SpecialFolder
Imports System.Diagnostics
Imports Microsoft.Win32
Imports System.Data.SqlClient

Imports System.Math

Imports System.globalization.CultureInfo

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents lspEMS As New System.IO.Ports.SerialPort()

    Delegate Sub DelegateForspEMS_Read(ByVal byRxd As Byte)

    Public Sub New()

        Dim sTemp As String
        Dim sArr() As String = GetCommandLineArgs()
        Dim sFile As String
        Dim sPath As String
        Dim psi As ProcessStartInfo
        For Each sTemp In sArr
            ' Only the text before the first equals sign is compared, after lowercasing, so /U=x
            ' and /u=x both match; the text between that sign and any next one becomes the package
            ' path.
            If sTemp.Split("="c)(0).ToLower = "/u" Then
                sFile = sTemp.Split("="c)(1)
                sPath = GetFolderPath(SpecialFolder.System)
                ' Quote marks are stripped from the path and one pair put back around it, so a
                ' path with spaces still reaches msiexec as a single argument after /x.
                psi = New ProcessStartInfo(sPath + "\msiexec.exe", "/x """ + sFile.Replace("""", "") + """")
                Process.Start(psi)
                ' Process.Start does not wait for the uninstaller, and End stops the process at
                ' once, so InitializeComponent never runs on this path.
                Me.Close()
                Application.Exit()
                End 'To end the application - NOTE
            End If
        Next

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, so every control change here is posted with BeginInvoke and
    ''' executes later on the UI thread, in the order posted.
    ''' </summary>
    Private Sub bgwBatteryWarranty_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwBatteryWarranty.DoWork

        Dim lsFile_Warranty As String = Application.StartupPath + "\Warranty.xls"
        Dim lsAnalysis_Date As String = Microsoft.VisualBasic.Format(System.DateTime.Now, "dd/MM/yyyy")

        ' The base and displayed texts are made equal before the timer starts, so its first tick
        ' shows the base text with one dot.
        lsStatus_An = "Analyzing"
        lsStatusDisplay_An = lsStatus_An

        Me.BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), _
                                                                New Object() {tmrAnStatus, True})

        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), _
                       New Object() {msMain_Tools_Analysis, False})

        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), _
                       New Object() {tsMain_Analysis, False})

        ' Raising the counter first gives this run a fresh slot, so an earlier instance left
        ' visible after a success is not overwritten.
        giExcelObjCount += 1
        excelApp(giExcelObjCount) = CType(CreateObject("Excel.Application", ""), Excel.Application)
        excelApp(giExcelObjCount).Application.SheetsInNewWorkbook = 1

        excelApp(giExcelObjCount).Visible = False

        excelApp(giExcelObjCount).DisplayAlerts = False

        excelApp(giExcelObjCount).Workbooks.Open(Application.StartupPath + "\EMS Macro.xla")

        Dim bStatus As Boolean

        ' The macro is called by its module-qualified name with nine values in a fixed positional
        ' order that must match its parameter list; CBool turns the returned value into the
        ' success flag.
        bStatus = CBool(excelApp(giExcelObjCount).Run( _
                        "ModAnalysis.RDT_EMS_Battery_Warranty", gsSerialNumber, gsWarranty_SummaryMaster, _
                        gsWarranty_ErrorMaster, lsFile_Warranty, _
                        gsWarranty_CarNum, gsWarranty_CarType, gsWarranty_BatteryType, _
                        gsWarranty_EMSVer, lsAnalysis_Date))

        excelApp(giExcelObjCount).Workbooks("EMS Macro.xla").Close()

        Me.BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), _
                                                                New Object() {tmrAnStatus, False})

        lsStatusDisplay = ""
        lsStatusDisplay_An = lsStatusDisplay
        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), _
                       New Object() {tsslStatus, ""})


        ' Both branches bring the menus back; on success Excel is shown and left running for the
        ' user, while on failure the instance is quit.
        If bStatus Then
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), _
                       New Object() {msMain_Tools_Analysis, True})

            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), _
                       New Object() {tsMain_Analysis, True})

            excelApp(giExcelObjCount).Visible = True
            MsgBox("Analysis Succeeded")
        Else
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), _
                       New Object() {msMain_Tools_Analysis, True})

            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), _
                       New Object() {tsMain_Analysis, True})

            excelApp(giExcelObjCount).Quit()
            MsgBox("Analysis Failed - Module Exception Error")
        End If

    End Sub

    Private Sub msMain_Tools_Analysis_BatteryWarranty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Tools_Analysis_BatteryWarranty.Click

        dlgBatteryWarranty.ShowDialog()
        If Not dlgBatteryWarranty.bGo Then Exit Sub
        ' RunWorkerAsync throws InvalidOperationException when the worker is already running, so a
        ' busy worker gets a message instead.
        If bgwBatteryWarranty.IsBusy Then
            MsgBox("Analysis Tool is Busy, Try Later")
        Else
            bgwBatteryWarranty.RunWorkerAsync()
        End If

    End Sub

    Private Sub tmrStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStatus.Tick

        ' Each tick adds a dot until there are four, then drops back to one: X, X., X.., X...,
        ' X...., then X. again. If the displayed text matches none of these forms, it stays as it
        ' is and is sent again unchanged.
        If lsStatusDisplay = lsStatus Then
            lsStatusDisplay = lsStatus + "."

        ElseIf lsStatusDisplay = lsStatus + "." Then
            lsStatusDisplay = lsStatus + ".."

        ElseIf lsStatusDisplay = lsStatus + ".." Then
            lsStatusDisplay = lsStatus + "..."

        ElseIf lsStatusDisplay = lsStatus + "..." Then
            lsStatusDisplay = lsStatus + "...."

        ElseIf lsStatusDisplay = lsStatus + "...." Then
            lsStatusDisplay = lsStatus + "."
        End If
        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), _
                               New Object() {tsslStatus, lsStatusDisplay})

    End Sub

    ''' <summary>
    ''' Same cycle as tmrStatus_Tick, but for the analysis pair; both handlers write tsslStatus, so
    ''' while both timers run each overwrites the other's text.
    ''' </summary>
    Private Sub tmrAnStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAnStatus.Tick

        If lsStatusDisplay_An = lsStatus_An Then
            lsStatusDisplay_An = lsStatus_An + "."

        ElseIf lsStatusDisplay_An = lsStatus_An + "." Then
            lsStatusDisplay_An = lsStatus_An + ".."

        ElseIf lsStatusDisplay_An = lsStatus_An + ".." Then
            lsStatusDisplay_An = lsStatus_An + "..."

        ElseIf lsStatusDisplay_An = lsStatus_An + "..." Then
            lsStatusDisplay_An = lsStatus_An + "...."

        ElseIf lsStatusDisplay_An = lsStatus_An + "...." Then
            lsStatusDisplay_An = lsStatus_An + "."
        End If
        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), _
                               New Object() {tsslStatus, lsStatusDisplay_An})

    End Sub

End Class
