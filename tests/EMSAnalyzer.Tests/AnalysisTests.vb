Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports EMS_Analyzer
Imports Xunit

' Fault descriptions from Faults.xls and the analysis jobs that run the add-in's macros. The Excel
' stand-in writes each macro run as one line to standard output, which these tests capture.
Public Class AnalysisTests
    Implements IDisposable

    ''' <summary>
    ''' The main form's default instance, which every test drives; Dispose sets that instance to
    ''' Nothing, so the next test's constructor gets a newly created form.
    ''' </summary>
    Private ReadOnly f As frmMain
    ''' <summary>
    ''' Console output is redirected here in the constructor, so the line a macro run writes lands
    ''' in this writer; tests compare its whole text, and any other console write during a test
    ''' would break the equality.
    ''' </summary>
    Private ReadOnly Output As New StringWriter()
    ''' <summary>
    ''' Captured when the fields initialise, which is before the constructor calls SetOut, so
    ''' Dispose can put the real console back.
    ''' </summary>
    Private ReadOnly OldOut As TextWriter = Console.Out
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' A per-process folder under the temp path for the files the tests write; Dispose does not
    ''' delete it.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "AnalysisTests-" & System.Diagnostics.Process.GetCurrentProcess().Id)
    ''' <summary>
    ''' Kept in a field so Dispose can stop it; a timer left running would keep handing actions to
    ''' the next test's forms.
    ''' </summary>
    Private Answerer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Order matters: the shipped files are placed before the form is first touched, because its
    ''' load reads them, and the console is redirected before Show so anything written during load
    ''' is captured too.
    ''' </summary>
    Public Sub New()
        PlaceShippedFiles()
        Directory.CreateDirectory(Dir)
        Console.SetOut(Output)
        f = EMS_Analyzer.My.MyProject.Forms.frmMain
        f.Show()
        ' Lets the load and first paint messages from Show run before the test body starts.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Answerer IsNot Nothing Then Answerer.Dispose()
        Console.SetOut(OldOut)
        ' Assigning Nothing to a My.Forms default instance disposes that form; the next access
        ' then creates a fresh one.
        EMS_Analyzer.My.MyProject.Forms.frmMain = Nothing
    End Sub

    ' Answers the modal windows the program opens, in order: each action gets the next one shown.
    ' A message box's text is kept in Messages.
    Private Sub Answer(ParamArray actions() As Action(Of Form))
        Dim queue As New Queue(Of Action(Of Form))(actions)
        ' Each visible form is handled once; without this set, the 50 ms timer would hand the same
        ' open dialog the next queued action on every tick.
        Dim seen As New HashSet(Of Form)
        ' A Windows Forms timer ticks on the UI thread, and it keeps ticking inside the message
        ' loop of a modal ShowDialog, which is how it reaches dialogs the code under test blocks
        ' on.
        Answerer = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Answerer.Tick,
            Sub()
                ' Iterates over a snapshot, because the actions close forms and change OpenForms
                ' during the loop.
                For Each fm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If fm Is f OrElse Not fm.Visible OrElse Not seen.Add(fm) Then Continue For
                    ' A dialog shown again counts as a new one.
                    AddHandler fm.VisibleChanged, Sub() seen.Remove(fm)
                    ' Messages therefore holds the message box texts in the order the boxes
                    ' appeared, read from the box form's non-public msgbox_text field.
                    If fm.GetType().Name = "MessageBoxForm" Then Messages.Add(CStr(fm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(fm)))
                    ' With the queue spent, a new dialog is noted but left open, and Pump then
                    ' waits out its full 20 seconds because more than one form stays open.
                    If queue.Count > 0 Then queue.Dequeue()(fm)
                Next
            End Sub
        Answerer.Start()
    End Sub

    ''' <summary>
    ''' The DialogResult is posted, so it is set after the tick handler returns; setting it on a
    ''' modal form ends its ShowDialog with that result, OK by default.
    ''' </summary>
    Private Shared Function Closing(Optional result As DialogResult = DialogResult.OK) As Action(Of Form)
        Return Sub(fm) fm.BeginInvoke(New MethodInvoker(Sub() fm.DialogResult = result))
    End Function

    ' Types a path into an open-file dialog and presses its Open button.
    Private Shared Function Picking(sFile As String) As Action(Of Form)
        Return Sub(fm)
                   ' A breadth-first walk of the dialog's control tree; it stops with the first
                   ' editable drop-down combo box at the head of the queue, and that box takes the
                   ' typed path.
                   Dim boxes As New Queue(Of Control)({fm})
                   Do Until TypeOf boxes.Peek() Is ComboBox AndAlso CType(boxes.Peek(), ComboBox).DropDownStyle = ComboBoxStyle.DropDown
                       For Each c As Control In boxes.Dequeue().Controls
                           boxes.Enqueue(c)
                       Next
                   Loop
                   ' Posted so that the typing and the click run after the tick ends; the click
                   ' may start work that blocks in further modal loops.
                   fm.BeginInvoke(New MethodInvoker(Sub()
                                                        boxes.Peek().Text = sFile
                                                        ' The dialog's AcceptButton is its Open button, so
                                                        ' clicking it accepts the typed path.
                                                        CType(fm.AcceptButton, Button).PerformClick()
                                                    End Sub))
               End Sub
    End Function

    ''' <summary>
    ''' Runs the message loop until the worker is idle and only the main form is open, or until 20
    ''' seconds pass, so completion handlers and the message boxes they raise get answered before
    ''' the asserts.
    ''' </summary>
    Private Shared Sub Pump(worker As System.ComponentModel.BackgroundWorker)
        Dim tEnd As DateTime = DateTime.Now.AddSeconds(20)
        Do
            Application.DoEvents()
            Thread.Sleep(20)
        Loop While (worker.IsBusy OrElse Application.OpenForms.Count > 1) AndAlso DateTime.Now < tEnd
        ' One last pass runs anything posted just before the loop ended, such as a completion
        ' handler's final UI updates.
        Application.DoEvents()
    End Sub

    ' A download header as the Monitor tab writes it, followed by one log line.
    Private Function HeaderFile(sName As String) As String
        ' These globals are what Monitor_Download_Header encodes, and Expected repeats the same
        ' values, so a change to one must be matched in the other.
        gsCarNum = "R21-0042" : gsCarType = "AC DRIVE" : gsBatteryType = "TROJAN" : gsngEMSVer = 1.5
        gseoclimit = "80" : gseodlimit = "20" : gsUnitforDistance = "MILE" : gsState = "CHARGE" : gsParam(2) = "123"
        Dim sFile As String = Path.Combine(Dir, sName)
        File.WriteAllText(sFile, f.Monitor_Download_Header() & "log line" & vbCrLf)
        Return sFile
    End Function

    ''' <summary>
    ''' Rebuilds the one line the macro run writes for a HeaderFile header: the serial number, the
    ''' path, the decoded header fields in order, and today's date as MM/dd/yy in the invariant
    ''' culture.
    ''' </summary>
    Private Function Expected(sFile As String) As String
        Return "ModAnalysis.RDT_EMS_Analysis(""" & gsSerialNumber & """, """ & sFile & """, ""1.0"", ""R21-0042"", ""AC DRIVE"", ""TROJAN"", ""1.5"", ""80"", ""20"", ""MILE"", ""0"", """", ""CHARGE"", ""123"", """ &
               Now.ToString("MM/dd/yy", Globalization.CultureInfo.InvariantCulture) & """)" & Environment.NewLine
    End Function

    <Fact>
    Public Sub FaultDescriptions_LoadedAtStart_ClickShowsCausesAndActions()
        ' The count and names come from the shipped Faults.xls, read when the form loaded in the
        ' constructor.
        Assert.Equal(33, giTotNoOfFaults)
        Assert.Equal("Charge Time Out", gsExcelFaults(21))
        Dim sShown As String = ""
        ' The fault dialog's three texts are copied before it is closed, because the asserts run
        ' after it is gone.
        Answer(Sub(fm)
                   Dim d As dlgFaultDesc = CType(fm, dlgFaultDesc)
                   sShown = d.lblFault.Text & "|" & d.tbCauses.Text & "|" & d.tbActions.Text
                   Closing()(fm)
               End Sub)
        f.lbFaults.Items.Add("Charge Time Out")
        f.lbFaults.SelectedIndex = 0
        ' The click handler is private, so it is called by reflection with the list as sender; the
        ' list item is added and selected first because the handler reads the selection.
        GetType(frmMain).GetMethod("lbFaults_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.lbFaults, EventArgs.Empty})
        Assert.Equal("Charge Time Out|Charge did not finish within its time limit." & vbCrLf & vbCrLf & "Weak battery or low charger output.|" &
                     "Check the charger output." & vbCrLf & vbCrLf & "Run a capacity test on the battery.", sShown)
    End Sub

    <Fact>
    Public Sub FaultDescriptions_DollarMakesParagraph_SpacesCollapse_ControlCharsDropped()
        ' Replaces the loaded table with two entries; the fault, cause and action arrays are
        ' parallel, matched by index.
        giTotNoOfFaults = 2
        gsExcelFaults = {"F", "G"}
        ' Worked example: "A$ B  C<tab>D " gives "A", a blank-line break, then "B CD ": the space
        ' right after the $ is lost, the double space becomes one, the tab is dropped, and the
        ' trailing space stays.
        gsExcelCauses = {"A$ B  C" & vbTab & "D ", "x"}
        ' " X  Y$" gives " X Y" and a break: a leading space at the very start survives, and a $
        ' at the end still adds the blank line.
        gsExcelActions = {" X  Y$", "y"}
        ' Closes the fault dialog that Monitor_Faults_Descriptions shows.
        Answer(Closing())
        gsFaultSelected = "F"
        f.Monitor_Faults_Descriptions()
        Assert.Equal("A" & vbCrLf & vbCrLf & "B CD ", gsFaultCauses)
        Assert.Equal(" X Y" & vbCrLf & vbCrLf, gsFaultActions)
        ' A name that is not in the table shows nothing.
        gsFaultSelected = "H"
        f.Monitor_Faults_Descriptions()
        Assert.Equal("", gsFaultCauses)
    End Sub


    <Fact>
    Public Sub TxtToXls_HeaderFile_RunsMacroWithDecodedValues()
        Dim sFile As String = HeaderFile("header.txt")
        ' The first action fills in the open-file dialog; the second closes the success box raised
        ' after the worker finishes.
        Answer(Picking(sFile), Closing())
        ' The menu only starts the job on bgwAnalysis, so Pump must run before anything can be
        ' asserted.
        f.msMain_Tools_Analysis_TxttoXls.PerformClick()
        Pump(f.bgwAnalysis)
        Assert.Equal(Expected(sFile), Output.ToString())
        Assert.Equal({"Analysis Succeeded"}, Messages)
    End Sub

    <Fact>
    Public Sub Analysis_SummaryErrorHeader_DecodesItsFields()
        ' The slot that carries gsState for a Monitor header carries "SUMERR" here, and the
        ' odometer and engineer fill the two slots that a Monitor header leaves as "0" and "".
        gsCarNum = "R7" : gsCarType = "DC DRIVE" : gsBatteryType = "CMP" : gsngEMSVer = 2.25 : gseoclimit = "5" : gseodlimit = "95"
        gsUnitforDistance = "KM" : gsOdometerReading = "4567" : gsEngineerTechnician = "J Smith" : gsParam(2) = "7"
        Dim sFile As String = Path.Combine(Dir, "sumerr.txt")
        File.WriteAllText(sFile, f.SummaryError_Download_Header() & "log line" & vbCrLf)
        Answer(Closing())
        ' Analysis is called directly and runs the macro before returning, so no Pump is needed
        ' before reading Output.
        f.Analysis(sFile)
        Assert.Equal("ModAnalysis.RDT_EMS_Analysis(""" & gsSerialNumber & """, """ & sFile & """, ""1.0"", ""R7"", ""DC DRIVE"", ""CMP"", ""2.25"", ""5"", ""95"", ""KM"", ""4567"", ""J Smith"", ""SUMERR"", ""7"", """ &
                     Now.ToString("MM/dd/yy", Globalization.CultureInfo.InvariantCulture) & """)" & Environment.NewLine, Output.ToString())
    End Sub

    <Fact>
    Public Sub Analysis_ChecksumMismatchOrShortHeader_FailsWithoutRunningMacro()
        Dim sFile As String = HeaderFile("bad.txt")
        Dim s As String = File.ReadAllText(sFile)
        ' One Closing for each of the two failure boxes.
        Answer(Closing(), Closing())
        ' The checksum's last digit changed.
        File.WriteAllText(sFile, s.Substring(0, 77) & Chr(Asc(s(77)) Xor 1) & s.Substring(78))
        f.Analysis(sFile)
        ' Keeps only 40 characters, too short for a full header; the assert checks only the common
        ' prefix of its failure message.
        File.WriteAllText(sFile, s.Substring(0, 40))
        f.Analysis(sFile)
        Application.DoEvents()
        Assert.Equal("", Output.ToString())
        Assert.Equal("Analysis Failed - Header Checksum Error!", Messages(0))
        Assert.StartsWith("Analysis Failed - ", Messages(1))
        ' Both Analysis entry points must be enabled again after a failed run.
        Assert.True(f.msMain_Tools_Analysis.Enabled AndAlso f.tsMain_Analysis.Enabled)
    End Sub

    <Fact>
    Public Sub TxtToXls_NoHeader_AsksInDlgAnalysis_RefusesEmptyCarNum()
        Dim sFile As String = Path.Combine(Dir, "plain.txt")
        ' A file with no header, so the program asks for the car details in dlgAnalysis instead.
        File.WriteAllText(sFile, "log line" & vbCrLf)
        Answer(Picking(sFile),
               Sub(fm)
                   Dim d As dlgAnalysis = CType(fm, dlgAnalysis)
                   ' The first OK click, with the car number empty, blocks in the "Enter Car Num!"
                   ' box's modal loop until the third queued action closes it; only then is the
                   ' number filled in and OK clicked again.
                   d.BeginInvoke(New MethodInvoker(Sub()
                                                       d.tbCarNum.Text = ""
                                                       d.btnOK.PerformClick()
                                                       d.tbCarNum.Text = "R99"
                                                       d.btnOK.PerformClick()
                                                   End Sub))
               End Sub, Closing(), Closing())
        f.tsMain_Analysis_TxtToXls.PerformClick()
        Pump(f.bgwAnalysis)
        Assert.Equal({"Enter Car Num!", "Analysis Succeeded"}, Messages)
        ' Without a header, "TERMINAL" takes the slot that holds "1.0" for a header file, and the
        ' car type falls back to the current global.
        Assert.StartsWith("ModAnalysis.RDT_EMS_Analysis(""" & gsSerialNumber & """, """ & sFile & """, ""TERMINAL"", ""R99"", """ & gsCarType & """", Output.ToString())
        Assert.Contains("""NONAME"", ""CHARGE"", ""0"",", Output.ToString())
    End Sub

    <Fact>
    Public Sub StopDownload_YesToAnalyze_AnalyzesTheFileJustWritten()
        Dim sFile As String = HeaderFile("download.txt")
        gsDownload_Monitor_File = sFile
        ' Yes answers the "Do you want to analyze?" question; Closing then closes the success box.
        Answer(Closing(DialogResult.Yes), Closing())
        f.StopDownload()
        Pump(f.bgwAnalysis)
        Assert.Equal({"Do you want to analyze?", "Analysis Succeeded"}, Messages)
        Assert.Equal(Expected(sFile), Output.ToString())
    End Sub

    <Fact>
    Public Sub BatteryWarranty_RefusesEmptyMaster_ThenRunsMacroWithPickedMasters()
        Dim sSummary As String = Path.Combine(Dir, "summary.xls")
        Dim sError As String = Path.Combine(Dir, "error.xls")
        ' Empty files are enough, since only their paths are picked and passed on.
        File.WriteAllText(sSummary, "") : File.WriteAllText(sError, "")
        ' The first OK click, with no master chosen, raises the refusal box for the next Closing;
        ' each Browse button then opens a file dialog that takes the next Picking, in queue order.
        Answer(Sub(fm)
                   Dim d As dlgBatteryWarranty = CType(fm, dlgBatteryWarranty)
                   d.BeginInvoke(New MethodInvoker(Sub()
                                                       d.btnOK.PerformClick()
                                                       d.btnSummaryMasterBrowse.PerformClick()
                                                       d.btnErrorMasterBrowse.PerformClick()
                                                       d.btnOK.PerformClick()
                                                   End Sub))
               End Sub, Closing(), Picking(sSummary), Picking(sError), Closing())
        f.tsMain_Analysis_BatteryWarranty.PerformClick()
        ' Battery warranty runs on its own worker, so that is the one pumped.
        Pump(f.bgwBatteryWarranty)
        Assert.Equal({"Select Summary Master!", "Analysis Succeeded"}, Messages)
        Assert.StartsWith("ModAnalysis.RDT_EMS_Battery_Warranty(""" & gsSerialNumber & """, """ & sSummary & """, """ & sError & """, """, Output.ToString())
        Assert.Contains("""R21"", """ & gsCarType & """", Output.ToString())
    End Sub

    ' Where the macro runs, notes the status text and the Analysis menus as the user sees them.
    Private Class Watching
        Inherits StringWriter
        ''' <summary>
        ''' The watched form; WriteLine is called on the worker thread, so every read of the form's
        ''' controls goes through Invoke.
        ''' </summary>
        Public Form As frmMain
        Public ReadOnly Seen As New HashSet(Of String)
        ''' <summary>
        ''' Holds the worker inside its macro call for about three seconds, 30 samples at 100 ms,
        ''' long enough to catch several frames of the status animation.
        ''' </summary>
        Public Overrides Sub WriteLine(value As String)
            For i As Integer = 1 To 30
                ' Each sample is status text, menu enabled and toolbar enabled, joined by "|"; the
                ' set keeps only the distinct combinations.
                Seen.Add(CStr(Form.Invoke(New Func(Of String)(Function() Form.tsslStatus.Text & "|" & Form.msMain_Tools_Analysis.Enabled & "|" & Form.tsMain_Analysis.Enabled))))
                Thread.Sleep(100)
            Next
        End Sub
    End Class

    <Fact>
    Public Sub Analysis_WhileMacroRuns_StatusCyclesAnalyzingAndMenusAreDisabled()
        Dim w As New Watching With {.Form = f}
        ' The watcher replaces Output as the console, so this test makes no assertion on the
        ' written line; Dispose still restores the old console.
        Console.SetOut(w)
        gsFile_Analysis = HeaderFile("status.txt")
        Answer(Closing())
        ' Starts the worker directly, skipping the file pick, so gsFile_Analysis must be set
        ' before this.
        f.bgwAnalysis.RunWorkerAsync()
        Pump(f.bgwAnalysis)
        Assert.Contains("Analyzing.|False|False", w.Seen)
        Assert.Contains("Analyzing....|False|False", w.Seen)
        ' After completion, both menus are back on and the status text is cleared.
        Assert.True(f.msMain_Tools_Analysis.Enabled AndAlso f.tsMain_Analysis.Enabled AndAlso f.tsslStatus.Text = "")
    End Sub

End Class
