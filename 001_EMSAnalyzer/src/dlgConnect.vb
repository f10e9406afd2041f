''' <summary>
''' Lets the user pick a serial port, car type and battery type, then saves them. On OK the choices
''' go into the shared values gsPortName, gsCarType and gsBatteryType and are written to the
''' Settings table of Settings.mdb in the application folder. After that, gbConnect is set to True.
''' Load fills the port and car type lists from the saved values. The battery list is built only by
''' cbCarType_SelectedValueChanged, from a table chosen by car type, so it stays empty until a car
''' type is selected. gbConnect starts False on load and becomes True only after OK passes every
''' check, so callers can tell a confirmed dialog from a cancelled one.
''' </summary>
Public Class dlgConnect

   Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

      If cbPortName.SelectedIndex = -1 Then
         MsgBox("Invalid Serial Port!")
         ' BeginInvoke posts the focus call to run after this click handler returns, passing the
         ' combo box as its single argument, so focus ends on the field that failed.
         Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbPortName})
         Exit Sub
      End If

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

      ' The shared values must be set before Connect_To_Database, because that method writes these
      ' values to the database.
      gsPortName = cbPortName.Text
      gsCarType = cbCarType.Text
      gsBatteryType = cbBatteryType.Text
      ' Connect_To_Database catches and shows its own errors, so gbConnect is still set and the
      ' dialog still closes when saving fails.
      Connect_To_Database()
      gbConnect = True
      Me.Close()

   End Sub

   Private Sub dlgConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      '=============
      '   Variables
      '=============
      Dim bPortExist As Boolean
      Dim i As Integer

      ' Reset on every load, so closing through Cancel or the title bar leaves gbConnect False.
      gbConnect = False
      bPortExist = False

      '========================
      '   Fill COM Port Items
      '========================
      cbPortName.Items.Clear()
      ' Example: with ports COM1 and COM3 and gsPortName "COM3", COM3 is shown. If gsPortName is
      ' "COM5", the first listed port, COM1, is shown instead. With no ports the box stays empty,
      ' and OK reports an invalid port.
      For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
         cbPortName.Items.Add(My.Computer.Ports.SerialPortNames(i))
         If My.Computer.Ports.SerialPortNames(i) = gsPortName Then
            bPortExist = True
         End If
      Next i
      If cbPortName.Items.Count > 0 Then
         If bPortExist = True Then
            cbPortName.Text = gsPortName
         Else
            cbPortName.Text = cbPortName.Items(0).ToString
         End If
      End If

      '========================
      '   Fill Car Type Items
      '========================
      cbCarType.Items.Clear()
      cbCarType.Items.Add("DC DRIVE")
      cbCarType.Items.Add("AC DRIVE")
      ' Restores the saved car type. Battery types are loaded by cbCarType_SelectedValueChanged
      ' when the selection changes.
      cbCarType.Text = gsCarType


   End Sub
   ''' <summary>
   ''' Overwrites the fields of the first row returned by the Settings table rather than adding a
   ''' row. If the table has no rows, the field writes raise an error, which the Catch shows in a
   ''' message box.
   ''' </summary>
   Private Sub Connect_To_Database()

      Try

         '=============
         '   Variables
         '=============
         Dim cnDB As New ADODB.Connection
         Dim rsDB As New ADODB.Recordset


         '================================
         '   Configure Database Connection
         '================================
         With cnDB
            .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & Application.StartupPath & "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='DB_PASSWORD_PLACEHOLDER';Jet OLEDB:Global Partial Bulk Ops=2"
            .Open()
         End With

         '================================
         '   Open Database Recordset
         '================================
         With rsDB
            ' A client-side cursor makes RecordCount reliable after Open.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .Open("SELECT * FROM Settings", cnDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
            .Fields("PortName").Value = gsPortName
            .Fields("CarType").Value = gsCarType
            .Fields("BatteryType").Value = gsBatteryType
            .Update()
         End With

         '================================
         '   Close Database Connection
         '================================
         With rsDB
            .Close()
         End With
         With cnDB
            .Close()
         End With

      Catch ex As Exception
         ' The error is shown but not rethrown, so btnOK_Click carries on as if saving had worked.
         MsgBox(ex.Message)
         Exit Sub
      End Try


   End Sub
   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
      Me.Close()
   End Sub

   ''' <summary>
   ''' Runs on every change of car type, including changes made from code. It rebuilds the battery
   ''' list from the table for that car type.
   ''' </summary>
   Private Sub cbCarType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCarType.SelectedValueChanged


      '=============
      '   Variables
      '=============
      Dim sBatType As String
      Dim bBatTypeExist As Boolean

      Dim cnDB As ADODB.Connection
      Dim rsDB As ADODB.Recordset

      Dim i As Integer

      Try
         bBatTypeExist = False

         '================================
         '   Configure Database Connection
         '================================
         cnDB = New ADODB.Connection
         With cnDB
            .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & Application.StartupPath & "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='DB_PASSWORD_PLACEHOLDER';Jet OLEDB:Global Partial Bulk Ops=2"
            .Open()
         End With

         '================================
         '   Open Database Recordset
         '================================
         rsDB = New ADODB.Recordset
         With rsDB
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient

            '============================================
            '
            '   Open Battery Type Table For The Car Type
            '
            '============================================
            gsCarType = cbCarType.Text
            If gsCarType = "DC DRIVE" Then
               .Open("SELECT * FROM BatteryType_DCDRIVE", cnDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
            Else
               ' Any car type text other than "DC DRIVE" reads the AC table.
               .Open("SELECT * FROM BatteryType_ACDRIVE", cnDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
            End If

            cbBatteryType.Items.Clear()
            If .RecordCount > 0 Then
               .MoveFirst()
               For i = 0 To .RecordCount - 1
                  ' A row whose BatteryType cannot be read or added is skipped, and MoveNext still
                  ' advances the cursor.
                  Try
                     sBatType = .Fields("BatteryType").Value
                     cbBatteryType.Items.Add(sBatType)
                     If sBatType = gsBatteryType Then
                        bBatTypeExist = True
                     End If
                  Catch ex As Exception
                  End Try
                  .MoveNext()
               Next i
            End If
            .Close()
         End With

         '================================
         '   Close Database Connection
         '================================
         With cnDB
            .Close()
         End With

         ' Example: with battery types "A" and "B" and a saved gsBatteryType of "B", B stays
         ' selected. Otherwise the first item, A, is selected.
         If cbBatteryType.Items.Count > 0 Then
            If bBatTypeExist = True Then
               cbBatteryType.Text = gsBatteryType
            Else
               cbBatteryType.Text = cbBatteryType.Items(0).ToString
            End If
         End If

      Catch ex As Exception
         MsgBox(ex.Message)
      End Try


   End Sub
End Class
