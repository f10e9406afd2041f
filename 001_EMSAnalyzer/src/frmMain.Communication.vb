' Handles the main form's side of the EMS serial link: it enables toolbar and menu actions by the
' selected tab, fills the status bar once connected, handles timeouts, sends commands and splits
' received replies. Every UI change is posted with BeginInvoke, which queues it on the form's UI
' thread and returns at once, so these methods may be called from other threads. Received bytes
' collect in gsEMS until a line feed, then EMS_ParseParams splits the line into gsParam and
' EMS_Functions acts on it. Timeout reads the shared flags gbConnected, gbMonitor and
' gbConnected_VI to choose between dropping the link, ending a command and returning to
' monitoring, or completing a connection.
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports AxNTGRAPHLib
Imports System.Threading.Thread
Imports System.Math
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationManager
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets which of Read, Write, Download and Stop are usable by matching the selected tab's
    ''' caption text, keeping each toolbar button and its menu twin in step; a tab whose caption
    ''' matches none of the four branches leaves every item as it was, and renaming a tab caption
    ''' silently disables its branch.
    ''' </summary>
    Public Sub msMain_tsMain_spEMSConnected()

        ' On the Monitor tab, Read and Write are always off; only the Download/Stop pair changes.
        If tcMain.SelectedTab.Text = "Monitor" Then

            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Read, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Read, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Write, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Write, False)
            ' While a monitor download runs, Download is off and Stop is on, and the reverse when
            ' idle, so exactly one of the two can be clicked.
            If gbDownload_Monitor Then
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, False)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, False)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Stop, True)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Stop, True)
            Else
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, True)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, True)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Stop, False)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Stop, False)
            End If

        ElseIf tcMain.SelectedTab.Text = "Calibration" Or tcMain.SelectedTab.Text = "Vehicle Information" Then

            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Read, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Read, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Write, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Write, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Stop, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Stop, False)

        ElseIf tcMain.SelectedTab.Text = "Summary and Error" Then

            ' Summary and Error allows reading only.
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Read, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Read, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Write, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Write, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Stop, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Stop, False)

        ElseIf tcMain.SelectedTab.Text = "Extra Settings" Then

            ' Extra Settings allows writing only.
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Read, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Read, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Write, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Write, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Stop, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Stop, False)

        End If

    End Sub

    ''' <summary>
    ''' Loads the fault list for the Monitor tab once a connection is made.
    ''' </summary>
    Public Sub Monitor_spEmsConnected()

        Monitor_Faults_Load()

    End Sub

    Public Sub ssMain_spEmsConnected()

        ' Shows the connection details held in the globals; the EMS version is a number and is
        ' converted with CStr for the label, and the status text is blanked last.
        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslCommunication, "Connected to " & gsCarNum)
        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslPort, gsPortName)
        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslCartype, gsCarType)
        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslBatterytype, gsBatteryType)
        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslEMSVer, CStr(gsngEMSVer))
        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslStatus, "")

    End Sub

    ''' <summary>
    ''' Called when a reply does not arrive in time; sStatus is the message shown to the user, and
    ''' gbBusy is cleared first in every branch.
    ''' </summary>
    Public Sub Timeout(ByVal sStatus As String)

        gbBusy = False
        ' Connected and monitoring means the link itself went quiet, so it is torn down; connected
        ' but not monitoring means a command timed out and the link is kept.
        If gbConnected Then

            BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslStatus, sStatus)
            gsFunction = ""
            If gbMonitor Then

                ' Both timers are stopped before the port closes so neither fires against a closed
                ' port.
                BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrTimeOut, False)
                BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrMode, False)
                If lspEMS.IsOpen Then

                    lspEMS.Close()

                End If
                giTimeCount = 0
                gbResponse = False
                gbConnected = False
                Functions_Disable()
                spEMSDisconnected()

            Else

                ' Command branch: the scrolling status text is cleared and its timer stopped
                ' before the final message is shown, so the timer cannot overwrite it.
                lsStatus = ""
                lsStatusDisplay = lsStatus
                BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrStatus, False)
                BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslStatus, sStatus)

                ' A summary or error download ends here; closing the writer may throw if it was
                ' never opened or is already closed, and that error is ignored so the flags below
                ' are still reset.
                If gbReadSummary Or gbReadError Then

                    Try

                        gswSummaryError.Close()

                    Catch ex As Exception


                    End Try

                    gbDownload_SummaryError = False
                    gbDownload_SummaryError_File = False

                ElseIf gbReadVehicleInformation Or gbWriteVehicleInformation Or gbReadCalibration Or gbWriteCalibration Then

                    ' A serial number read or written during the command only becomes current once
                    ' the command finishes.
                    If gsEMSSerNumToBe <> gsEMSSerNum Then

                        gsEMSSerNum = gsEMSSerNumToBe

                    End If

                    BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Upload, True)
                    BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Upload, True)

                End If
                ' Restores the tab-based action states, then returns to monitor mode with the
                ' response and command flags cleared.
                msMain_tsMain_spEMSConnected()
                giTimeCount = 0
                gbResponse = False
                gbCommand = False
                Functions_Disable()
                gbMonitor = True

            End If

        ElseIf gbConnected_VI Then

            ' Not yet connected but gbConnected_VI set: the timeout ends the connection handshake,
            ' so the link is marked connected, the connected handlers run and the mode timer
            ' starts.
            gbConnected = True
            giTimeCount = 0
            gbResponse = False
            gbConnected_VI = False
            spEMSConnected()
            Functions_Disable()
            gbMonitor = True
            BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrMode, True)

        Else

            ' Neither connected nor handshaking: the same teardown as a lost monitor link.
            BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrTimeOut, False)
            BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), tmrMode, False)
            If lspEMS.IsOpen Then

                lspEMS.Close()

            End If
            giTimeCount = 0
            gbResponse = False
            gbConnected = False
            Functions_Disable()
            spEMSDisconnected()
        End If

    End Sub

    ''' <summary>
    ''' Sends gsCommand one character at a time with a 200 ms pause after each, blocking the calling
    ''' thread; a 5-character command takes about one second, and an empty command sends nothing.
    ''' </summary>
    Public Sub spEMS_Write()

        Try

            For i As Integer = 1 To Len(gsCommand)

                Try

                    lspEMS.Write(Mid(gsCommand, i, 1))
                    Sleep(200)
                Catch ex As Exception

                    ' A failed write shows the error and abandons the rest of the command, so the
                    ' device may receive only part of it.
                    MsgBox(ex.Message)
                    Exit For

                End Try

            Next

        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Builds a reply one received byte at a time. A line feed (10) ends the reply, and carriage
    ''' return (13) and NUL (0) bytes are dropped. Exceptions are swallowed and the buffer is
    ''' cleared, so a failing handler loses only the current reply.
    ''' </summary>
    Public Sub DelegateFunctionForspEMS_Read(ByVal byRxd As Byte)

        Try

            If byRxd = 10 Then

                ' Parsing must run before EMS_Functions, which reads gsParam; gsEMS is cleared
                ' only afterwards so EMS_Functions can still see the whole line.
                EMS_ParseParams()
                EMS_Functions()
                gsEMS = ""

            ElseIf byRxd <> 0 And byRxd <> 13 Then

                gsEMS &= Chr(byRxd)

            End If

        Catch ex As Exception

            gsEMS = ""

        End Try

    End Sub

    ''' <summary>
    ''' Splits gsEMS on colons into gsParam and counts the fields in giEMSParmsCount.
    ''' </summary>
    Public Sub EMS_ParseParams()

        ' All 31 slots are blanked first, so fields left over from a longer earlier reply never
        ' leak into this one.
        For i As Integer = 0 To 30

            gsParam(i) = ""

        Next

        Dim lsTemp As String = ""
        giEMSParmsCount = 0

        If Len(gsEMS) > 0 Then

            ' Only text followed by a colon becomes a field; anything after the last colon is
            ' dropped. For example "A:12:3" gives gsParam(0)="A", gsParam(1)="12" and a count of
            ' 2, and "::" gives two empty fields.
            For i As Integer = 1 To Len(gsEMS)     '--- Parse delineated string into cells and calculate # parameters in EMS string

                If Mid$(gsEMS, i, 1) = ":" Then

                    ' Fields past the 31st are counted but not stored, so giEMSParmsCount can
                    ' exceed the number of filled slots.
                    If giEMSParmsCount < 31 Then

                        gsParam(giEMSParmsCount) = lsTemp

                    End If

                    ' Resetting here makes each field start empty, so adjacent colons store an
                    ' empty string rather than repeating the previous value.
                    lsTemp = ""
                    giEMSParmsCount += 1

                Else

                    lsTemp = lsTemp & Mid$(gsEMS, i, 1)

                End If

            Next

        End If

    End Sub

End Class
