' Takes the first line of a log file and gathers the header values for an EMS analysis. It then
' passes them to an Excel add-in macro that runs the analysis. Analysis decodes a fixed-width
' header when the line begins with an eight-character marker, and checks it with a wrapping
' checksum over the car number and username. Otherwise it collects the same values through
' dlgAnalysis and the gsAnalysis_ globals. Both paths end in Analysis_Excel, which creates the
' Excel instance and drives the menu items, status timer and status label for the run, with UI
' changes posted through BeginInvoke. Monitor_Faults_Descriptions separately formats the cause and
' action text of the selected fault and shows dlgFaultDesc.
Imports System.IO
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the fourteen values Analysis_Excel needs for one file. On a header checksum mismatch,
    ''' a cancelled dialog or any exception, no analysis is run.
    ''' </summary>
    Sub Analysis(ByVal sFile_Analysis As String)
        Dim sRDTVer_Analysis As String
        Dim sCarNum_Analysis As String
        Dim sCarType_Analysis As String
        Dim sBattery_Analysis As String
        Dim sEMSSWVer_Analysis As String
        Dim sSocEocTheoCap_Analysis As String
        Dim sSocEodTheoCap_Analysis As String
        Dim sUOD_Analysis As String
        Dim sOdoDist_Analysis As String
        Dim sUsername_Analysis As String
        Dim sDataType_Analysis As String
        Dim sCycle_Analysis As String
        Dim sDate_Analysis As String
        Dim sYear_Analysis As String
        Dim sMonth_Analysis As String
        Dim sDay_Analysis As String
        Dim sChkSum_Analysis As String
        Dim iIndx As Integer
        Dim iIncIndx As Integer
        Dim iChkSum As Integer
        Dim srFile As StreamReader
        Dim s As String


        ' The decode loops build these fields by appending one character at a time, so each must
        ' start empty. The day, month and year fields are assigned whole and need no reset.
        sCarType_Analysis = ""
        sCarNum_Analysis = ""
        sBattery_Analysis = ""
        sEMSSWVer_Analysis = ""
        sSocEocTheoCap_Analysis = ""
        sSocEodTheoCap_Analysis = ""
        sUOD_Analysis = ""
        sOdoDist_Analysis = ""
        sDataType_Analysis = ""
        sCycle_Analysis = ""
        sChkSum_Analysis = ""
        sDate_Analysis = ""
        sRDTVer_Analysis = ""
        sUsername_Analysis = ""

        Try
            ' Only the first line is needed here, and the reader is closed before any dialog or
            ' Excel work starts.
            srFile = New StreamReader(sFile_Analysis)
            s = srFile.ReadLine
            srFile.Close()

            If s.Length > 0 Then
                ' The marker is compared as plain text and is not offset like the fields that
                ' follow it.
                If Mid(s, 1, 8) = "ZALBETOR" Then
                    'New Style Header
                    gbAnalysis_Live = True
                    ' Header fields start at character 9 and have fixed widths: version 2, car
                    ' number 12, car type 1, battery 1, EMS version 5, two capacities of 3 each,
                    ' distance unit 1, odometer 10, username 20, data type 1, cycle 5, day, month
                    ' and year 1 each, and checksum 3. If the first line is shorter than 78
                    ' characters, Asc fails on an empty Mid result and the Catch handles it.
                    iIndx = 9
                    ' Each field character is stored as its code plus 127. For example, codes 129
                    ' and 131 give version "2.4".
                    sRDTVer_Analysis = Asc(Mid(s, iIndx, 1)) - 127 & "." & Asc(Mid(s, iIndx + 1, 1)) - 127
                    iIndx = iIndx + 2

                    'Get Car Number
                    For iIncIndx = 0 To 11
                        ' Decoding character codes 128 to 137 this way gives the digits' control
                        ' codes, not the digits, so the car number is taken as whatever characters
                        ' the header holds after the offset.
                        sCarNum_Analysis = sCarNum_Analysis & Chr(Asc(Mid(s, iIndx + iIncIndx, 1)) - 127)
                    Next iIncIndx
                    iIndx = iIndx + 12

                    'Get Car Type
                    If Asc(Mid(s, iIndx, 1)) - 127 = 0 Then
                        sCarType_Analysis = "DC DRIVE"
                    Else
                        sCarType_Analysis = "AC DRIVE"
                    End If
                    iIndx = iIndx + 1

                    'Get Battery Type
                    If Asc(Mid(s, iIndx, 1)) - 127 = 0 Then
                        sBattery_Analysis = "CMP"
                    ElseIf Asc(Mid(s, iIndx, 1)) - 127 = 1 Then
                        sBattery_Analysis = "TROJAN"
                    Else
                        sBattery_Analysis = "EXIDE"
                    End If
                    iIndx = iIndx + 1

                    'Get EMS Version
                    For iIncIndx = 0 To 4
                        sEMSSWVer_Analysis = sEMSSWVer_Analysis & Chr(Asc(Mid(s, iIndx + iIncIndx, 1)) - 127)
                    Next iIncIndx
                    ' The five decoded characters must be decimal digits, or CInt throws into the
                    ' Catch. For example, "00123" becomes 123, then 1.23, stored back as text.
                    sEMSSWVer_Analysis = CInt(sEMSSWVer_Analysis) / 100
                    iIndx = iIndx + 5

                    'Get Battery Capacity Soc/Eoc
                    For iIncIndx = 0 To 2
                        sSocEocTheoCap_Analysis = sSocEocTheoCap_Analysis & Chr(Asc(Mid(s, iIndx + iIncIndx, 1)) - 127)
                    Next iIncIndx
                    ' CInt drops leading zeros, so "045" is passed on as "45".
                    sSocEocTheoCap_Analysis = CInt(sSocEocTheoCap_Analysis)
                    iIndx = iIndx + 3

                    'Get Battery Capacity Soc/Eod
                    For iIncIndx = 0 To 2
                        sSocEodTheoCap_Analysis = sSocEodTheoCap_Analysis & Chr(Asc(Mid(s, iIndx + iIncIndx, 1)) - 127)
                    Next iIncIndx
                    sSocEodTheoCap_Analysis = CInt(sSocEodTheoCap_Analysis)
                    iIndx = iIndx + 3

                    'Get Unit of Distance
                    If Asc(Mid(s, iIndx, 1)) - 127 = 0 Then
                        sUOD_Analysis = "KM"
                    Else
                        sUOD_Analysis = "MILE"
                    End If
                    iIndx = iIndx + 1

                    'Get Odometer Reading
                    For iIncIndx = 0 To 9
                        sOdoDist_Analysis = sOdoDist_Analysis & Chr(Asc(Mid(s, iIndx + iIncIndx, 1)) - 127)
                    Next iIncIndx
                    ' Ten digits can exceed the Integer range, in which case CInt raises an
                    ' overflow that the Catch reports as a failed analysis.
                    sOdoDist_Analysis = CInt(sOdoDist_Analysis)
                    iIndx = iIndx + 10

                    'Get Username
                    For iIncIndx = 0 To 19
                        sUsername_Analysis = sUsername_Analysis & Chr(Asc(Mid(s, iIndx + iIncIndx, 1)) - 127)
                    Next iIncIndx
                    iIndx = iIndx + 20

                    'Get Data Type
                    If (Asc(Mid(s, iIndx, 1)) - 127 = 10) Then
                        sDataType_Analysis = "CHARGEIDLE"
                    ElseIf (Asc(Mid(s, iIndx, 1)) - 127 = 11) Then
                        sDataType_Analysis = "DISCHARGEIDLE"
                    ElseIf (Asc(Mid(s, iIndx, 1)) - 127 = 20) Then
                        sDataType_Analysis = "CHARGE"
                    ElseIf (Asc(Mid(s, iIndx, 1)) - 127 = 21) Then
                        sDataType_Analysis = "EQUALIZE"
                    ElseIf (Asc(Mid(s, iIndx, 1)) - 127 = 30) Then
                        sDataType_Analysis = "DISCHARGE"
                    ElseIf (Asc(Mid(s, iIndx, 1)) - 127 = 40) Then
                        sDataType_Analysis = "SUMERR"
                    End If
                    iIndx = iIndx + 1

                    'Get Cycle
                    For iIncIndx = 0 To 4
                        sCycle_Analysis = sCycle_Analysis & Chr(Asc(Mid(s, iIndx + iIncIndx, 1)) - 127)
                    Next iIncIndx
                    sCycle_Analysis = CInt(sCycle_Analysis)
                    iIndx = iIndx + 5

                    'Get Day
                    sDay_Analysis = Asc(Mid(s, iIndx, 1)) - 127
                    ' A single decoded number such as 5 is padded to "05". Values of 10 or more
                    ' are left as they are.
                    Do While Len(sDay_Analysis) < 2
                        sDay_Analysis = "0" & sDay_Analysis
                    Loop
                    iIndx = iIndx + 1

                    'Get Month
                    sMonth_Analysis = Asc(Mid(s, iIndx, 1)) - 127
                    Do While Len(sMonth_Analysis) < 2
                        sMonth_Analysis = "0" & sMonth_Analysis
                    Loop
                    iIndx = iIndx + 1

                    'Get Year
                    sYear_Analysis = Asc(Mid(s, iIndx, 1)) - 127
                    Do While Len(sYear_Analysis) < 2
                        sYear_Analysis = "0" & sYear_Analysis
                    Loop
                    iIndx = iIndx + 1

                    'Save Date MM/DD/YY
                    sDate_Analysis = sMonth_Analysis & "/" & sDay_Analysis & "/" & sYear_Analysis

                    ' The last three header characters hold the expected checksum as decimal
                    ' digits, for example "042" for 42.
                    For iIncIndx = 0 To 2
                        sChkSum_Analysis = sChkSum_Analysis & Chr(Asc(Mid(s, iIndx + iIncIndx, 1)) - 127)
                    Next iIncIndx
                    ' The checksum text is turned into a number here and turned into one again at
                    ' the comparison below, so "042" and "42" both match 42.
                    sChkSum_Analysis = CInt(sChkSum_Analysis)
                    iIndx = iIndx + 3

                    'Check sum calculation NEW
                    iChkSum = 0
                    ' Sums the character codes of the decoded car number, then the username,
                    ' keeping the total below 256 by subtracting 256 whenever it would reach it.
                    ' For example, 250 plus 65 gives 59. This runs on the untrimmed fields, before
                    ' Analysis_Excel trims them.
                    For iIncIndx = 1 To 12
                        If (iChkSum + Asc(Mid(sCarNum_Analysis, iIncIndx, 1))) >= 256 Then
                            iChkSum = iChkSum + Asc(Mid(sCarNum_Analysis, iIncIndx, 1)) - 256
                        Else
                            iChkSum = iChkSum + Asc(Mid(sCarNum_Analysis, iIncIndx, 1))
                        End If
                    Next iIncIndx

                    ' The username continues the same running total, so the order of the two loops
                    ' does not change the result but both must cover exactly 12 and 20 characters.
                    For iIncIndx = 1 To 20
                        If (iChkSum + Asc(Mid(sUsername_Analysis, iIncIndx, 1))) >= 256 Then
                            iChkSum = iChkSum + Asc(Mid(sUsername_Analysis, iIncIndx, 1)) - 256
                        Else
                            iChkSum = iChkSum + Asc(Mid(sUsername_Analysis, iIncIndx, 1))
                        End If
                    Next iIncIndx

                    ' Both sides are compared as integers after a second conversion of the stored
                    ' checksum.
                    If iChkSum = CInt(sChkSum_Analysis) Then
                        Analysis_Excel(sFile_Analysis, sRDTVer_Analysis, sCarNum_Analysis, sCarType_Analysis, sBattery_Analysis, sEMSSWVer_Analysis, sSocEocTheoCap_Analysis, sSocEodTheoCap_Analysis, sUOD_Analysis, sOdoDist_Analysis, sUsername_Analysis, sDataType_Analysis, sCycle_Analysis, sDate_Analysis)
                    Else
                        ' Analysis_Excel has not run yet on this path, so only the menu items and
                        ' status label are reset before the message.
                        BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Tools_Analysis, True})
                        BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Analysis, True})
                        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), New Object() {tsslStatus, ""})
                        MsgBox("Analysis Failed - Header Checksum Error!")
                        Exit Sub
                    End If
                Else
                    ' A first line without the marker is treated as a terminal log, and the header
                    ' values come from the dialog path instead.
                    dlgAnalysis.ShowDialog()
                    ' bGo decides whether to go on; when it is not True the method returns without
                    ' touching the menus or status.
                    If dlgAnalysis.bGo = True Then

                        ' The values come from the gsAnalysis_ globals read after the dialog
                        ' closes. The version is fixed to "TERMINAL" and the cycle to "0", because
                        ' this kind of file has no header to supply them.
                        sCarNum_Analysis = gsAnalysis_CarNum
                        sRDTVer_Analysis = "TERMINAL"
                        sCarType_Analysis = gsAnalysis_CarType
                        sBattery_Analysis = gsAnalysis_BatteryType
                        sEMSSWVer_Analysis = gsAnalysis_EMSVer
                        sSocEocTheoCap_Analysis = gsAnalysis_eoclimit
                        sSocEodTheoCap_Analysis = gsAnalysis_eodlimit
                        sUOD_Analysis = gsAnalysis_UnitOfDistance
                        sOdoDist_Analysis = gsAnalysis_OdometerReading
                        sUsername_Analysis = gsAnalysis_Username
                        sDataType_Analysis = gsAnalysis_DataType
                        sCycle_Analysis = "0"
                        sDate_Analysis = gsAnalysis_Date
                        sUsername_Analysis = gsAnalysis_Username

                        Analysis_Excel(sFile_Analysis, sRDTVer_Analysis, sCarNum_Analysis, sCarType_Analysis, sBattery_Analysis, sEMSSWVer_Analysis, sSocEocTheoCap_Analysis, sSocEodTheoCap_Analysis, sUOD_Analysis, sOdoDist_Analysis, sUsername_Analysis, sDataType_Analysis, sCycle_Analysis, sDate_Analysis)
                    Else : Exit Sub
                    End If
                End If
            Else
                ' An empty first line takes the same dialog path as a line without the marker.
                dlgAnalysis.ShowDialog()
                If dlgAnalysis.bGo = True Then

                    sCarNum_Analysis = gsAnalysis_CarNum
                    sRDTVer_Analysis = "TERMINAL"
                    sCarType_Analysis = gsAnalysis_CarType
                    sBattery_Analysis = gsAnalysis_BatteryType
                    sEMSSWVer_Analysis = gsAnalysis_EMSVer
                    sSocEocTheoCap_Analysis = gsAnalysis_eoclimit
                    sSocEodTheoCap_Analysis = gsAnalysis_eodlimit
                    sUOD_Analysis = gsAnalysis_UnitOfDistance
                    sOdoDist_Analysis = gsAnalysis_OdometerReading
                    sUsername_Analysis = gsAnalysis_Username
                    sDataType_Analysis = gsAnalysis_DataType
                    sCycle_Analysis = "0"
                    sDate_Analysis = gsAnalysis_Date
                    sUsername_Analysis = gsAnalysis_Username
                    Analysis_Excel(sFile_Analysis, sRDTVer_Analysis, sCarNum_Analysis, sCarType_Analysis, sBattery_Analysis, sEMSSWVer_Analysis, sSocEocTheoCap_Analysis, sSocEodTheoCap_Analysis, sUOD_Analysis, sOdoDist_Analysis, sUsername_Analysis, sDataType_Analysis, sCycle_Analysis, sDate_Analysis)
                Else : Exit Sub
                End If
            End If

        Catch exp As Exception
            ' Any exception here, including one raised in Analysis_Excel, stops the Analyzing
            ' status, re-enables the Analysis menu items and clears the status. These updates are
            ' posted to the form's thread with BeginInvoke.
            BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), New Object() {tmrAnStatus, False})
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Tools_Analysis, True})
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Analysis, True})
            BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), New Object() {tsslStatus, ""})
            MsgBox("Analysis Failed - " & exp.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Runs one analysis in a new, hidden Excel instance through the add-in macro. Before it
    ''' starts, it sets the Analyzing status, starts tmrAnStatus and disables both Analysis menu
    ''' items. Afterwards it undoes these whatever the outcome, and on success it keeps Excel open
    ''' for the user. An exception here propagates to the Catch in Analysis.
    ''' </summary>
    Sub Analysis_Excel(ByVal sFile_Analysis As String, ByVal sRDTVer_Analysis As String, ByVal sCarNum_Analysis As String, ByVal sCarType_Analysis As String, ByVal sBattery_Analysis As String, _
                       ByVal sEMSSWVer_Analysis As String, ByVal sSocEocTheoCap_Analysis As String, ByVal sSocEodTheoCap_Analysis As String, ByVal sUOD_Analysis As String, _
                        ByVal sOdoDist_Analysis As String, ByVal sUsername_Analysis As String, ByVal sDataType_Analysis As String, ByVal sCycle_Analysis As String, ByVal sDate_Analysis As String)

        Dim bAna As Boolean
        lsStatus_An = "Analyzing"
        lsStatusDisplay_An = lsStatus_An
        BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), New Object() {tmrAnStatus, True})
        BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Tools_Analysis, False})
        BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Analysis, False}) 'Disable Analysis Menu

        ' Strips the padding spaces of the fixed-width header fields before they reach the macro.
        sCarNum_Analysis = Trim(sCarNum_Analysis)
        sUsername_Analysis = Trim(sUsername_Analysis)

        ' Each run takes the next slot of excelApp, so earlier instances left open after a success
        ' stay referenced in their own slots.
        giExcelObjCount = giExcelObjCount + 1

        ' Excel is created by ProgID at run time, which requires Excel to be installed on the
        ' machine running the analysis.
        excelApp(giExcelObjCount) = CType(CreateObject("Excel.Application"), Excel.Application)
        ' This limits any workbook the macro creates to a single sheet. DisplayAlerts off keeps
        ' Excel prompts from blocking the hidden instance.
        excelApp(giExcelObjCount).Application.SheetsInNewWorkbook = 1
        excelApp(giExcelObjCount).Visible = False
        excelApp(giExcelObjCount).DisplayAlerts = False
        ' The add-in is loaded from the application's startup folder, so it must be deployed next
        ' to the executable.
        excelApp(giExcelObjCount).Workbooks.Open(Application.StartupPath & "\EMS Macro.xla")

        ' The argument order must match the macro's parameter list, with gsSerialNumber first. Its
        ' return value is converted to Boolean and decides success.
        bAna = excelApp(giExcelObjCount).Run("ModAnalysis.RDT_EMS_Analysis", gsSerialNumber, sFile_Analysis, sRDTVer_Analysis, sCarNum_Analysis, sCarType_Analysis, sBattery_Analysis, sEMSSWVer_Analysis, sSocEocTheoCap_Analysis, sSocEodTheoCap_Analysis, sUOD_Analysis, sOdoDist_Analysis, sUsername_Analysis, sDataType_Analysis, sCycle_Analysis, sDate_Analysis)
        ' Only the add-in workbook is closed, and whatever the macro opened stays in the instance.
        excelApp(giExcelObjCount).Workbooks("EMS Macro.xla").close()

        ' Stops the status timer started above and blanks both status display strings and the
        ' label.
        BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), New Object() {tmrAnStatus, False})
        lsStatusDisplay = ""
        lsStatusDisplay_An = lsStatusDisplay

        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), New Object() {tsslStatus, ""})

        ' On success the hidden instance is made visible with its results, and the program does
        ' not quit it. On failure Quit ends that instance.
        If bAna = True Then
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Tools_Analysis, True})
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Analysis, True})  'Enable Analysis Menu

            excelApp(giExcelObjCount).Visible = True
            MsgBox("Analysis Succeeded")
        Else
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Tools_Analysis, True})
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Analysis, True}) 'Enable Analysis Menu

            excelApp(giExcelObjCount).Quit()

            MsgBox("Analysis Failed - Module Exception Error")

        End If

    End Sub
    ''' <summary>
    ''' Looks up gsFaultSelected in gsExcelFaults and builds gsFaultCauses and gsFaultActions from
    ''' the matching cause and action entries. It then shows dlgFaultDesc only if a match was found.
    ''' </summary>
    Sub Monitor_Faults_Descriptions()
        Dim bFlag As Boolean
        Dim iIncIndx As Integer
        Dim iPos As Integer
        Dim sPrevChar As String = ""

        bFlag = False
        gsFaultCauses = ""
        gsFaultActions = ""

        Try
            ' With no faults loaded, the text stays empty and no dialog is shown.
            If giTotNoOfFaults > 0 Then
                For iIncIndx = 0 To giTotNoOfFaults - 1
                    ' An exception on one table entry is ignored, and the scan moves on to the
                    ' next entry.
                    Try
                        ' Every matching entry is processed, so duplicate fault names append their
                        ' text one after another.
                        If gsFaultSelected = gsExcelFaults(iIncIndx) Then                    'Compare strings
                            For iPos = 1 To Len(gsExcelCauses(iIncIndx))
                                ' Drops characters below code 32, collapses runs of spaces to one
                                ' and turns "$" into a blank line. "$" counts as a space, so a
                                ' space right after it is dropped. For example, "A  B$ C" becomes
                                ' "A B", two line breaks, then "C".
                                If Asc(Mid(gsExcelCauses(iIncIndx), iPos, 1)) >= 32 Then
                                    If (sPrevChar = " " And Mid(gsExcelCauses(iIncIndx), iPos, 1) = " ") Then
                                        'do nothing
                                    ElseIf Mid(gsExcelCauses(iIncIndx), iPos, 1) = "$" Then
                                        gsFaultCauses = gsFaultCauses & vbNewLine & vbNewLine
                                    Else
                                        gsFaultCauses = gsFaultCauses & Mid(gsExcelCauses(iIncIndx), iPos, 1)
                                    End If
                                    If Mid(gsExcelCauses(iIncIndx), iPos, 1) = "$" Then
                                        sPrevChar = " "
                                    Else
                                        sPrevChar = Mid(gsExcelCauses(iIncIndx), iPos, 1)
                                    End If
                                End If
                            Next iPos

                            ' Clears the previous character so that a space ending the causes does
                            ' not swallow a leading space of the actions.
                            sPrevChar = ""

                            ' The actions text is cleaned by the same rules as the causes.
                            For iPos = 1 To Len(gsExcelActions(iIncIndx))
                                If Asc(Mid(gsExcelActions(iIncIndx), iPos, 1)) >= 32 Then
                                    If (sPrevChar = " " And Mid(gsExcelActions(iIncIndx), iPos, 1) = " ") Then
                                        'do nothing
                                    ElseIf Mid(gsExcelActions(iIncIndx), iPos, 1) = "$" Then
                                        gsFaultActions = gsFaultActions & vbNewLine & vbNewLine
                                    Else
                                        gsFaultActions = gsFaultActions & Mid(gsExcelActions(iIncIndx), iPos, 1)
                                    End If
                                    If Mid(gsExcelActions(iIncIndx), iPos, 1) = "$" Then
                                        sPrevChar = " "
                                    Else
                                        sPrevChar = Mid(gsExcelActions(iIncIndx), iPos, 1)
                                    End If
                                End If
                            Next iPos
                            ' Marks that at least one entry matched, which is what allows the
                            ' dialog to open.
                            bFlag = True
                        End If
                    Catch exc As Exception
                    End Try
                Next iIncIndx
            End If

            ' The dialog reads the built text, so it is shown only after both strings are
            ' complete.
            If bFlag = True Then
                dlgFaultDesc.ShowDialog()
            End If

        Catch exp As Exception
            ' This outer handler covers only errors outside the per-entry loop, such as those
            ' raised while showing the dialog.
            MsgBox(exp.Message)
        End Try

    End Sub

End Class
