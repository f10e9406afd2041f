' Runs the main form's toolbar and menu actions: writing settings to the device, starting and
' stopping a monitoring download, opening the upload dialog, and enlarging one of two graphs.
' Write sends nothing itself; it only raises shared flags (gbBusy, gbCommand, a per-action flag),
' names the action in gsFunction, sometimes fills gsCommand, and disables controls. Download and
' StopDownload toggle gbDownload_Monitor and swap which of the Download and Stop items are
' enabled, and StopDownload can pass the downloaded file to bgwAnalysis. ZoomGraph_Initiate must
' run before the other zoom methods, because they position controls from the values it saves.
' Toolbar and status changes go through BeginInvoke, so they are queued onto the UI thread rather
' than applied at once.
Imports System.IO.Ports
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports AxNTGRAPHLib
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the action from the selected tab's visible text and the checked radio button, so
    ''' renaming a tab or a radio option changes the routing. Apart from the summary-log
    ''' confirmation, nothing happens unless gbMonitor is True.
    ''' </summary>
    Public Sub Write()
        Try
            ' The confirmation comes before the gbMonitor check, so the user is asked even when
            ' monitoring is off; answering No leaves everything untouched.
            If tcMain.SelectedTab.Text = "Extra Settings" And rbClearSummaryLog.Checked Then
                If MsgBox("Are you sure you want to clear Summary Log?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' When gbMonitor is False no flag is set and the toolbar is left as it is.
            If gbMonitor Then
                If tcMain.SelectedTab.Text = "Calibration" Then
                    ' gbPassword is read after the modal dialog closes and is reset to False at
                    ' once, so every protected write needs a fresh password entry.
                    dlgPassword.ShowDialog()
                    If gbPassword Then
                        gbPassword = False
                        ' If validation fails, no action flag is raised, but the toolbar disabling
                        ' after the branches still runs.
                        If Calibration_Validate() Then


                            ' Every accepted action follows the same sequence: mark busy, mark a
                            ' command pending, restart giTimeCount from zero, disable functions,
                            ' then raise the action's own flag. Calibration and Vehicle
                            ' Information set no gsCommand, so their flag and gsFunction are all
                            ' that identify them.
                            gbBusy = True
                            gbCommand = True
                            giTimeCount = 0
                            Functions_Disable()
                            gbWriteCalibration = True
                            gsFunction = "Calibration"

                        End If

                    End If
                ElseIf tcMain.SelectedTab.Text = "Vehicle Information" Then
                    dlgPassword.ShowDialog()
                    If gbPassword Then
                        gbPassword = False
                        If VehicleInformation_Validate() Then
                            gbBusy = True
                            gbCommand = True
                            giTimeCount = 0
                            Functions_Disable()
                            gbWriteVehicleInformation = True
                            gsFunction = "Vehicle Information"

                        End If

                    End If
                ElseIf tcMain.SelectedTab.Text = "Extra Settings" Then
                    ' Equalization and service-light reset need no password; each uses a fixed
                    ' command string.
                    If rbStartEqualization.Checked Then
                        gbBusy = True
                        gbCommand = True
                        giTimeCount = 0
                        Functions_Disable()
                        gbStartEqualization = True
                        gsFunction = "Start Equalization"
                        gsCommand = "$EQU"
                    ElseIf rbResetServiceLight.Checked Then
                        gbBusy = True
                        gbCommand = True
                        giTimeCount = 0
                        Functions_Disable()
                        gbResetServiceLight = True
                        gsFunction = "Reset Service Light"
                        gsCommand = "$RSL"
                    ElseIf rbSetSOC.Checked Then
                        ' The command is "$SOC" followed by gsSetSOC; for example, if gsSetSOC is
                        ' "80", gsCommand becomes "$SOC80".
                        If SetSOC_Validate() Then
                            gbBusy = True
                            gbCommand = True
                            giTimeCount = 0
                            Functions_Disable()
                            gbSetSOC = True
                            gsFunction = "Set SOC"
                            gsCommand = "$SOC" + gsSetSOC
                        Else
                            ' This is the only early exit inside the monitored branch, so a failed
                            ' SOC validation skips the toolbar disabling and status clearing
                            ' below, unlike a rejected password.
                            Exit Sub
                        End If
                    ElseIf rbClearSummaryLog.Checked Then
                        ' Both log-clearing commands are password protected; a rejected password
                        ' raises no flag.
                        dlgPassword.ShowDialog()
                        If gbPassword Then
                            gbPassword = False
                            gbBusy = True
                            gbCommand = True
                            giTimeCount = 0
                            Functions_Disable()
                            gbClearSummary = True
                            gsFunction = "Clear Summary Log"
                            gsCommand = "$CSD"
                        End If
                    ElseIf rbClearErrorLog.Checked Then
                        dlgPassword.ShowDialog()
                        If gbPassword Then
                            gbPassword = False
                            gbBusy = True
                            gbCommand = True
                            giTimeCount = 0
                            Functions_Disable()
                            gbClearError = True
                            gsFunction = "Clear Error Log"
                            gsCommand = "$CER"
                        End If
                    End If

                End If


                ' Runs for every path under gbMonitor that reaches here: Read, Write and Upload
                ' are disabled in both the menu and the toolbar, and the status label is cleared.
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Read, False)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Read, False)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Write, False)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Write, False)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Upload, False)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Upload, False)
                BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslStatus, "")

            End If


        Catch ex As Exception
            ' Flags raised before an exception stay set; only the message is shown.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The guard keeps a second click from restarting a download already running. It raises both
    ''' the monitor and file flags, then disables Download and enables Stop in both the menu and the
    ''' toolbar.
    ''' </summary>
    Public Sub Download()


        If Not gbDownload_Monitor Then
            gbDownload_Monitor = True
            gbDownload_Monitor_File = True
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, False)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Stop, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Stop, True)
        End If


    End Sub

    ''' <summary>
    ''' Calls Monitor_Download_spEmsDisconnected first, then clears the status text and disables
    ''' Stop; Download is re-enabled later, depending on the user's answer.
    ''' </summary>
    Public Sub StopDownload()
        Monitor_Download_spEmsDisconnected()
        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslStatus, "")
        BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Stop, False)
        BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Stop, False)

        ' On Yes, the analysis input becomes the file written during the download and bgwAnalysis
        ' is started only if it is idle.
        If MsgBox("Do you want to analyze?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Assigned before the busy check, so gsFile_Analysis is replaced even when the worker
            ' is already running.
            gsFile_Analysis = gsDownload_Monitor_File
            Try
                If Not bgwAnalysis.IsBusy Then
                    bgwAnalysis.RunWorkerAsync()
                    ' Download is re-enabled when the worker starts, when starting it throws, and
                    ' when the user declines analysis.
                    BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, True)
                    BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, True)
                Else
                    MsgBox("Analysis Tool is Busy, Try Later")
                End If
            Catch ex As Exception
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, True)
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, True)
            End Try

        Else
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Download, True)
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Actions_Download, True)
        End If


    End Sub


    ''' <summary>
    ''' The flag is set from the current tab before the modal dialog opens, so it reflects the tab
    ''' the user was on when Upload was chosen.
    ''' </summary>
    Public Sub Upload()
        If tcMain.SelectedTab.Text = "Vehicle Information" Then
            gbUploadVehicleInformation = True
        Else
            gbUploadVehicleInformation = False
        End If
        dlgUpload.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the original top and height of both group boxes and both graphs, plus the tops of the
    ''' eight line labels and eight value labels beside each graph. The zoom and reset methods
    ''' position controls from these saved values, so this must run once the layout is final and
    ''' before any of them.
    ''' </summary>
    Public Sub ZoomGraph_Initiate()
        lintgBVZoom_gbTop = gbBV.Top
        lintgBVZoom_gbHeight = gbBV.Height
        lintgBVZoom_Top = ntgBV.Top
        lintgBVZoom_Height = ntgBV.Height

        lintgBVZoom_lblLineTop(0) = lblLinentgBV1.Top
        lintgBVZoom_lblLineTop(1) = lblLinentgBV2.Top
        lintgBVZoom_lblLineTop(2) = lblLinentgBV3.Top
        lintgBVZoom_lblLineTop(3) = lblLinentgBV4.Top
        lintgBVZoom_lblLineTop(4) = lblLinentgBV5.Top
        lintgBVZoom_lblLineTop(5) = lblLinentgBV6.Top
        lintgBVZoom_lblLineTop(6) = lblLinentgBV7.Top
        lintgBVZoom_lblLineTop(7) = lblLinentgBV8.Top

        lintgBVZoom_lblTop(0) = lblntgBV1.Top
        lintgBVZoom_lblTop(1) = lblntgBV2.Top
        lintgBVZoom_lblTop(2) = lblntgBV3.Top
        lintgBVZoom_lblTop(3) = lblntgBV4.Top
        lintgBVZoom_lblTop(4) = lblntgBV5.Top
        lintgBVZoom_lblTop(5) = lblntgBV6.Top
        lintgBVZoom_lblTop(6) = lblntgBV7.Top
        lintgBVZoom_lblTop(7) = lblntgBV8.Top

        lintgOthersZoom_gbTop = gbOthers.Top
        lintgOthersZoom_gbHeight = gbOthers.Height
        lintgOthersZoom_Top = ntgOthers.Top
        lintgOthersZoom_Height = ntgOthers.Height

        lintgOthersZoom_lblLineTop(0) = lblLinentgOthers1.Top
        lintgOthersZoom_lblLineTop(1) = lblLinentgOthers2.Top
        lintgOthersZoom_lblLineTop(2) = lblLinentgOthers3.Top
        lintgOthersZoom_lblLineTop(3) = lblLinentgOthers4.Top
        lintgOthersZoom_lblLineTop(4) = lblLinentgOthers5.Top
        lintgOthersZoom_lblLineTop(5) = lblLinentgOthers6.Top
        lintgOthersZoom_lblLineTop(6) = lblLinentgOthers7.Top
        lintgOthersZoom_lblLineTop(7) = lblLinentgOthers8.Top

        lintgOthersZoom_lblTop(0) = lblntgOthers1.Top
        lintgOthersZoom_lblTop(1) = lblntgOthers2.Top
        lintgOthersZoom_lblTop(2) = lblntgOthers3.Top
        lintgOthersZoom_lblTop(3) = lblntgOthers4.Top
        lintgOthersZoom_lblTop(4) = lblntgOthers5.Top
        lintgOthersZoom_lblTop(5) = lblntgOthers6.Top
        lintgOthersZoom_lblTop(6) = lblntgOthers7.Top
        lintgOthersZoom_lblTop(7) = lblntgOthers8.Top
    End Sub

    ''' <summary>
    ''' Hides the other group and grows the BV group and graph by 166 pixels, moving every label
    ''' down by the same 166 so the labels keep their spacing relative to each other. For example, a
    ''' label saved at Top 300 moves to 466. The BV group keeps its current Top.
    ''' </summary>
    Public Sub ZoomGraph_BV()
        gbBV.Visible = True
        gbOthers.Visible = False
        gbBV.Height = lintgBVZoom_gbHeight + 166
        ntgBV.Height = lintgBVZoom_Height + 166

        lblLinentgBV1.Top = lintgBVZoom_lblLineTop(0) + 166
        lblLinentgBV2.Top = lintgBVZoom_lblLineTop(1) + 166
        lblLinentgBV3.Top = lintgBVZoom_lblLineTop(2) + 166
        lblLinentgBV4.Top = lintgBVZoom_lblLineTop(3) + 166
        lblLinentgBV5.Top = lintgBVZoom_lblLineTop(4) + 166
        lblLinentgBV6.Top = lintgBVZoom_lblLineTop(5) + 166
        lblLinentgBV7.Top = lintgBVZoom_lblLineTop(6) + 166
        lblLinentgBV8.Top = lintgBVZoom_lblLineTop(7) + 166

        lblntgBV1.Top = lintgBVZoom_lblTop(0) + 166
        lblntgBV2.Top = lintgBVZoom_lblTop(1) + 166
        lblntgBV3.Top = lintgBVZoom_lblTop(2) + 166
        lblntgBV4.Top = lintgBVZoom_lblTop(3) + 166
        lblntgBV5.Top = lintgBVZoom_lblTop(4) + 166
        lblntgBV6.Top = lintgBVZoom_lblTop(5) + 166
        lblntgBV7.Top = lintgBVZoom_lblTop(6) + 166
        lblntgBV8.Top = lintgBVZoom_lblTop(7) + 166


    End Sub

    ''' <summary>
    ''' The Others group and graph are moved up to the BV group's saved tops, taking the space of
    ''' the hidden BV group, then grown by 166 pixels.
    ''' </summary>
    Public Sub ZoomGraph_Others()
        gbBV.Visible = False
        gbOthers.Visible = True


        gbOthers.Top = lintgBVZoom_gbTop
        ntgOthers.Top = lintgBVZoom_Top
        gbOthers.Height = lintgOthersZoom_gbHeight + 166
        ntgOthers.Height = lintgOthersZoom_Height + 166

        ' Labels are shifted only by 166 from their own saved tops; the move up of the group box
        ' is not added to them.
        lblLinentgOthers1.Top = lintgOthersZoom_lblLineTop(0) + 166
        lblLinentgOthers2.Top = lintgOthersZoom_lblLineTop(1) + 166
        lblLinentgOthers3.Top = lintgOthersZoom_lblLineTop(2) + 166
        lblLinentgOthers4.Top = lintgOthersZoom_lblLineTop(3) + 166
        lblLinentgOthers5.Top = lintgOthersZoom_lblLineTop(4) + 166
        lblLinentgOthers6.Top = lintgOthersZoom_lblLineTop(5) + 166
        lblLinentgOthers7.Top = lintgOthersZoom_lblLineTop(6) + 166
        lblLinentgOthers8.Top = lintgOthersZoom_lblLineTop(7) + 166

        lblntgOthers1.Top = lintgOthersZoom_lblTop(0) + 166
        lblntgOthers2.Top = lintgOthersZoom_lblTop(1) + 166
        lblntgOthers3.Top = lintgOthersZoom_lblTop(2) + 166
        lblntgOthers4.Top = lintgOthersZoom_lblTop(3) + 166
        lblntgOthers5.Top = lintgOthersZoom_lblTop(4) + 166
        lblntgOthers6.Top = lintgOthersZoom_lblTop(5) + 166
        lblntgOthers7.Top = lintgOthersZoom_lblTop(6) + 166
        lblntgOthers8.Top = lintgOthersZoom_lblTop(7) + 166

    End Sub

    ''' <summary>
    ''' Shows both groups and restores every saved top and height, undoing either zoom; calling it
    ''' with no zoom active leaves the layout as ZoomGraph_Initiate recorded it.
    ''' </summary>
    Public Sub ZoomGraph_Reset()
        gbBV.Visible = True
        gbOthers.Visible = True

        gbBV.Top = lintgBVZoom_gbTop
        gbBV.Height = lintgBVZoom_gbHeight
        ntgBV.Top = lintgBVZoom_Top
        ntgBV.Height = lintgBVZoom_Height

        lblLinentgBV1.Top = lintgBVZoom_lblLineTop(0)
        lblLinentgBV2.Top = lintgBVZoom_lblLineTop(1)
        lblLinentgBV3.Top = lintgBVZoom_lblLineTop(2)
        lblLinentgBV4.Top = lintgBVZoom_lblLineTop(3)
        lblLinentgBV5.Top = lintgBVZoom_lblLineTop(4)
        lblLinentgBV6.Top = lintgBVZoom_lblLineTop(5)
        lblLinentgBV7.Top = lintgBVZoom_lblLineTop(6)
        lblLinentgBV8.Top = lintgBVZoom_lblLineTop(7)

        lblntgBV1.Top = lintgBVZoom_lblTop(0)
        lblntgBV2.Top = lintgBVZoom_lblTop(1)
        lblntgBV3.Top = lintgBVZoom_lblTop(2)
        lblntgBV4.Top = lintgBVZoom_lblTop(3)
        lblntgBV5.Top = lintgBVZoom_lblTop(4)
        lblntgBV6.Top = lintgBVZoom_lblTop(5)
        lblntgBV7.Top = lintgBVZoom_lblTop(6)
        lblntgBV8.Top = lintgBVZoom_lblTop(7)


        ' Restoring gbOthers.Top matters because ZoomGraph_Others moved it to the BV group's
        ' position.
        gbOthers.Top = lintgOthersZoom_gbTop
        gbOthers.Height = lintgOthersZoom_gbHeight
        ntgOthers.Top = lintgOthersZoom_Top
        ntgOthers.Height = lintgOthersZoom_Height

        lblLinentgOthers1.Top = lintgOthersZoom_lblLineTop(0)
        lblLinentgOthers2.Top = lintgOthersZoom_lblLineTop(1)
        lblLinentgOthers3.Top = lintgOthersZoom_lblLineTop(2)
        lblLinentgOthers4.Top = lintgOthersZoom_lblLineTop(3)
        lblLinentgOthers5.Top = lintgOthersZoom_lblLineTop(4)
        lblLinentgOthers6.Top = lintgOthersZoom_lblLineTop(5)
        lblLinentgOthers7.Top = lintgOthersZoom_lblLineTop(6)
        lblLinentgOthers8.Top = lintgOthersZoom_lblLineTop(7)

        lblntgOthers1.Top = lintgOthersZoom_lblTop(0)
        lblntgOthers2.Top = lintgOthersZoom_lblTop(1)
        lblntgOthers3.Top = lintgOthersZoom_lblTop(2)
        lblntgOthers4.Top = lintgOthersZoom_lblTop(3)
        lblntgOthers5.Top = lintgOthersZoom_lblTop(4)
        lblntgOthers6.Top = lintgOthersZoom_lblTop(5)
        lblntgOthers7.Top = lintgOthersZoom_lblTop(6)
        lblntgOthers8.Top = lintgOthersZoom_lblTop(7)
    End Sub

End Class
