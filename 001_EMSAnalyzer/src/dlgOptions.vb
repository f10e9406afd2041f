''' <summary>
''' Edits the SOC limits, distance unit, download folder and baud rate kept in globals. Load copies
''' the globals into the controls. OK checks the fields in order and stops at the first bad one;
''' once all pass, it writes the globals, stores them through Save_To_Database and closes. Cancel
''' closes without touching either.
''' </summary>
Public Class dlgOptions

   Private Sub dlgOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      ' Filled from the globals that Database_Load read from Settings, so Cancel leaves them as
      ' they are and the next opening shows them again.
      tbeoclimit.Text = gseoclimit
      tbeodlimit.Text = gseodlimit
      cbUnitforDistance.Text = gsUnitforDistance
      tbHDDforDownload.Text = gsHDDforDownload
      cbBaudRate.Text = CStr(giBaudRate)

   End Sub

   Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

      ' On each failed check the message is shown, focus on the offending control is queued with
      ' BeginInvoke, and the handler returns before any global is changed, so nothing is stored
      ' until all five checks pass.
      If Trim(tbeoclimit.Text) = "" Or Not IsNumeric(Trim(tbeoclimit.Text)) Then
         MsgBox("Enter a numeric SOC limit in eoc for TheoCap!")
         Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbeoclimit})
         Exit Sub
      End If

      If Trim(tbeodlimit.Text) = "" Or Not IsNumeric(Trim(tbeodlimit.Text)) Then
         MsgBox("Enter a numeric SOC limit in eod for TheoCap!")
         Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbeodlimit})
         Exit Sub
      End If

      ' Typed text that matches no list entry leaves SelectedIndex at -1, so only a listed unit is
      ' accepted.
      If cbUnitforDistance.SelectedIndex = -1 Then
         MsgBox("Invalid Unit of Distance!")
         Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbUnitforDistance})
         Exit Sub
      End If

      ' Any non-blank text passes here; the folder is not checked on disk.
      If Trim(tbHDDforDownload.Text) = "" Then
         MsgBox("Enter Download Folder!")
         Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {tbHDDforDownload})
         Exit Sub
      End If

      If cbBaudRate.SelectedIndex = -1 Then
         MsgBox("Invalid Baud Rate!")
         Me.BeginInvoke(New DelegateForFocusOnControl(AddressOf DelegateFunctionForFocusOnControl), New Object() {cbBaudRate})
         Exit Sub
      End If

      gseoclimit = Trim(tbeoclimit.Text)
      gseodlimit = Trim(tbeodlimit.Text)
      gsUnitforDistance = cbUnitforDistance.Text
      ' The download folder is joined to "EMS Files" with no separator, so it is saved ending in
      ' one.
      gsHDDforDownload = Trim(tbHDDforDownload.Text)
      ' Either slash counts as an ending, so "C:\Data" becomes "C:\Data\" while "C:\Data/" is kept
      ' as is.
      If Not (gsHDDforDownload.EndsWith("\") Or gsHDDforDownload.EndsWith("/")) Then
         gsHDDforDownload = gsHDDforDownload & IO.Path.DirectorySeparatorChar
      End If
      ' Connect opens the port at this rate.
      giBaudRate = CInt(cbBaudRate.Text)
      ' The globals are already updated, so if saving fails, its message is shown and the new
      ' values still apply for this session.
      Save_To_Database()
      Me.Close()

   End Sub

   Private Sub Save_To_Database()

      Try

         Dim cnDB As New ADODB.Connection
         Dim rsDB As New ADODB.Recordset

         With cnDB
            .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & Application.StartupPath & "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='DB_PASSWORD_PLACEHOLDER';Jet OLEDB:Global Partial Bulk Ops=2"
            .Open()
         End With

         ' The first row of Settings, the one Database_Load reads, is overwritten.
         With rsDB
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' With an empty Settings table there is no current row, so the field writes fail and
            ' the error goes to the Catch.
            .Open("SELECT * FROM Settings", cnDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
            .Fields("eoclimit").Value = gseoclimit
            .Fields("eodlimit").Value = gseodlimit
            .Fields("UnitforDistance").Value = gsUnitforDistance
            .Fields("HDDforDownload").Value = gsHDDforDownload
            .Fields("BaudRate").Value = giBaudRate
            .Update()
            .Close()
         End With
         cnDB.Close()

      Catch ex As Exception
         MsgBox(ex.Message)
      End Try

   End Sub

   ''' <summary>
   ''' Closes without changing the globals or the database.
   ''' </summary>
   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
      Me.Close()
   End Sub
End Class
