''' <summary>
''' Collects and validates the settings for one analysis run; when OK passes every check, it copies
''' them into shared global variables and closes with bGo set to True. Loading seeds the lists from
''' globals such as gsCarType. Choosing a car type reads the matching BatteryType table from
''' Settings.mdb to fill the battery list, and choosing a battery reads its EMS software versions
''' from the same table, so selections cascade from car type to battery to version. The data type
''' choice decides which of the distance, technician, odometer and SOC limit controls are enabled
''' and later required. Cancel and every failed check leave bGo False.
''' </summary>
Public Class dlgAnalysis

#Region "VARIABLES DECLARATION"
    ''' <summary>
    ''' Result flag read after the dialog closes. It is reset to False on load, on Cancel and at the
    ''' start of each OK attempt, and set True only after btnOK_Click passes every check and has
    ''' stored all globals.
    ''' </summary>
    Public bGo As Boolean
#End Region

#Region "FORM EVENTS"
    Private Sub dlgAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        'Set the initial conditions
        bGo = False
        'Populate the combo-boxes to the corresponding selected values in the main form
        tbCarNum.Text = "R21"

        ' Setting Text to gsCarType below selects the matching item when there is one, which
        ' raises cbCarType_SelectedValueChanged and so fills the battery and EMS version lists. A
        ' value matching neither entry leaves SelectedIndex at -1, and OK will reject it.
        cbCarType.Items.Clear()
        cbCarType.Items.Add("DC DRIVE")
        cbCarType.Items.Add("AC DRIVE")
        cbCarType.Text = gsCarType

        cbeoclimit.Items.Clear()
        ' Offers whole-number SOC limits from 0 to 100 (101 entries). gseoclimit must equal one of
        ' these strings for cbDataType_SelectedValueChanged to select it; the same holds for the
        ' eod list and gseodlimit.
        For i = 0 To 100
            cbeoclimit.Items.Add(CStr(i))
        Next

        cbeodlimit.Items.Clear()
        For i = 0 To 100
            cbeodlimit.Items.Add(CStr(i))
        Next

        cbUnitforDistance.Items.Clear()
        cbUnitforDistance.Items.Add("KM")
        cbUnitforDistance.Items.Add("MILE")

        cbDataType.Items.Clear()
        cbDataType.Items.Add("Charge")
        cbDataType.Items.Add("Drive")
        cbDataType.Items.Add("Equalize")
        cbDataType.Items.Add("Idle (Charge)")
        cbDataType.Items.Add("Idle (Drive)")
        cbDataType.Items.Add("Summary and Error")
        ' Choosing Charge here fires cbDataType_SelectedValueChanged, so the form starts with the
        ' summary-only controls cleared and disabled.
        cbDataType.Text = "Charge"

        'Put focus on car num
        'Let the form load properly before setting the focus
        Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbCarNum})
    End Sub
#End Region

#Region "SUBS AND FUNTIONS"
    ''' <summary>
    ''' Rebuilds the battery list from BatteryType_DCDRIVE when the car type is DC DRIVE, and from
    ''' BatteryType_ACDRIVE for any other text. It then reselects gsBatteryType if the table holds
    ''' it, or else the first row. Any connection or query error is shown in a message box and
    ''' leaves the list as it stood at that point.
    ''' </summary>
    Private Sub cbCarType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCarType.SelectedValueChanged
        Dim bFound As Boolean = False
        Dim db As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim i As Integer
        Dim sBatteryType As String

        Try
            'Create a connection to Settings database
            db = New ADODB.Connection
            db.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & Application.StartupPath & "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='<DB_PASSWORD>';Jet OLEDB:Global Partial Bulk Ops=2"
            db.Open()
            'Retrieve data from Settings database for the selected TABLENAME
            rs = New ADODB.Recordset
            ' A client-side cursor gives a real RecordCount, which the loop below uses as its
            ' bound.
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            If cbCarType.Text = "DC DRIVE" Then
                rs.Open("SELECT * FROM BatteryType_DCDRIVE", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                rs.Open("SELECT * FROM BatteryType_ACDRIVE", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            End If

            cbBatteryType.Items.Clear()
            If rs.RecordCount > 0 Then
                rs.MoveFirst()
                For i = 0 To rs.RecordCount - 1
                    ' A row whose BatteryType cannot be read as a string is skipped silently.
                    ' MoveNext still runs, so the loop keeps step with RecordCount.
                    Try
                        sBatteryType = rs.Fields("BatteryType").Value
                        cbBatteryType.Items.Add(sBatteryType)
                        If sBatteryType = gsBatteryType Then
                            bFound = True
                        End If
                    Catch ex As Exception

                    End Try
                    rs.MoveNext()
                Next
            End If
            rs.Close()
            db.Close()

            ' Assigning Text selects an item and raises cbBatteryType_SelectedValueChanged, which
            ' refills the EMS version list. With an empty table nothing is selected, and OK later
            ' stops at the battery check.
            If cbBatteryType.Items.Count > 0 Then
                If bFound = True Then
                    cbBatteryType.Text = gsBatteryType
                Else
                    cbBatteryType.Text = cbBatteryType.Items(0).ToString
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks fields in a fixed order and stops at the first failure: it shows a message and moves
    ''' focus to that control while the dialog stays open. Only when all checks pass are the globals
    ''' written and the form closed.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bGo = False

        'Check if car number is specified
        If Trim(tbCarNum.Text) = "" Then
            MsgBox("Enter Car Num!")
            ' Focus is queued with BeginInvoke so it is applied after this handler exits; the same
            ' pattern repeats for each check below.
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbCarNum})
            Exit Sub
        End If

        'Check if car type is specified
        If cbCarType.SelectedIndex = -1 Then
            MsgBox("Invalid Car Type!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbCarType})
            Exit Sub
        End If

        'Check if battery type is specified
        If cbBatteryType.SelectedIndex = -1 Then
            MsgBox("Invalid Battery Type!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbBatteryType})
            Exit Sub
        End If

        'Check if EMS Ver is specified
        If cbEMSSWVer.SelectedIndex = -1 Then
            MsgBox("Invalid EMS Software Ver!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbEMSSWVer})
            Exit Sub
        End If

        'Check if data type is specified
        If cbDataType.SelectedIndex = -1 Then
            MsgBox("Invalid Data Type!")
            Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbDataType})
            Exit Sub
        End If

        'Check if unit for distance is specified, only if data type = "Summary and Error" OR Drive
        If cbDataType.Text = "Summary and Error" Or cbDataType.Text = "Drive" Or cbDataType.Text = "Idle (Drive)" Then
            ' The unit is required only for Summary and Error, Drive and Idle (Drive), the same
            ' types for which cbDataType_SelectedValueChanged enables the unit list.
            If cbUnitforDistance.SelectedIndex = -1 Then
                MsgBox("Invalid Unit of Distance!")
                Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbUnitforDistance})
                Exit Sub
            End If
        End If

        If cbDataType.Text = "Summary and Error" Then
            'Check if name of ser engineer / tech is specified
            If Trim(tbUsername.Text) = "" Then
                MsgBox("Enter Service Engineer /Technician name!")
                Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbUsername})
                Exit Sub
            End If

            'Check if odometer reading is specified
            If Trim(tbOdometerReading.Text) = "" Then
                MsgBox("Enter Odometer Reading")
                Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbOdometerReading})
                Exit Sub
            End If

            'Check if odometer reading is numeric
            If Not IsNumeric(Trim(tbOdometerReading.Text)) Then
                MsgBox("Odometer Reading should be numeric")
                Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbOdometerReading})
                Exit Sub
            End If

            'Check if soc limit in eoc is specified
            If cbeoclimit.SelectedIndex = -1 Then
                MsgBox("Invalid SOC limit in eoc for TheoCap!")
                Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbeoclimit})
                Exit Sub
            End If

            'Check if soc limit in eod is specified
            If cbeodlimit.SelectedIndex = -1 Then
                MsgBox("Invalid SOC limit in eod for TheoCap!")
                Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbeodlimit})
                Exit Sub
            End If
        End If

        'Store the selected value in the ModgVarDec globals
        gsAnalysis_CarNum = Trim(tbCarNum.Text)
        gsAnalysis_CarType = cbCarType.Text
        gsAnalysis_BatteryType = cbBatteryType.Text
        gsAnalysis_EMSVer = cbEMSSWVer.Text

        'Store data type in terms of gsAnalysis_DataType
        If cbDataType.Text = "Charge" Then
            ' Maps the displayed label to the stored code, e.g. "Idle (Drive)" becomes
            ' "DISCHARGEIDLE"; the final Else covers "Summary and Error", which becomes "SUMERR".
            gsAnalysis_DataType = "CHARGE"
        ElseIf cbDataType.Text = "Drive" Then
            gsAnalysis_DataType = "DISCHARGE"
        ElseIf cbDataType.Text = "Equalize" Then
            gsAnalysis_DataType = "EQUALIZE"
        ElseIf cbDataType.Text = "Idle (Charge)" Then
            gsAnalysis_DataType = "CHARGEIDLE"
        ElseIf cbDataType.Text = "Idle (Drive)" Then
            gsAnalysis_DataType = "DISCHARGEIDLE"
        Else
            gsAnalysis_DataType = "SUMERR"
        End If

        'Store the unit of distance of the selected value in the ModgVarDec globals
        If cbDataType.Text = "Summary and Error" Or cbDataType.Text = "Drive" Or cbDataType.Text = "Idle (Drive)" Then
            gsAnalysis_UnitOfDistance = cbUnitforDistance.Text
        Else
            ' Other data types keep the global default unit, since their unit list is cleared and
            ' disabled.
            gsAnalysis_UnitOfDistance = gsUnitforDistance
        End If

        'Store the name of service engineer /technician only if data type is "Summary and Error"
        If cbDataType.Text = "Summary and Error" Then
            gsAnalysis_Username = Trim(tbUsername.Text)
            gsAnalysis_OdometerReading = Trim(tbOdometerReading.Text)
            gsAnalysis_eoclimit = cbeoclimit.Text
            gsAnalysis_eodlimit = cbeodlimit.Text
        Else
            ' Placeholders for data types that never show these fields: a fixed name, an odometer
            ' of "0" and the global SOC limits.
            gsAnalysis_Username = "NONAME"
            gsAnalysis_OdometerReading = "0"
            gsAnalysis_eoclimit = gseoclimit
            gsAnalysis_eodlimit = gseodlimit
        End If

        'Store the selected date as shown in the date picker
        gsAnalysis_Date = dtpDate.Text

        ' Set only here, after every global has been written, so a True flag means the analysis
        ' values are complete.
        bGo = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the EMS version list for the selected battery from the EMSSWVer field of the car
    ''' type's table, then selects the first version when a matching row was found. The table is
    ''' chosen from cbCarType.Text, so the result depends on the car type already being set. Errors
    ''' are reported in a message box.
    ''' </summary>
    Private Sub cbBatteryType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbBatteryType.SelectedValueChanged
        Dim bFound As Boolean = False

        Dim db As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim i, j As Integer

        Dim sBatteryType, sEMSverAfterSel, sEMSVerInDB As String
        Try
            'Create a connection to Settings database
            db = New ADODB.Connection
            db.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & Application.StartupPath & "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='<DB_PASSWORD>';Jet OLEDB:Global Partial Bulk Ops=2"
            db.Open()
            'Retrieve data from Settings database for the selected TABLENAME
            rs = New ADODB.Recordset
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            If cbCarType.Text = "DC DRIVE" Then
                rs.Open("SELECT * FROM BatteryType_DCDRIVE", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                rs.Open("SELECT * FROM BatteryType_ACDRIVE", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            End If

            ' Collects the characters of the current version between colons.
            sEMSverAfterSel = ""
            sEMSVerInDB = ""

            cbEMSSWVer.Items.Clear()
            If rs.RecordCount > 0 Then
                rs.MoveFirst()
                For i = 0 To rs.RecordCount - 1
                    Try
                        sBatteryType = rs.Fields("BatteryType").Value
                        If sBatteryType = cbBatteryType.Text Then
                            sEMSVerInDB = rs.Fields("EMSSWVer").Value
                            ' Splits the field on colons and adds each version when its closing
                            ' colon is reached. For example, "2.1:2.3:" adds "2.1" and then "2.3".
                            ' Mid is 1-based, so j runs from 1 to the length.
                            For j = 1 To sEMSVerInDB.Length
                                If Mid(sEMSVerInDB, j, 1) = ":" Then
                                    cbEMSSWVer.Items.Add(sEMSverAfterSel)
                                    sEMSverAfterSel = ""
                                Else
                                    sEMSverAfterSel = sEMSverAfterSel & Mid(sEMSVerInDB, j, 1)
                                End If
                            Next
                            bFound = True
                        End If
                    Catch ex As Exception

                    End Try
                    rs.MoveNext()
                Next

                If bFound = True Then
                    cbEMSSWVer.Text = cbEMSSWVer.Items(0).ToString
                End If
            End If
            rs.Close()
            db.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bGo = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' For Summary and Error, enables the summary-only inputs and seeds them from global defaults;
    ''' for any other type, clears and disables them. The Drive check runs afterwards, so Drive and
    ''' Idle (Drive) get the unit list back after the Else branch disabled it.
    ''' </summary>
    Private Sub cbDataType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDataType.SelectedValueChanged
        If cbDataType.Text = "Summary and Error" Then
            cbUnitforDistance.Text = gsUnitforDistance
            cbUnitforDistance.Enabled = True
            tbUsername.Enabled = True
            tbOdometerReading.Enabled = True
            cbeoclimit.Enabled = True
            cbeoclimit.Text = gseoclimit
            cbeodlimit.Enabled = True
            cbeodlimit.Text = gseodlimit
        Else
            ' These cleared values are not read for non-summary types, because btnOK_Click
            ' substitutes defaults for them.
            cbUnitforDistance.SelectedIndex = -1
            cbUnitforDistance.Enabled = False
            tbUsername.Text = ""
            tbUsername.Enabled = False
            tbOdometerReading.Text = ""
            tbOdometerReading.Enabled = False
            cbeoclimit.SelectedIndex = -1
            cbeoclimit.Enabled = False
            cbeodlimit.SelectedIndex = -1
            cbeodlimit.Enabled = False
        End If

        If cbDataType.Text = "Drive" Or cbDataType.Text = "Idle (Drive)" Then
            cbUnitforDistance.Text = gsUnitforDistance
            cbUnitforDistance.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Any text other than MILE, including the empty selection left when the unit list is cleared,
    ''' labels the odometer in kilometres.
    ''' </summary>
    Private Sub cbUnitforDistance_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnitforDistance.SelectedValueChanged
        If cbUnitforDistance.Text = "MILE" Then
            lblOdometerReading.Text = "Odometer Reading (in Miles): "
        Else
            lblOdometerReading.Text = "Odometer Reading (in Kms): "
        End If
    End Sub
#End Region

End Class
