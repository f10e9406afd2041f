''' <summary>
''' Shows saved vehicle-information or calibration records from a local Access database in a
''' read-only grid. The user can copy one record's values into the main form's global arrays, or
''' delete one record or all of them after a password check. The global flag
''' gbUploadVehicleInformation chooses the mode everywhere: which .mdb file and table are opened,
''' how many grid columns exist (31 or 22), which field names are read, and which global array
''' receives the chosen row. On load the grid columns are built before the rows are filled, because
''' filling writes cells by column index. Each database action opens its own connection, and errors
''' are shown in a message box instead of being passed to the caller.
''' </summary>
Public Class dlgUpload

    ''' <summary>
    ''' The order matters: Upload_Initialize must create the columns for the current mode before
    ''' Upload_FromDatabase writes into them by index, or the cell writes would refer to columns
    ''' that do not exist.
    ''' </summary>
    Private Sub dlgUpload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Upload_Initialize()
        Call Upload_FromDatabase()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid layout for the current mode. Both layouts share columns 0 to 4 (car
    ''' number, date read, car type, battery type, EMS version); the delete-selected handler also
    ''' uses these five columns to find a record in the database.
    ''' </summary>
    Public Sub Upload_Initialize()
        dgvUpload.ColumnHeadersVisible = True ' default visiblity for Column Header is true
        dgvUpload.RowHeadersVisible = False ' Row Headers is not needed
        dgvUpload.AllowUserToAddRows = False ' Do not allow user to add row as it connected with SQL database and so on
        dgvUpload.AllowUserToDeleteRows = False ' Do not allow user to delete row as it connected with SQL database and so on
        dgvUpload.AllowUserToOrderColumns = False ' Do not allow user to re-order column
        dgvUpload.AllowUserToResizeColumns = False ' Do not allow user to re-size column
        dgvUpload.AllowUserToResizeRows = False ' Do not allow user to re-size row
        dgvUpload.ReadOnly = True ' Read only for all cells, this will be true
        ' Clearing first drops any layout left from the other mode. Setting ColumnCount afterwards
        ' then creates that many blank columns, indexed from 0, which the lines below name and
        ' configure.
        Call dgvUpload.Columns.Clear()
        If gbUploadVehicleInformation = True Then
            ' 31 columns are the 5 shared ones plus 26 value columns at indexes 5 to 30. These
            ' hold fields Veh1 to Veh26 and match the 5 To 30 loop in btnOK_Click.
            dgvUpload.ColumnCount = 31
            dgvUpload.Columns(0).Name = "Car Num"
            dgvUpload.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' Every column is made not sortable, so clicking a header never reorders the rows;
            ' they stay in the order the recordset returned them.
            dgvUpload.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Freezing the first column keeps the car number in view while the user scrolls
            ' sideways across the wide rows.
            dgvUpload.Columns(0).Frozen = True
            dgvUpload.Columns(1).Name = "Date Read"
            dgvUpload.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(2).Name = "Car Type"
            dgvUpload.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(3).Name = "Battery Type"
            dgvUpload.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(4).Name = "EMS Ver"
            dgvUpload.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(5).Name = "Vehicle Serial Number"
            dgvUpload.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(6).Name = "Build Date"
            dgvUpload.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(7).Name = "Motor Serial Number"
            dgvUpload.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(8).Name = "Date When Installed"
            dgvUpload.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(9).Name = "Controller Serial Number"
            dgvUpload.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(10).Name = "Date When Installed"
            dgvUpload.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(11).Name = "SW Version"
            dgvUpload.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(11).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(12).Name = "EMS Serial Number"
            dgvUpload.Columns(12).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(12).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(13).Name = "Date When Installed"
            dgvUpload.Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(14).Name = "SW Version"
            dgvUpload.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(14).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(15).Name = "Charger Serial Number"
            dgvUpload.Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(15).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(16).Name = "Date When Installed"
            dgvUpload.Columns(16).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(16).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(17).Name = "Battery Pack #1 Serial Number"
            dgvUpload.Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(17).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(18).Name = "Date of Pack #1 Installed"
            dgvUpload.Columns(18).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(18).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(19).Name = "Km of Pack #1 installed"
            dgvUpload.Columns(19).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(19).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(20).Name = "Battery Pack #2 Serial Number"
            dgvUpload.Columns(20).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(20).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(21).Name = "Date of Pack #2 Installed"
            dgvUpload.Columns(21).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(21).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(22).Name = "Km of Pack #2 installed"
            dgvUpload.Columns(22).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(22).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(23).Name = "Battery Pack #3 Serial Number"
            dgvUpload.Columns(23).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(23).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(24).Name = "Date of Pack #3 Installed"
            dgvUpload.Columns(24).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(24).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(25).Name = "Km of Pack #3 installed"
            dgvUpload.Columns(25).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(25).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(26).Name = "Battery Pack #4 Serial Number"
            dgvUpload.Columns(26).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(26).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(27).Name = "Date of Pack #4 Installed"
            dgvUpload.Columns(27).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(27).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(28).Name = "Km of Pack #4 installed"
            dgvUpload.Columns(28).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(28).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(29).Name = "Last Service Date"
            dgvUpload.Columns(29).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(29).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(30).Name = "Odometer (Km) at last service"
            dgvUpload.Columns(30).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(30).SortMode = DataGridViewColumnSortMode.NotSortable
        Else
            ' 22 columns are the 5 shared ones plus 17 value columns at indexes 5 to 21. These
            ' hold fields Cal1 to Cal17 and match the 5 To 21 loop in btnOK_Click.
            dgvUpload.ColumnCount = 22
            dgvUpload.Columns(0).Name = "Car Num"
            dgvUpload.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(0).Frozen = True
            dgvUpload.Columns(1).Name = "Date Read"
            dgvUpload.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(2).Name = "Car Type"
            dgvUpload.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(3).Name = "Battery Type"
            dgvUpload.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(4).Name = "EMS Ver"
            dgvUpload.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Columns 5 to 12 carry the same labels in every calibration layout; only the labels
            ' of columns 13 to 21 depend on the branch below.
            dgvUpload.Columns(5).Name = "BV1 Factor"
            dgvUpload.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(6).Name = "BV2 Factor"
            dgvUpload.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(7).Name = "BV3 Factor"
            dgvUpload.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(8).Name = "BV4 Factor"
            dgvUpload.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(9).Name = "BV5 Factor"
            dgvUpload.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(10).Name = "BV6 Factor"
            dgvUpload.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(11).Name = "BV7 Factor"
            dgvUpload.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(11).SortMode = DataGridViewColumnSortMode.NotSortable
            dgvUpload.Columns(12).Name = "BV8 Factor"
            dgvUpload.Columns(12).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgvUpload.Columns(12).SortMode = DataGridViewColumnSortMode.NotSortable
            ' The labels for columns 13 to 21 come from the current global car settings, not from
            ' the car type stored in each row, so every loaded row is shown under the same
            ' headers. All three branches name the same nine columns, so the count stays 22.
            ' Example: "DC DRIVE", "CMP" and version 1.80 take this branch; the same pair at 1.84
            ' or above takes the next one; any other car type or battery type takes the Else
            ' branch at any version.
            If gsCarType = "DC DRIVE" And gsBatteryType = "CMP" And gsngEMSVer < 1.84 Then
                dgvUpload.Columns(13).Name = "Charger Shunt Factor (CS)"
                dgvUpload.Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(14).Name = "Charger Shunt Offset Factor (CSOS)"
                dgvUpload.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(14).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(15).Name = "Battery Shunt Factor (BS)"
                dgvUpload.Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(15).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(16).Name = "Battery Shunt Offset Factor (BSOS)"
                dgvUpload.Columns(16).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(16).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(17).Name = "Chg Factor"
                dgvUpload.Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(17).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(18).Name = "Iprog Factor"
                dgvUpload.Columns(18).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(18).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(19).Name = "Vprog Factor"
                dgvUpload.Columns(19).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(19).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(20).Name = "SOC Factor"
                dgvUpload.Columns(20).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(20).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(21).Name = "Speed Factor"
                dgvUpload.Columns(21).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(21).SortMode = DataGridViewColumnSortMode.NotSortable
            ElseIf gsCarType = "DC DRIVE" And gsBatteryType = "CMP" And gsngEMSVer >= 1.84 Then
                dgvUpload.Columns(13).Name = "SOC Factor"
                dgvUpload.Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(14).Name = "Charger Shunt Offset Factor (CSOS)"
                dgvUpload.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(14).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(15).Name = "Battery Shunt Factor (BS)"
                dgvUpload.Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(15).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(16).Name = "Battery Shunt Offset Factor (BSOS)"
                dgvUpload.Columns(16).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(16).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(17).Name = "Motor Temperature Factor"
                dgvUpload.Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(17).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(18).Name = "Iprog Factor"
                dgvUpload.Columns(18).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(18).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(19).Name = "MaxDV Factor"
                dgvUpload.Columns(19).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(19).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(20).Name = "AvgDV Factor"
                dgvUpload.Columns(20).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(20).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(21).Name = "Over voltage shutdown Factor"
                dgvUpload.Columns(21).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(21).SortMode = DataGridViewColumnSortMode.NotSortable
            Else
                dgvUpload.Columns(13).Name = "SOC Factor"
                dgvUpload.Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(14).Name = "dVdT check (in mins)"
                dgvUpload.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(14).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(15).Name = "Battery Shunt Factor (BS)"
                dgvUpload.Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(15).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(16).Name = "Battery Shunt Offset Factor (BSOS)"
                dgvUpload.Columns(16).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(16).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(17).Name = "Motor Temperature Factor"
                dgvUpload.Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(17).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(18).Name = "Iprog Factor"
                dgvUpload.Columns(18).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(18).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(19).Name = "Dv (Dr) factor"
                dgvUpload.Columns(19).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(19).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(20).Name = "Dv (Ch) factor"
                dgvUpload.Columns(20).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(20).SortMode = DataGridViewColumnSortMode.NotSortable
                dgvUpload.Columns(21).Name = "Over voltage shutdown Factor"
                dgvUpload.Columns(21).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgvUpload.Columns(21).SortMode = DataGridViewColumnSortMode.NotSortable
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads every record of the table for the current mode into the grid, one grid row per record,
    ''' in the order the recordset returns them. It expects Upload_Initialize to have run for the
    ''' same mode, so that column indexes up to 30 or 21 exist.
    ''' </summary>
    Public Sub Upload_FromDatabase()

        Dim objConnection As ADODB.Connection
        Dim objRecordset As ADODB.Recordset
        Dim i As Integer
        Try
            objConnection = New ADODB.Connection

            If gbUploadVehicleInformation = True Then
                ' The database file is looked up in the application's startup folder. Share Deny
                ' None lets other connections open the same file while this one is open.
                objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Vehicle Information.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='VEHICLE_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
            Else
                objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Calibration.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='CALIBRATION_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
            End If
            objConnection.Open()

            objRecordset = New ADODB.Recordset
            ' A client-side cursor makes RecordCount return the real number of records. The code
            ' relies on that count both to size the grid and to bound the loop below.
            objRecordset.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            If gbUploadVehicleInformation = True Then
                objRecordset.Open("SELECT * FROM VehicleInformation", objConnection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                objRecordset.Open("SELECT * FROM Calibration", objConnection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            End If
            ' Rows are cleared before the empty check, so an empty table leaves an empty grid
            ' instead of rows from an earlier load.
            dgvUpload.Rows.Clear() ' reset data grid view
            ' With no records, both objects are closed and the grid stays empty. The OK and clear
            ' buttons then leave at their own Rows.Count checks.
            If objRecordset.RecordCount = 0 Then
                objRecordset.Close()
                objConnection.Close()
                Exit Sub
            End If


            ' Adding RecordCount rows at once creates them all up front. The loop then writes row
            ' i from the current record and advances, so grid row i matches record i; with 3
            ' records, rows 0, 1 and 2 are filled in turn.
            dgvUpload.Rows.Add(objRecordset.RecordCount)
            For i = 0 To objRecordset.RecordCount - 1
                ' CStr turns each field into text. A Null field cannot be converted by CStr, so
                ' the exception jumps to the Catch, and the rows already added but not yet written
                ' stay blank.
                dgvUpload(0, i).Value = CStr(objRecordset.Fields("CarNum").Value)
                dgvUpload(1, i).Value = CStr(objRecordset.Fields("DateRead").Value)
                dgvUpload(2, i).Value = CStr(objRecordset.Fields("CarType").Value)
                dgvUpload(3, i).Value = CStr(objRecordset.Fields("BatteryType").Value)
                dgvUpload(4, i).Value = CStr(objRecordset.Fields("EMSVer").Value)
                If gbUploadVehicleInformation = True Then
                    ' Fields Veh1 to Veh26 go to columns 5 to 30 in order. btnOK_Click later
                    ' copies these columns into gsVehicleInformation 0 to 25 in the same order.
                    dgvUpload(5, i).Value = CStr(objRecordset.Fields("Veh1").Value)
                    dgvUpload(6, i).Value = CStr(objRecordset.Fields("Veh2").Value)
                    dgvUpload(7, i).Value = CStr(objRecordset.Fields("Veh3").Value)
                    dgvUpload(8, i).Value = CStr(objRecordset.Fields("Veh4").Value)
                    dgvUpload(9, i).Value = CStr(objRecordset.Fields("Veh5").Value)
                    dgvUpload(10, i).Value = CStr(objRecordset.Fields("Veh6").Value)
                    dgvUpload(11, i).Value = CStr(objRecordset.Fields("Veh7").Value)
                    dgvUpload(12, i).Value = CStr(objRecordset.Fields("Veh8").Value)
                    dgvUpload(13, i).Value = CStr(objRecordset.Fields("Veh9").Value)
                    dgvUpload(14, i).Value = CStr(objRecordset.Fields("Veh10").Value)
                    dgvUpload(15, i).Value = CStr(objRecordset.Fields("Veh11").Value)
                    dgvUpload(16, i).Value = CStr(objRecordset.Fields("Veh12").Value)
                    dgvUpload(17, i).Value = CStr(objRecordset.Fields("Veh13").Value)
                    dgvUpload(18, i).Value = CStr(objRecordset.Fields("Veh14").Value)
                    dgvUpload(19, i).Value = CStr(objRecordset.Fields("Veh15").Value)
                    dgvUpload(20, i).Value = CStr(objRecordset.Fields("Veh16").Value)
                    dgvUpload(21, i).Value = CStr(objRecordset.Fields("Veh17").Value)
                    dgvUpload(22, i).Value = CStr(objRecordset.Fields("Veh18").Value)
                    dgvUpload(23, i).Value = CStr(objRecordset.Fields("Veh19").Value)
                    dgvUpload(24, i).Value = CStr(objRecordset.Fields("Veh20").Value)
                    dgvUpload(25, i).Value = CStr(objRecordset.Fields("Veh21").Value)
                    dgvUpload(26, i).Value = CStr(objRecordset.Fields("Veh22").Value)
                    dgvUpload(27, i).Value = CStr(objRecordset.Fields("Veh23").Value)
                    dgvUpload(28, i).Value = CStr(objRecordset.Fields("Veh24").Value)
                    dgvUpload(29, i).Value = CStr(objRecordset.Fields("Veh25").Value)
                    dgvUpload(30, i).Value = CStr(objRecordset.Fields("Veh26").Value)
                Else
                    ' Fields Cal1 to Cal17 go to columns 5 to 21 in order. btnOK_Click later
                    ' copies these columns into gsCalibration 0 to 16.
                    dgvUpload(5, i).Value = CStr(objRecordset.Fields("Cal1").Value)
                    dgvUpload(6, i).Value = CStr(objRecordset.Fields("Cal2").Value)
                    dgvUpload(7, i).Value = CStr(objRecordset.Fields("Cal3").Value)
                    dgvUpload(8, i).Value = CStr(objRecordset.Fields("Cal4").Value)
                    dgvUpload(9, i).Value = CStr(objRecordset.Fields("Cal5").Value)
                    dgvUpload(10, i).Value = CStr(objRecordset.Fields("Cal6").Value)
                    dgvUpload(11, i).Value = CStr(objRecordset.Fields("Cal7").Value)
                    dgvUpload(12, i).Value = CStr(objRecordset.Fields("Cal8").Value)
                    dgvUpload(13, i).Value = CStr(objRecordset.Fields("Cal9").Value)
                    dgvUpload(14, i).Value = CStr(objRecordset.Fields("Cal10").Value)
                    dgvUpload(15, i).Value = CStr(objRecordset.Fields("Cal11").Value)
                    dgvUpload(16, i).Value = CStr(objRecordset.Fields("Cal12").Value)
                    dgvUpload(17, i).Value = CStr(objRecordset.Fields("Cal13").Value)
                    dgvUpload(18, i).Value = CStr(objRecordset.Fields("Cal14").Value)
                    dgvUpload(19, i).Value = CStr(objRecordset.Fields("Cal15").Value)
                    dgvUpload(20, i).Value = CStr(objRecordset.Fields("Cal16").Value)
                    dgvUpload(21, i).Value = CStr(objRecordset.Fields("Cal17").Value)
                End If

                ' Moving to the next record here keeps the recordset position in step with the
                ' grid row index i.
                objRecordset.MoveNext()
            Next
            objRecordset.Close()
            objConnection.Close()

        Catch ex As Exception
            ' Any failure, such as a missing file, a rejected open or an unknown field name, is
            ' shown as the exception text. The dialog stays open with whatever rows were written
            ' before the failure.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the value columns of the current row into the global array for the mode, then asks
    ''' frmMain to refresh its text boxes. The shared key columns 0 to 4 are not copied, and the
    ''' dialog is not closed here.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        ' An empty grid has nothing to copy. Leaving here also avoids reading CurrentRow when no
        ' row exists.
        If dgvUpload.Rows.Count <= 0 Then
            Exit Sub
        Else
            If gbUploadVehicleInformation = True Then
                For i = 5 To 30
                    ' Column i goes to element i - 5, so column 5 becomes element 0 and column 30
                    ' becomes element 25, giving 26 values. The row read is CurrentRow, the row
                    ' holding the current cell.
                    gsVehicleInformation(i - 5) = CStr(dgvUpload(i, dgvUpload.CurrentRow.Index).Value)
                Next
                ' The refresh is called after the loop, so the text boxes read the array only once
                ' it is fully filled.
                frmMain.VehicleInformation_TextBoxes_Update()
            Else
                For i = 5 To 21
                    ' Same shift for calibration: column 5 becomes element 0 and column 21 becomes
                    ' element 16, giving 17 values.
                    gsCalibration(i - 5) = CStr(dgvUpload(i, dgvUpload.CurrentRow.Index).Value)
                Next
                frmMain.Calibration_Textboxes_Update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing only hides the choice; the global arrays change only if OK was pressed before.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes every record of the current mode's table after a password check, then empties the
    ''' grid.
    ''' </summary>
    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        Dim objConnection As ADODB.Connection

        Try
            ' With no rows shown there is nothing to delete, and the password prompt is skipped as
            ' well.
            If dgvUpload.Rows.Count <= 0 Then
                Exit Sub
            End If

            ' ShowDialog blocks until the password dialog closes. This code learns the outcome
            ' only through the global gbPassword.
            Call dlgPassword.ShowDialog()
            If gbPassword = False Then
                Exit Sub
            End If
            ' The flag is reset straight away, so the next protected action has to ask for the
            ' password again.
            gbPassword = False
            objConnection = New ADODB.Connection

            If gbUploadVehicleInformation = True Then
                objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Vehicle Information.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='VEHICLE_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
            Else
                objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Calibration.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='CALIBRATION_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
            End If

            objConnection.Open()
            If gbUploadVehicleInformation = True Then
                ' The statement has no WHERE clause, so it removes every row of the table; Jet
                ' accepts the DELETE * FROM form.
                objConnection.Execute("DELETE * FROM VehicleInformation")
            Else
                objConnection.Execute("DELETE * FROM Calibration")
            End If
            objConnection.Close()

            ' The grid is cleared only after the delete and the close succeed. If Execute throws,
            ' the Catch runs and the grid keeps its rows.
            dgvUpload.Rows.Clear()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the single database record that matches the current grid row on the five shared
    ''' columns, then removes that row from the grid. Like clear-all, it needs the password first.
    ''' </summary>
    Private Sub btnClearSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelected.Click
        Dim objConnection As ADODB.Connection
        Dim objRecordset As ADODB.Recordset
        Dim i As Integer

        Try
            If dgvUpload.Rows.Count <= 0 Then
                Exit Sub
            End If

            Call dlgPassword.ShowDialog()
            If gbPassword = False Then
                Exit Sub
            End If
            gbPassword = False
            objConnection = New ADODB.Connection

            If gbUploadVehicleInformation = True Then
                objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Vehicle Information.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='VEHICLE_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
            Else
                objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Calibration.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='CALIBRATION_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
            End If

            objConnection.Open()
            objRecordset = New ADODB.Recordset
            objRecordset.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            If gbUploadVehicleInformation = True Then
                objRecordset.Open("SELECT * FROM VehicleInformation", objConnection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                objRecordset.Open("SELECT * FROM Calibration", objConnection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            End If
            ' Scans from the first record. The bound comes from RecordCount, which the client-side
            ' cursor makes exact.
            For i = 0 To objRecordset.RecordCount - 1
                If objRecordset.RecordCount > 0 Then
                    ' Both sides of each comparison are text made by CStr, because the grid cells
                    ' were filled with CStr in Upload_FromDatabase. Only the five shared columns
                    ' are compared, so two records that agree on those five and differ elsewhere
                    ' cannot be told apart, and the first one found is the one deleted.
                    If dgvUpload(0, dgvUpload.CurrentRow.Index).Value = CStr(objRecordset.Fields("CarNum").Value) And _
                    dgvUpload(1, dgvUpload.CurrentRow.Index).Value = CStr(objRecordset.Fields("DateRead").Value) And _
                    dgvUpload(2, dgvUpload.CurrentRow.Index).Value = CStr(objRecordset.Fields("CarType").Value) And _
                    dgvUpload(3, dgvUpload.CurrentRow.Index).Value = CStr(objRecordset.Fields("BatteryType").Value) And _
                    dgvUpload(4, dgvUpload.CurrentRow.Index).Value = CStr(objRecordset.Fields("EMSVer").Value) Then
                        ' The cursor stands on the matched record, so deleting the current record
                        ' removes exactly that one; Update follows through the optimistic-lock
                        ' recordset.
                        objRecordset.Delete(ADODB.AffectEnum.adAffectCurrent)
                        objRecordset.Update()
                        ' The grid row is removed only after the database delete, which keeps the
                        ' grid and the table showing the same records.
                        dgvUpload.Rows.Remove(dgvUpload.Rows(dgvUpload.CurrentRow.Index))
                        dgvUpload.Update()
                        ' Leaving the loop at the first match means at most one record is removed
                        ' per click. If nothing matches, the loop runs to its end and neither the
                        ' table nor the grid changes.
                        Exit For
                    End If
                End If
                ' The cursor advances only for records that did not match, because a match leaves
                ' the loop before reaching this line.
                objRecordset.MoveNext()
            Next
            objRecordset.Close()
            objConnection.Close()

        Catch ex As Exception
            ' Errors such as an open failure or a rejected delete are shown as the exception text;
            ' the grid keeps its rows unless the removal above had already run.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
