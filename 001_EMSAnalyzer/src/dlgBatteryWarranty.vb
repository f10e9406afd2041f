''' <summary>
''' Collects the inputs for a battery warranty run and hands them to the rest of the program through
''' global variables. The car type, battery type and EMS software version choices cascade: picking a
''' car type loads that drive's battery table from Settings.mdb, and picking a battery loads its
''' versions from the same table. Load sets the car type from gsCarType, and that starts the chain.
''' The dialog writes the gsWarranty_* globals and sets bGo to True only when OK passes every check.
''' Two browse buttons share one file dialog to fill in the Excel master file paths.
''' </summary>
Public Class dlgBatteryWarranty
    ''' <summary>
    ''' Callers read this after the dialog closes; True means OK was accepted, and Load resets it to
    ''' False.
    ''' </summary>
    Public bGo As Boolean
    Private Sub cbCarType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCarType.SelectedValueChanged
        Dim bTemp As Boolean
        Dim i As Integer

        ' Set when the saved gsBatteryType is among the loaded rows, so the previous choice can be
        ' restored.
        bTemp = False

        Try
            Dim cnDB As New ADODB.Connection
            ' A new connection to Settings.mdb in the startup folder is opened and closed on each
            ' call, not kept open.
            cnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;" & _
                "Data Source=" & Application.StartupPath & "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;" & _
                "Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='YOUR_DB_PASSWORD';" & _
                "Jet OLEDB:Global Partial Bulk Ops=2"
            cnDB.Open()

            Dim rsDB As New ADODB.Recordset
            ' A client-side cursor makes RecordCount return the real row count that drives the
            ' loop below.
            rsDB.CursorLocation = ADODB.CursorLocationEnum.adUseClient

            ' Only the exact text "DC DRIVE" picks the DC table; any other text, including empty,
            ' reads the AC table.
            If cbCarType.Text = "DC DRIVE" Then
                rsDB.Open("SELECT * FROM BatteryType_DCDRIVE", cnDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                rsDB.Open("SELECT * FROM BatteryType_ACDRIVE", cnDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            End If

            Dim sBatteryName As String

            cbBatteryType.Items.Clear()

            If rsDB.RecordCount > 0 Then
                rsDB.MoveFirst()

                For i = 0 To rsDB.RecordCount - 1
                    ' A row whose BatteryType cannot be read or added is skipped without a
                    ' message, and the loop still moves on.
                    Try
                        sBatteryName = rsDB.Fields("BatteryType").Value
                        cbBatteryType.Items.Add(sBatteryName)

                        If sBatteryName = gsBatteryType Then bTemp = True
                    Catch ex As Exception

                    End Try

                    rsDB.MoveNext()
                Next

                ' Setting Text to a list item selects it, which runs
                ' cbBatteryType_SelectedValueChanged and reloads the versions. With zero rows the
                ' list stays empty and nothing is selected.
                If bTemp = True Then
                    cbBatteryType.Text = gsBatteryType
                Else
                    cbBatteryType.Text = cbBatteryType.Items.Item(0).ToString
                End If
            End If

            rsDB.Close()
            cnDB.Close()
        Catch ex As Exception
            ' Any connection or query error is shown to the user, and the list keeps whatever was
            ' added before the error.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the version list for the selected battery, using the table that matches the current
    ''' cbCarType text.
    ''' </summary>
    Private Sub cbBatteryType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBatteryType.SelectedValueChanged
        Dim bTemp As Boolean
        Dim i, j As Integer

        bTemp = False

        Try
            Dim cnDB As New ADODB.Connection
            cnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;" & _
                "Data Source=" & Application.StartupPath & "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;" & _
                "Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='YOUR_DB_PASSWORD';" & _
                "Jet OLEDB:Global Partial Bulk Ops=2"
            cnDB.Open()

            Dim rsDB As New ADODB.Recordset
            rsDB.CursorLocation = ADODB.CursorLocationEnum.adUseClient

            If cbCarType.Text = "DC DRIVE" Then
                rsDB.Open("SELECT * FROM BatteryType_DCDRIVE", cnDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                rsDB.Open("SELECT * FROM BatteryType_ACDRIVE", cnDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            End If

            Dim sBatteryName As String
            Dim sTemp, sEMSVerInDB As String

            sTemp = ""
            sEMSVerInDB = ""
            cbEMSSWVer.Items.Clear()

            If rsDB.RecordCount > 0 Then
                rsDB.MoveFirst()

                For i = 0 To rsDB.RecordCount - 1
                    Try
                        sBatteryName = rsDB.Fields("BatteryType").Value

                        ' The match is exact. If more than one row matches, each one adds its
                        ' versions to the list.
                        If sBatteryName = cbBatteryType.Text Then
                            sEMSVerInDB = rsDB.Fields("EMSSWVer").Value

                            ' The field holds colon-terminated entries. For example "1.0:1.1:"
                            ' adds "1.0" and "1.1". Text after the last colon is not added, and
                            ' "::" adds an empty entry.
                            For j = 1 To sEMSVerInDB.Length
                                If Mid(sEMSVerInDB, j, 1) = ":" Then
                                    cbEMSSWVer.Items.Add(sTemp)
                                    sTemp = ""
                                Else
                                    sTemp = sTemp & Mid(sEMSVerInDB, j, 1)
                                End If
                            Next

                            bTemp = True
                        End If
                    Catch ex As Exception

                    End Try

                    rsDB.MoveNext()
                Next

                ' The first parsed version is selected. If a matched row produced no entries,
                ' Item(0) raises an exception that the outer Catch reports.
                If bTemp = True Then cbEMSSWVer.Text = cbEMSSWVer.Items.Item(0).ToString
            End If

            rsDB.Close()
            cnDB.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub dlgBatteryWarranty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts False so that closing by Cancel or the window's close box reports no acceptance.
        bGo = False
        tbCarNum.Text = "R21"

        cbCarType.Items.Clear()
        cbCarType.Items.Add("DC DRIVE")
        cbCarType.Items.Add("AC DRIVE")
        ' When gsCarType matches an item, this selection starts the battery and version cascade.
        cbCarType.Text = gsCarType

        tbSummaryMaster.Text = ""
        tbErrorMaster.Text = ""

        ' BeginInvoke delays the focus call until after Load has finished and the form can take
        ' focus.
        Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbCarNum})
    End Sub
    ''' <summary>
    ''' The checks run in order. The first one that fails shows a message, refocuses its control and
    ''' returns, leaving the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Trim(tbCarNum.Text) = "" Then
            MsgBox("Enter Car Num!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbCarNum})
            Exit Sub
        End If

        ' SelectedIndex is -1 when the typed text matches no list item, even if the box is not
        ' empty.
        If cbCarType.SelectedIndex = -1 Then
            MsgBox("Invalid Car Type!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbCarType})
            Exit Sub
        End If

        If cbBatteryType.SelectedIndex = -1 Then
            MsgBox("Invalid Battery Type!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbBatteryType})
            Exit Sub
        End If

        If cbEMSSWVer.SelectedIndex = -1 Then
            MsgBox("Invalid EMS Software Ver!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbEMSSWVer})
            Exit Sub
        End If

        If Trim(tbSummaryMaster.Text) = "" Then
            MsgBox("Select Summary Master!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbSummaryMaster})
            Exit Sub
        End If

        If Trim(tbErrorMaster.Text) = "" Then
            MsgBox("Select Error Master!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbErrorMaster})
            Exit Sub
        End If

        ' The globals are written only after every check passes. The car number and file paths are
        ' trimmed, but the combo texts are not.
        gsWarranty_CarNum = Trim(tbCarNum.Text)
        gsWarranty_CarType = cbCarType.Text
        gsWarranty_BatteryType = cbBatteryType.Text
        gsWarranty_EMSVer = cbEMSSWVer.Text

        gsWarranty_SummaryMaster = Trim(tbSummaryMaster.Text)
        gsWarranty_ErrorMaster = Trim(tbErrorMaster.Text)

        bGo = True

        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' bGo stays False, so the caller treats this as a cancel.
        Me.Close()
    End Sub
    Private Sub btnSummaryMasterBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummaryMasterBrowse.Click
        ofdBatteryWarranty.Filter = "Excel File (*.xls)|*.xls"
        ofdBatteryWarranty.Title = "EMS Analyzer - Choose Summary Master (*.xls)"

        ' The start folder falls back from the car folder to "EMS Files" to the base folder. For
        ' example, car R21 gives gsHDDforDownload & "EMS Files\R21". gsHDDforDownload is joined
        ' directly, so it must end with a separator.
        If My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files" & "\" & Trim(tbCarNum.Text)) = True Then
            ofdBatteryWarranty.InitialDirectory = gsHDDforDownload & "EMS Files" & "\" & Trim(tbCarNum.Text)
        ElseIf My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files") = True Then
            ofdBatteryWarranty.InitialDirectory = gsHDDforDownload & "EMS Files"
        Else
            ofdBatteryWarranty.InitialDirectory = gsHDDforDownload
        End If

        ' Clearing FileName keeps the previous pick from being prefilled.
        ofdBatteryWarranty.FileName = ""

        ' On cancel the text box keeps its earlier value.
        If ofdBatteryWarranty.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tbSummaryMaster.Text = ofdBatteryWarranty.FileName
        End If
    End Sub
    Private Sub btnErrorMasterBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErrorMasterBrowse.Click
        ' The file dialog is shared with the summary browse, so Filter and Title are set again on
        ' each click.
        ofdBatteryWarranty.Filter = "Excel File (*.xls)|*.xls"
        ofdBatteryWarranty.Title = "EMS Analyzer - Choose Error Master (*.xls)"

        If My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files" & "\" & Trim(tbCarNum.Text)) = True Then
            ofdBatteryWarranty.InitialDirectory = gsHDDforDownload & "EMS Files" & "\" & Trim(tbCarNum.Text)
        ElseIf My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files") = True Then
            ofdBatteryWarranty.InitialDirectory = gsHDDforDownload & "EMS Files"
        Else
            ofdBatteryWarranty.InitialDirectory = gsHDDforDownload
        End If

        ofdBatteryWarranty.FileName = ""

        If ofdBatteryWarranty.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tbErrorMaster.Text = ofdBatteryWarranty.FileName
        End If
    End Sub
End Class
