' Turns each line the EMS unit sends back into progress through the active request, resets the
' menus, toolbar and tabs when the link drops, and sets the battery voltage plot colours.
' EMS_Functions reads shared state: the reply text in gsEMS, its split fields in gsParam and
' giEMSParmsCount, and a set of mode flags of which the ElseIf chain serves only the first that is
' set. Most modes take two calls. The command's echo sets gbResponse, and the next line is then
' judged as the reply. UI changes go through BeginInvoke so they run on the form's thread.
Imports System.IO 'Add in Imports references
Imports System.Threading
Imports System.Resources
Imports Microsoft.Win32
Imports System.Drawing.Color
Imports System.ComponentModel
Imports EMS_Analyzer.ModAPI
Imports EMS_Analyzer.clsACT

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Shared Variables"

#End Region 'Shared Variables

#Region "EMS Functions"

    ''' <summary>
    ''' Called once per received line. giTimeCount is reset to 0 whenever a line moves a request
    ''' forward.
    ''' </summary>
    Public Sub EMS_Functions()

        ' Lines with more than 27 fields are the periodic broadcast; only they may start a pending
        ' command write or refresh the Monitor tab.
        If giEMSParmsCount > 27 Then    'must make sure that no undesirable reporting occur and take to action that is not intended

            If gbCommand Then
                ' In the combined mode each broadcast is also passed to the download routine.
                ' giSumErr counts the broadcasts: from 0 it becomes 1, then 2, and the write
                ' starts on the third line.
                If gsFunction = "Summary and Error" Then

                    SummaryError_Download_spEmsConnected()

                    If giSumErr = 2 Then 'just for first time after connection

                        giSumErr = 0    'reset the flag
                        gbCommand = False
                        ' Clearing gbCommand first stops the next broadcast from starting the
                        ' write worker a second time.
                        bgwspEMS_Write.RunWorkerAsync()

                    Else
                        giSumErr = giSumErr + 1
                    End If

                Else
                    gbCommand = False
                    bgwspEMS_Write.RunWorkerAsync()

                End If

            End If


            If gbMonitor Then

                giTimeCount = 0
                Monitor_spEmsConnected_Update()

            End If
        End If

        If gbReadVehicleInformation Then

            ' The reply is checked before the echo below. If the order were swapped, the echo
            ' would set gbResponse and then be judged as its own reply in the same call.
            If gbResponse Then
                gbResponse = False

                ' A vehicle information reply is valid only with exactly 26 fields; any other
                ' count is reported as a failed read.
                If giEMSParmsCount = 26 Then
                    giTimeCount = 0
                    ' When connected, a read fills the arrays and text boxes. Before that, the
                    ' first valid reply only records the unit's identity and sets gbConnected_VI
                    ' so this happens once.
                    If gbConnected Then

                        VehicleInformation_Arrays_Update()
                        VehicleInformation_TextBoxes_Update()

                        If Not bgwVehicleInformation.IsBusy Then bgwVehicleInformation.RunWorkerAsync()

                        Timeout(gsFunction & " - Read - Request succeeded")

                    ElseIf Not gbConnected_VI Then
                        gbConnected_VI = True

                        ' A car number that fails validation becomes "UNTITLED". In that case
                        ' gsEMSSerNum is not assigned and keeps its earlier value.
                        If CarNum_Validate(gsParam(0)) Then
                            gsCarNum = Trim(gsParam(0))
                            gsEMSSerNum = Trim(gsParam(7))
                        Else
                            gsCarNum = "UNTITLED"

                        End If


                        If IsNumeric(gsParam(9)) Then
                            ' The version is held in hundredths, so a raw field of 215 becomes
                            ' 2.15. A field that is not numeric gives 0.
                            gsngEMSVer = Format(CInt(gsParam(9)) / 100, "0.00")

                        Else
                            gsngEMSVer = 0
                        End If

                        Timeout("")
                    End If

                Else
                    If gbConnected Then
                        Timeout(gsFunction & " - Read - Request failed")
                    Else
                        Timeout("")
                    End If
                End If
            End If

            ' The echo of the read command arms gbResponse so that the next line is taken as the
            ' data reply, and it starts the status animation timer.
            If gsEMS = "$RVI" Then
                giTimeCount = 0
                gbResponse = True
                If gbConnected Then
                    lsStatus = gsFunction & " - Reading"
                    lsStatusDisplay = lsStatus & "...."
                    Me.BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrStatus, True)

                End If
            End If

        ElseIf gbWriteVehicleInformation Then

            If gbResponse Then

                gbResponse = False


                ' Success means the unit answered with this exact fixed string. The values that
                ' were written then become the current car number and version, and the status bar
                ' labels change only if the values differ.
                If gsEMS = "$$$$$$$$$$$$$$$$$$$$$$$$$$$$$" Then

                    If Not gsCarNum = gsCarNumToBe Then
                        gsCarNum = gsCarNumToBe
                        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslCommunication, "Connected to " & gsCarNum)
                    End If

                    If Not gsngEMSVer = gsngEMSVerToBe Then
                        gsngEMSVer = gsngEMSVerToBe 'gsngEMSVerToBe can come from EMS or live
                        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslEMSVer, CStr(gsngEMSVer))
                    End If

                    Timeout(gsFunction & " - Write - Request succeeded")

                Else
                    Timeout(gsFunction & " - Write - Request failed")
                End If

            End If

            If gsEMS = "$WVI" Then
                giTimeCount = 0
                gbResponse = True

                lsStatus = gsFunction & " - Writing"
                lsStatusDisplay = lsStatus & "...."
                Me.BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrStatus, True)

            End If

        ElseIf gbReadCalibration Then

            If gbResponse Then
                gbResponse = False

                ' A calibration reply must have exactly 17 fields.
                If giEMSParmsCount = 17 Then
                    giTimeCount = 0

                    Calibration_Arrays_Update()
                    Calibration_Textboxes_Update()

                    ' IsBusy stops a second RunWorkerAsync from being called while the worker is
                    ' still running, which BackgroundWorker would reject.
                    If Not bgwCalibration.IsBusy Then bgwCalibration.RunWorkerAsync()

                    Timeout(gsFunction & " - Read - Request succeeded")
                Else
                    Timeout(gsFunction & " - Read - Request failed")
                End If

            End If

            If gsEMS = "$RDP" Then
                giTimeCount = 0
                gbResponse = True

                If gbConnected Then
                    lsStatus = gsFunction & " - Reading"
                    lsStatusDisplay = lsStatus & "...."
                    Me.BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrStatus, True)
                End If

            End If

        ElseIf gbWriteCalibration Then

            If gbResponse Then
                gbResponse = False

                ' As with the vehicle write, the reply must equal this fixed string exactly.
                If gsEMS = "$$$$$$$$$$$$$$$$$" Then
                    Timeout(gsFunction & " - Write - Request succeeded")
                Else
                    Timeout(gsFunction & " - Write - Request failed")
                End If

            End If

            If gsEMS = "$WRP" Then
                giTimeCount = 0
                gbResponse = True

                lsStatus = gsFunction & " - Writing"
                lsStatusDisplay = lsStatus & "...."

                Me.BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrStatus, True)

            End If

        ElseIf gbReadSummary Then

            ' The summary log arrives as many lines. Each line before "END" is passed to the
            ' download routine and resets giTimeCount, so a long download does not time out while
            ' lines keep coming.
            If gbResponse Then

                If gsEMS = "END" Then
                    gbResponse = False

                    SummaryError_Download_spEmsConnected()

                    ' For a plain summary read, "END" finishes the request and starts the analysis
                    ' worker. In the combined mode it queues "$RER" with gbCommand so the error
                    ' log is requested next, and the broadcast handler above sends it.
                    If gsFunction = "Summary" Then

                        Timeout(gsFunction & " - Request Succeeded")

                        bgwSumErrAnalysis.RunWorkerAsync()

                    Else
                        gbCommand = True
                        giTimeCount = 0
                        ' Restarting giSumErr at 0 means the "$RER" write starts only on the third
                        ' broadcast after the summary ends.
                        giSumErr = 0    'reset flag for 2 times only execution 

                        Functions_Disable()

                        gbReadError = True
                        gsCommand = "$RER"
                    End If

                Else
                    giTimeCount = 0
                    SummaryError_Download_spEmsConnected()

                End If

            End If

            ' The echo turns on both download flags and passes the echo line itself to the
            ' download routine before any data arrives.
            If gsEMS = "$RSD" Then
                gbResponse = True
                giTimeCount = 0
                gbDownload_SummaryError = True
                gbDownload_SummaryError_File = True

                lsStatus = gsFunction & " - Reading"
                lsStatusDisplay = lsStatus

                SummaryError_Download_spEmsConnected()

            End If

        ElseIf gbReadError Then

            If gbResponse Then
                If gsEMS = "END" Then
                    gbResponse = False
                    SummaryError_Download_spEmsConnected()

                    Timeout(gsFunction & " - Request Succeeded")

                    bgwSumErrAnalysis.RunWorkerAsync()

                Else
                    giTimeCount = 0
                    SummaryError_Download_spEmsConnected()

                End If
            End If

            If gsEMS = "$RER" Then
                gbResponse = True
                giTimeCount = 0
                ' In the combined mode the download flags were already set by the summary echo, so
                ' they are set here only for an error-only read.
                If gsFunction = "Error" Then
                    gbDownload_SummaryError = True
                    gbDownload_SummaryError_File = True
                End If

                lsStatus = gsFunction & " - Reading"
                lsStatusDisplay = lsStatus

                SummaryError_Download_spEmsConnected()

            End If

        ElseIf gbStartEqualization Then

            ' The equalization, service light and SOC commands need no data reply; the echo alone
            ' completes them.
            If gsEMS = "$EQU" Then
                Timeout("Extra Settings - " & gsFunction & " - Request Succeeded")

            End If

        ElseIf gbResetServiceLight Then

            If gsEMS = "$RSL" Then
                Timeout("Extra Settings - " & gsFunction & " - Request Succeeded")

            End If

        ElseIf gbSetSOC Then
            If gsEMS = "$SOC" Then
                Timeout("Extra Settings - " & gsFunction & " - Request Succeeded")

            End If

        ElseIf gbClearSummary Then

            If gbResponse Then
                gbResponse = False

                ' Any reply other than "END" clears gbResponse but reports nothing, so the request
                ' ends without a success message.
                If gsEMS = "END" Then
                    Timeout("Extra Settings - " & gsFunction & " - Request Succeeded")
                End If

            End If

            If gsEMS = "$CSD" Then
                gbResponse = True

                lsStatus = "Extra Settings - " & "Clearing Summary Log"
                lsStatusDisplay = lsStatus & "...."

                Me.BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrStatus, True)

            End If

        ElseIf gbClearError Then

            If gbResponse Then
                gbResponse = False

                If gsEMS = "END" Then
                    Timeout("Extra Settings - " & gsFunction & " - Request Succeeded")
                End If

            End If

            If gsEMS = "$CER" Then
                gbResponse = True

                lsStatus = "Extra Settings - " & "Clearing Error Log"
                lsStatusDisplay = lsStatus & "...."

                Me.BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrStatus, True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns False for the first character that is not allowed in a Windows file name, or that is
    ''' outside printable ASCII 32 to 126. For example, "CAR/12" fails at '/'. An empty string has
    ''' no characters to test and returns True.
    ''' </summary>
    Function CarNum_Validate(ByVal sCarNum As String) As Boolean

        Dim iIndex As Integer = 1
        Dim sChar As String

        For iIndex = 1 To Len(sCarNum)
            sChar = Mid(sCarNum, iIndex, 1)

            ' Asc(sChar) = 34 rejects the double quote, which cannot be written easily as a
            ' one-character literal here.
            If sChar = "\" Or sChar = "/" Or sChar = ":" Or sChar = "*" Or sChar = "?" Or sChar = "<" Or sChar = ">" Or sChar = "|" Or Asc(sChar) = 34 Or Asc(sChar) < 32 Or Asc(sChar) > 126 Then ' Or text contains a    ", which has ASCII value 34

                Return False

            End If

        Next

        Return True

    End Function

#End Region 'EMS Functions

#Region "State Changes"
    ''' <summary>
    ''' Called when the link is lost. It resets the menu, the toolbar, each tab's display and
    ''' finally the status strip.
    ''' </summary>
    Public Sub spEMSDisconnected()

        msMain_spEmsDisconnected()
        tsMain_spEmsDisconnected()
        Monitor_spEmsDisconnected()
        Calibration_spEmsDisconnected()
        VehicleInformation_spEmsDisconnected()
        SummaryandError_spEmsDisconnected()
        ssMain_spEmsDisconnected()
    End Sub
    Public Sub msMain_spEmsDisconnected()
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_File_Connect, True)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_File_Disconnect, False)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Read, False)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Write, False)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, False)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Stop, False)

        ' Upload stays on while disconnected only on the Calibration and Vehicle Information tabs,
        ' and Graph only on Monitor. The current tab is read at the time of the call.
        If tcMain.SelectedTab.Text = "Calibration" Or tcMain.SelectedTab.Text = "Vehicle Information" Then
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Upload, True)
        Else
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Upload, False)
        End If

        If tcMain.SelectedTab.Text = "Monitor" Then
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Tools_Graph, True)
        Else
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Tools_Graph, False)
        End If

        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Tools_Options, True)
    End Sub
    ''' <summary>
    ''' Mirrors msMain_spEmsDisconnected for the toolbar buttons, so the two sets of controls stay
    ''' in step.
    ''' </summary>
    Public Sub tsMain_spEmsDisconnected()
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Connect, True)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Disconnect, False)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Read, False)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Write, False)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, False)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Stop, False)

        If tcMain.SelectedTab.Text = "Calibration" Or tcMain.SelectedTab.Text = "Vehicle Information" Then
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Upload, True)
        Else
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Upload, False)
        End If

        If tcMain.SelectedTab.Text = "Monitor" Then
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_ZoomGraph, True)
        Else
            Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_ZoomGraph, False)
        End If

    End Sub

    Public Sub Monitor_spEmsDisconnected()

        ' gbReset is set before the per-section resets run.
        gbReset = True

        Monitor_Parameters_spEmsDisconnected()
        Monitor_BatteryVoltages_spEmsDisconnected()
        Monitor_Others_spEmsDisconnected()
        Monitor_Faults_spEmsDisconnected()
        Monitor_Download_spEmsDisconnected()

    End Sub

#End Region 'State Changes

#Region "Monitor"

    ''' <summary>
    ''' Gives each of the eight battery voltage series, indices 0 to 7, a fixed colour. The bare
    ''' names resolve through the System.Drawing.Color import.
    ''' </summary>
    Public Sub Monitor_BatteryVoltages_Colors()

        gcntgBV_Yaxis(0) = Red
        gcntgBV_Yaxis(1) = Green
        gcntgBV_Yaxis(2) = Yellow
        gcntgBV_Yaxis(3) = Blue
        gcntgBV_Yaxis(4) = Pink
        gcntgBV_Yaxis(5) = Violet
        gcntgBV_Yaxis(6) = Orange
        gcntgBV_Yaxis(7) = Brown

    End Sub

#End Region 'Monitor

End Class
