' Builds the coded header line for the summary and error download file, checks Set SOC input, and
' starts or stops serial talk with the EMS unit. Connect opens the port and queues "$RVI", Read
' queues a command chosen by the selected tab, and Disconnect closes the port. These methods do no
' serial I/O of their own. They set shared flags (gbCommand, one operation flag, giTimeCount,
' gsCommand) and enable tmrTimeOut. Functions_Disable runs before each new operation flag is set,
' so only that one flag stays True. Control updates go through BeginInvoke, which queues them onto
' the form's thread.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'SUMMARY DOWNLOAD:
    Function SummaryError_Download_Header() As String
        ' Returns one line: a fixed leading tag, then padded fields with each character code
        ' raised by 127, then a checksum and vbCrLf. For example, the digit "5" (code 53) is
        ' written as Chr(180).
        Dim lsRecord As String
        Dim lsCarNum As String
        Dim lsEngineerTechnician As String
        Dim lsChkSum As String
        Dim liChkSum As Integer
        Dim lsEOCLimit As String
        Dim lsEODLimit As String
        Dim lsCycle As String
        Dim i As Integer
        Dim lsParam As String

        SummaryError_Download_Header = ""

        lsRecord = ""
        lsRecord = "ZALBETOR" & Chr(&H80) & Chr(&H7F)

        ' The car number is padded with spaces on the right to 12 characters. The checksum loop
        ' below reads exactly 12 characters of this padded value.
        lsCarNum = gsCarNum
        While Len(lsCarNum) < 12
            lsCarNum = lsCarNum & " "
        End While

        For i = 1 To Len(lsCarNum)
            lsRecord = lsRecord & Chr(Asc(Mid(lsCarNum, i, 1)) + 127)
        Next i

        ' Car type, battery type and distance unit are each written as one marker character, not
        ' encoded text. Any battery type other than CMP or TROJAN takes the third marker.
        If gsCarType = "DC DRIVE" Then lsRecord = lsRecord & Chr(&H7F) Else lsRecord = lsRecord & Chr(&H80)

        If gsBatteryType = "CMP" Then
            lsRecord = lsRecord & Chr(&H7F)
        ElseIf gsBatteryType = "TROJAN" Then
            lsRecord = lsRecord & Chr(&H80)
        Else
            lsRecord = lsRecord & Chr(&H81)
        End If

        ' The version is scaled by 100 and zero-padded on the left to 5 digits, so 2.5 becomes
        ' "250" and then "00250".
        lsParam = (gsngEMSVer * 100)
        While Len(lsParam) < 5
            lsParam = "0" & lsParam
        End While

        For i = 1 To Len(lsParam)
            lsRecord = lsRecord & Chr(Asc(Mid(lsParam, i, 1)) + 127)
        Next i

        ' The EOC and EOD limits are zero-padded on the left to 3 digits, so "85" becomes "085"
        ' before the shift by 127.
        lsEOCLimit = gseoclimit
        While Len(lsEOCLimit) < 3
            lsEOCLimit = "0" & lsEOCLimit
        End While

        For i = 1 To Len(lsEOCLimit)
            lsRecord = lsRecord & Chr(Asc(Mid(lsEOCLimit, i, 1)) + 127)
        Next i

        lsEODLimit = gseodlimit
        While Len(lsEODLimit) < 3
            lsEODLimit = "0" & lsEODLimit
        End While

        For i = 1 To Len(lsEODLimit)
            lsRecord = lsRecord & Chr(Asc(Mid(lsEODLimit, i, 1)) + 127)
        Next i

        If gsUnitforDistance = "MILE" Then lsRecord = lsRecord & Chr(&H80) Else lsRecord = lsRecord & Chr(&H7F)

        ' The odometer text was checked as numeric in Read. Here it is zero-padded on the left to
        ' 10 characters.
        lsParam = gsOdometerReading
        While Len(lsParam) < 10
            lsParam = "0" & lsParam
        End While

        For i = 1 To Len(lsParam)
            lsRecord = lsRecord & Chr(Asc(Mid(lsParam, i, 1)) + 127)
        Next i

        ' The name is padded with spaces on the right to 20 characters, which gives the second
        ' checksum loop its fixed count of 20.
        lsEngineerTechnician = gsEngineerTechnician
        While Len(lsEngineerTechnician) < 20
            lsEngineerTechnician = lsEngineerTechnician & " "
        End While

        For i = 1 To Len(lsEngineerTechnician)
            lsRecord = lsRecord & Chr(Asc(Mid(lsEngineerTechnician, i, 1)) + 127)
        Next i

        lsRecord = lsRecord & Chr(&HA7)

        ' The cycle value comes from gsParam(2) and is zero-padded to 5 digits.
        lsCycle = gsParam(2)
        While Len(lsCycle) < 5
            lsCycle = "0" & lsCycle
        End While

        For i = 1 To Len(lsCycle)
            lsRecord = lsRecord & Chr(Asc(Mid(lsCycle, i, 1)) + 127)
        Next i

        ' Day, month and two-digit year (year Mod 2000) are each stored as one character, shifted
        ' by 127. Day 15, for example, becomes Chr(142).
        lsRecord = lsRecord & Chr(Now.Day + 127)
        lsRecord = lsRecord & Chr(Now.Month + 127)
        lsRecord = lsRecord & Chr(Now.Year Mod 2000 + 127)

        ' The checksum is a byte sum of the unshifted car number and name characters only. When a
        ' running total would reach 256, 256 is taken off, which keeps it in 0 to 255 for codes
        ' below 256. For example, 200 plus "A" (65) gives 265, which wraps to 9.
        liChkSum = 0

        For i = 1 To 12
            If liChkSum + Asc(Mid(lsCarNum, i, 1)) >= 256 Then
                liChkSum = liChkSum + Asc(Mid(lsCarNum, i, 1)) - 256
            Else
                liChkSum = liChkSum + Asc(Mid(lsCarNum, i, 1))
            End If
        Next i

        For i = 1 To 20
            If liChkSum + Asc(Mid(lsEngineerTechnician, i, 1)) >= 256 Then
                liChkSum = liChkSum + Asc(Mid(lsEngineerTechnician, i, 1)) - 256
            Else
                liChkSum = liChkSum + Asc(Mid(lsEngineerTechnician, i, 1))
            End If
        Next i

        ' The checksum is turned to decimal text, zero-padded to 3 digits and shifted like the
        ' other fields, so 9 is written as "009".
        lsChkSum = liChkSum

        While Len(lsChkSum) < 3
            lsChkSum = "0" & lsChkSum
        End While

        For i = 1 To Len(lsChkSum)
            lsRecord = lsRecord & Chr(Asc(Mid(lsChkSum, i, 1)) + 127)
        Next i

        lsRecord = lsRecord & vbCrLf

        SummaryError_Download_Header = lsRecord
    End Function

    ''' <summary>
    ''' Called once per received line. It writes gsEMS to the summary and error file, then moves the
    ''' status dots along.
    ''' </summary>
    Sub SummaryError_Download_Update()
        gswSummaryError.WriteLine(gsEMS)

        ' The dots cycle through one, two, three, four, then back to one. If lsStatusDisplay
        ' matches none of these forms, it stays as it is.
        If lsStatusDisplay = lsStatus Then
            lsStatusDisplay = lsStatus & "."
        ElseIf lsStatusDisplay = lsStatus & "." Then
            lsStatusDisplay = lsStatus & ".."
        ElseIf lsStatusDisplay = lsStatus & ".." Then
            lsStatusDisplay = lsStatus & "..."
        ElseIf lsStatusDisplay = lsStatus & "..." Then
            lsStatusDisplay = lsStatus & "...."
        ElseIf lsStatusDisplay = lsStatus & "...." Then
            lsStatusDisplay = lsStatus & "."
        End If

        ' Both label updates are queued with BeginInvoke instead of setting the control directly.
        ' The tooltip shows the function name and the target file.
        BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), New Object() {tsslStatus, lsStatusDisplay})
        BeginInvoke(New DelegateForToolTipTextToToolStripStatusLabel(AddressOf DelegateFunctionForToolTipTextToToolStripStatusLabel), New Object() {tsslStatus, gsFunction & " - Downloading to " & gsDownload_SummaryError_File})
    End Sub

    'VALIDATE SET SOC VALUE:
    Function SetSOC_Validate() As Boolean
        ' The last character of the label text is dropped before each check, so "45%" is tested as
        ' "45". The range checks rely on Visual Basic converting the string to a number.
        If Mid(lblSetSOC.Text, 1, Len(lblSetSOC.Text) - 1) = "" Then
            MsgBox("Value should not be empty")
            BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {lblSetSOC})
            Return False
        ElseIf Not IsNumeric(Mid(lblSetSOC.Text, 1, Len(lblSetSOC.Text) - 1)) Then
            MsgBox("Value should be numeric")
            BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {lblSetSOC})
            Return False
        ElseIf Mid(lblSetSOC.Text, 1, Len(lblSetSOC.Text) - 1) < 0 Or Mid(lblSetSOC.Text, 1, Len(lblSetSOC.Text) - 1) > 100 Then
            MsgBox("Value should be in between 0 and 100")
            BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {lblSetSOC})
            Return False
        ElseIf Mid(lblSetSOC.Text, 1, Len(lblSetSOC.Text) - 1) = 100 Then
            gsSetSOC = "AAA"
            Return True
        Else
            ' Values below 100 are scaled by 10 and zero-padded to 3 characters, so 45 becomes
            ' "450" and 5 becomes "050".
            gsSetSOC = Mid(lblSetSOC.Text, 1, Len(lblSetSOC.Text) - 1) * 10
            While gsSetSOC.Length < 3
                gsSetSOC = "0" & gsSetSOC
            End While
            Return True
        End If
    End Function

    ''' <summary>
    ''' Clears all twelve operation flags, including gbMonitor. Callers then set exactly the one
    ''' flag they need.
    ''' </summary>
    Sub Functions_Disable()
        gbReadVehicleInformation = False
        gbWriteVehicleInformation = False
        gbReadCalibration = False
        gbWriteCalibration = False
        gbReadSummary = False
        gbClearSummary = False
        gbReadError = False
        gbClearError = False
        gbSetSOC = False
        gbResetServiceLight = False
        gbStartEqualization = False
        gbMonitor = False
    End Sub

    ''' <summary>
    ''' The dialog decides whether to go on by setting gbConnect. If it is False, nothing else
    ''' changes.
    ''' </summary>
    Sub Connect()
        Try
            dlgConnect.ShowDialog()

            If gbConnect Then
                ' The port is closed before PortName and the other settings are assigned, because
                ' SerialPort does not allow the port name to change while it is open.
                If lspEMS.IsOpen Then lspEMS.Close()

                lspEMS.PortName = gsPortName
                lspEMS.BaudRate = giBaudRate
                ' The link is fixed at 8 data bits, no parity and 1 stop bit. Only the port name
                ' and baud rate come from settings.
                lspEMS.DataBits = 8
                lspEMS.Parity = System.IO.Ports.Parity.None
                lspEMS.StopBits = System.IO.Ports.StopBits.One
                lspEMS.Open()
                System.Threading.Thread.Sleep(100)

                BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), New Object() {tsslCommunication, "Connecting...."})
                BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), New Object() {tsslStatus, ""})

                ' The first command is a vehicle information read. gbConnected and gbConnected_VI
                ' are left False here, and the timeout counter starts from zero.
                gbCommand = True
                giTimeCount = 0
                gbConnected = False
                gbConnected_VI = False

                Functions_Disable()
                gbReadVehicleInformation = True
                gsCommand = "$RVI"

                BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), New Object() {tmrTimeOut, True})
                ' Connect and Options stay disabled while connected, so the port settings cannot
                ' change under an open session.
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_File_Connect, False})
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Tools_Options, False})
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Connect, False})
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub Disconnect()
        Try
            ' The timeout timer is stopped before the port closes. giTimeCount and the flags are
            ' then reset, and spEMSDisconnected restores the disconnected state.
            BeginInvoke(New DelegateForEnableTimer(AddressOf DelegateFunctionForEnableTimer), New Object() {tmrTimeOut, False})
            If lspEMS.IsOpen Then lspEMS.Close()

            giTimeCount = 0
            gbConnected = False

            Functions_Disable()
            spEMSDisconnected()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does anything only while gbMonitor is True. Functions_Disable then clears gbMonitor and sets
    ''' the flag for the read chosen by the selected tab's text.
    ''' </summary>
    Sub Read()
        Try
            If gbMonitor Then
                If tcMain.SelectedTab.Text = "Calibration" Then
                    gbBusy = True
                    gbCommand = True
                    giTimeCount = 0
                    Functions_Disable()
                    gbReadCalibration = True
                    gsFunction = "Calibration"
                    gsCommand = "$RDP"

                ElseIf tcMain.SelectedTab.Text = "Vehicle Information" Then
                    gbBusy = True
                    gbCommand = True
                    giTimeCount = 0
                    Functions_Disable()
                    gbReadVehicleInformation = True
                    gsFunction = "Vehicle Information"
                    gsCommand = "$RVI"

                ElseIf tcMain.SelectedTab.Text = "Summary and Error" Then
                    ' Missing or non-numeric input returns here, before any flag or menu changes,
                    ' so a rejected read leaves the session as it was.
                    If Trim(tbEngineerTechnician.Text) = "" Then
                        MsgBox("Enter Engineer/Technician Name")
                        tbEngineerTechnician.Focus()
                        Exit Sub
                    End If

                    If Trim(tbOdometerReading.Text) = "" Then
                        MsgBox("Enter Odometer Reading")
                        tbOdometerReading.Focus()
                        Exit Sub
                    End If

                    If Not IsNumeric(Trim(tbOdometerReading.Text)) Then
                        MsgBox("Odometer Reading should be numeric")
                        tbOdometerReading.Focus()
                        Exit Sub
                    End If

                    gsEngineerTechnician = Trim(tbEngineerTechnician.Text)
                    gsOdometerReading = Trim(tbOdometerReading.Text)

                    gbBusy = True
                    gbCommand = True
                    giTimeCount = 0
                    Functions_Disable()
                    ' giSumErr is reset for the new download.
                    giSumErr = 0

                    If rbSummary.Checked = True Then
                        gsFunction = "Summary"
                        gbReadSummary = True
                        gsCommand = "$RSD"
                    ElseIf rbError.Checked = True Then
                        gsFunction = "Error"
                        gbReadError = True
                        gsCommand = "$RER"
                    Else
                        gsFunction = "Summary and Error"
                        gbReadSummary = True
                        gsCommand = "$RSD"

                    End If
                End If

                ' Read, Write and Upload are disabled whenever monitoring was active, even if no
                ' tab branch matched.
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Actions_Read, False})
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Read, False})
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Actions_Write, False})
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Write, False})
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Actions_Upload, False})
                BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Upload, False})
                BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), New Object() {tsslStatus, ""})
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
