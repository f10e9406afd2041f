''' <summary>
''' Lets the user choose, for the BV graph and the Others graph separately, between automatic
''' scaling and a fixed date/value range, and pick which series each graph plots. On load it fills
''' the controls from shared global settings. The Add/Remove buttons move names between an "All"
''' list and a "Reqd" list, and the Auto/Manual radio buttons enable or clear the scale fields. OK
''' validates only the manual sides, then writes the ranges and flags back to the globals and the
''' graphs on frmMain, refreshes the main form's labels and saves the series choices to the settings
''' database.
''' </summary>
Public Class dlgGraphSettings
    ''' <summary>
    ''' Scratch value that carries a stored OLE Automation date into a DateTimePicker; it holds
    ''' nothing between calls.
    ''' </summary>
    Dim dtDate As Date

    ''' <summary>
    ''' Scale mode runs before the axis lists, but the two are independent, so the order only
    ''' matters for which control ends up focused.
    ''' </summary>
    Private Sub dlgGraphSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GraphSettings_ModeAndScale_Initialize()
        GraphSettings_Yaxis_Initialize()
    End Sub
    ''' <summary>
    ''' Mirrors the stored Auto flag of each graph onto its radio pair; Manual also reloads the
    ''' stored limits, and Auto blanks them and disables the scale group.
    ''' </summary>
    Public Sub GraphSettings_ModeAndScale_Initialize()

        If gbntgBV_Auto = True Then
            rbBVManual.Checked = False
            rbBVAuto.Checked = True
            dtpBVXmin.Text = ""
            dtpBVXmax.Text = ""
            tbBVYmin.Text = ""
            tbBVYmax.Text = ""
            gbBVScale.Enabled = False
        Else
            rbBVAuto.Checked = False
            rbBVManual.Checked = True
            gbBVScale.Enabled = True
            ' The stored X limits are OA dates, where the whole part is the day and the fraction
            ' is the time, so a fraction of .25 shows as 06:00.
            dtDate = Date.FromOADate(gdblntgBV_Xmin)
            dtpBVXmin.Value = dtDate
            dtDate = Date.FromOADate(gdblntgBV_Xmax)
            dtpBVXmax.Value = dtDate
            tbBVYmin.Text = Format(gdblntgBV_Ymin, "0.00")
            tbBVYmax.Text = Format(gdblntgBV_Ymax, "0.00")
            dtpBVXmin.Focus()
        End If

        If gbntgOthers_Auto = True Then
            rbOthersManual.Checked = False
            rbOthersAuto.Checked = True
            dtpOthersXmin.Text = ""
            dtpOthersXmax.Text = ""
            tbOthersYmin.Text = ""
            tbOthersYmax.Text = ""
            gbOthersScale.Enabled = False
        Else
            rbOthersAuto.Checked = False
            rbOthersManual.Checked = True
            gbOthersScale.Enabled = True
            dtDate = Date.FromOADate(gdblntgOthers_Xmin)
            dtpOthersXmin.Value = dtDate
            dtDate = Date.FromOADate(gdblntgOthers_Xmax)
            dtpOthersXmax.Value = dtDate
            tbOthersYmin.Text = Format(gdblntgOthers_Ymin, "0.00")
            tbOthersYmax.Text = Format(gdblntgOthers_Ymax, "0.00")
            dtpOthersXmin.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Splits each graph's series into the Reqd list (flag set) and the All list (flag clear), in
    ''' index order, then selects the first entry of each non-empty list.
    ''' </summary>
    Public Sub GraphSettings_Yaxis_Initialize()
        Dim i As Integer

        lbBVYaxisAll.Items.Clear()
        lbBVYaxisReqd.Items.Clear()

        ' The eight BV series are named by position, so flag index 0 is "BV1" and index 7 is
        ' "BV8"; btnOK_Click relies on the same naming to map names back to flags.
        For i = 0 To 7
            If gbntgBV_Yaxis(i) = True Then
                lbBVYaxisReqd.Items.Add("BV" & (i + 1))
            Else
                lbBVYaxisAll.Items.Add("BV" & (i + 1))
            End If

        Next

        ' Setting a ListBox's Text selects the item with that text, which gives the Add/Remove
        ' buttons a current item to move.
        If lbBVYaxisAll.Items.Count > 0 Then lbBVYaxisAll.Text = lbBVYaxisAll.Items.Item(0).ToString
        If lbBVYaxisReqd.Items.Count > 0 Then lbBVYaxisReqd.Text = lbBVYaxisReqd.Items.Item(0).ToString

        lbOthersYaxisAll.Items.Clear()
        lbOthersYaxisReqd.Items.Clear()

        ' Series whose display flag is off go into neither list, so they cannot be picked, and
        ' btnOK_Click will clear their Y-axis flag.
        For i = 0 To 22
            If gbntgOthers_Yaxis(i) = True And gbOthers_Display(i) = True Then
                lbOthersYaxisReqd.Items.Add(gsntgOthers_Yaxis(i))
            ElseIf gbOthers_Display(i) = True Then
                lbOthersYaxisAll.Items.Add(gsntgOthers_Yaxis(i))
            End If
        Next

        If lbOthersYaxisAll.Items.Count > 0 Then lbOthersYaxisAll.Text = lbOthersYaxisAll.Items.Item(0).ToString
        If lbOthersYaxisReqd.Items.Count > 0 Then lbOthersYaxisReqd.Text = lbOthersYaxisReqd.Items.Item(0).ToString
    End Sub

    ''' <summary>
    ''' Moves the selected All item to the end of Reqd and selects it there, then reselects a
    ''' neighbour in All so repeated clicks keep working.
    ''' </summary>
    Private Sub btnBVYaxisAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBVYaxisAdd.Click
        Dim m As Integer

        ' Reqd is capped at eight entries. The BV list has only eight names, so the cap only
        ' limits the Others graph, which offers up to 23.
        If lbBVYaxisReqd.Items.Count < 8 And lbBVYaxisAll.Items.Count > 0 Then
            ' The index is captured before removal so the neighbour can be chosen afterwards. For
            ' example, with All = BV2, BV5, BV7 and BV5 selected, m is 1, and after removal index
            ' 0 (BV2) is selected.
            m = lbBVYaxisAll.Items.IndexOf(lbBVYaxisAll.Text)
            lbBVYaxisReqd.Items.Add(lbBVYaxisAll.Text)
            lbBVYaxisReqd.Update()
            If lbBVYaxisReqd.Items.Count > 0 Then lbBVYaxisReqd.Text = lbBVYaxisReqd.Items.Item(lbBVYaxisReqd.Items.Count - 1).ToString
            lbBVYaxisAll.Items.Remove(lbBVYaxisAll.Text)
            lbBVYaxisAll.Update()
            ' When the removed item was first (m = 0), the item that slid into index 0 is selected
            ' instead of index -1.
            If lbBVYaxisAll.Items.Count > 0 Then
                If m = 0 Then
                    lbBVYaxisAll.Text = lbBVYaxisAll.Items.Item(m).ToString
                Else
                    lbBVYaxisAll.Text = lbBVYaxisAll.Items.Item(m - 1).ToString
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverse of the Add handler: moves the selected Reqd item to the end of All and reselects the
    ''' neighbour in Reqd.
    ''' </summary>
    Private Sub btnBVYaxisRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBVYaxisRemove.Click
        Dim m As Integer

        ' Requiring more than one entry keeps at least one series plotted on the graph.
        If lbBVYaxisReqd.Items.Count > 1 Then
            m = lbBVYaxisReqd.Items.IndexOf(lbBVYaxisReqd.Text)
            lbBVYaxisAll.Items.Add(lbBVYaxisReqd.Text)
            lbBVYaxisAll.Update()
            If lbBVYaxisAll.Items.Count > 0 Then lbBVYaxisAll.Text = lbBVYaxisAll.Items.Item(lbBVYaxisAll.Items.Count - 1).ToString
            lbBVYaxisReqd.Items.Remove(lbBVYaxisReqd.Text)
            lbBVYaxisReqd.Update()
            If lbBVYaxisReqd.Items.Count > 0 Then
                If m = 0 Then
                    lbBVYaxisReqd.Text = lbBVYaxisReqd.Items.Item(m).ToString
                Else
                    lbBVYaxisReqd.Text = lbBVYaxisReqd.Items.Item(m - 1).ToString
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same move-and-reselect logic as btnBVYaxisAdd_Click, applied to the Others lists, where the
    ''' cap of eight does take effect.
    ''' </summary>
    Private Sub btnOthersYaxisAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOthersYaxisAdd.Click
        Dim m As Integer

        If lbOthersYaxisReqd.Items.Count < 8 And lbOthersYaxisAll.Items.Count > 0 Then
            m = lbOthersYaxisAll.Items.IndexOf(lbOthersYaxisAll.Text)
            lbOthersYaxisReqd.Items.Add(lbOthersYaxisAll.Text)
            lbOthersYaxisReqd.Update()
            If lbOthersYaxisReqd.Items.Count > 0 Then lbOthersYaxisReqd.Text = lbOthersYaxisReqd.Items.Item(lbOthersYaxisReqd.Items.Count - 1).ToString
            lbOthersYaxisAll.Items.Remove(lbOthersYaxisAll.Text)
            lbOthersYaxisAll.Update()
            If lbOthersYaxisAll.Items.Count > 0 Then
                If m = 0 Then
                    lbOthersYaxisAll.Text = lbOthersYaxisAll.Items.Item(m).ToString
                Else
                    lbOthersYaxisAll.Text = lbOthersYaxisAll.Items.Item(m - 1).ToString
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as btnBVYaxisRemove_Click for the Others lists, which also always keep at least one
    ''' series.
    ''' </summary>
    Private Sub btnOthersYaxisRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOthersYaxisRemove.Click
        Dim m As Integer

        If lbOthersYaxisReqd.Items.Count > 1 Then
            m = lbOthersYaxisReqd.Items.IndexOf(lbOthersYaxisReqd.Text)
            lbOthersYaxisAll.Items.Add(lbOthersYaxisReqd.Text)
            lbOthersYaxisAll.Update()
            If lbOthersYaxisAll.Items.Count > 0 Then lbOthersYaxisAll.Text = lbOthersYaxisAll.Items.Item(lbOthersYaxisAll.Items.Count - 1).ToString
            lbOthersYaxisReqd.Items.Remove(lbOthersYaxisReqd.Text)
            lbOthersYaxisReqd.Update()
            If lbOthersYaxisReqd.Items.Count > 0 Then
                If m = 0 Then
                    lbOthersYaxisReqd.Text = lbOthersYaxisReqd.Items.Item(m).ToString
                Else
                    lbOthersYaxisReqd.Text = lbOthersYaxisReqd.Items.Item(m - 1).ToString
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switching to Manual reloads the last saved limits, not whatever was typed before switching
    ''' to Auto, because the Auto handler blanked the fields.
    ''' </summary>
    Private Sub rbBVManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBVManual.Click
        gbBVScale.Enabled = True
        dtDate = Date.FromOADate(gdblntgBV_Xmin)
        dtpBVXmin.Value = dtDate
        dtDate = Date.FromOADate(gdblntgBV_Xmax)
        dtpBVXmax.Value = dtDate
        tbBVYmin.Text = Format(gdblntgBV_Ymin, "0.00")
        tbBVYmax.Text = Format(gdblntgBV_Ymax, "0.00")
        dtpBVXmin.Focus()
    End Sub

    ''' <summary>
    ''' Auto clears the fields but leaves the stored global limits alone, so a later switch back to
    ''' Manual brings them back.
    ''' </summary>
    Private Sub rbBVAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBVAuto.Click
        dtpBVXmin.Text = ""
        dtpBVXmax.Text = ""
        tbBVYmin.Text = ""
        tbBVYmax.Text = ""
        gbBVScale.Enabled = False
    End Sub

    ''' <summary>
    ''' Others counterpart of rbBVManual_Click, reloading that graph's stored limits.
    ''' </summary>
    Private Sub rbOthersManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOthersManual.Click
        gbOthersScale.Enabled = True
        dtDate = Date.FromOADate(gdblntgOthers_Xmin)
        dtpOthersXmin.Value = dtDate
        dtDate = Date.FromOADate(gdblntgOthers_Xmax)
        dtpOthersXmax.Value = dtDate
        tbOthersYmin.Text = Format(gdblntgOthers_Ymin, "0.00")
        tbOthersYmax.Text = Format(gdblntgOthers_Ymax, "0.00")
        dtpOthersXmin.Focus()
    End Sub

    ''' <summary>
    ''' Others counterpart of rbBVAuto_Click.
    ''' </summary>
    Private Sub rbOthersAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOthersAuto.Click
        dtpOthersXmin.Text = ""
        dtpOthersXmax.Text = ""
        tbOthersYmin.Text = ""
        tbOthersYmax.Text = ""
        gbOthersScale.Enabled = False
    End Sub

    ''' <summary>
    ''' All validation happens before any global is changed, so a rejected entry leaves the settings
    ''' exactly as they were and keeps the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        Dim j As Integer
        Dim blnFound As Boolean

        ' Checks run in a fixed order and stop at the first failure, focusing the offending field.
        ' For example, Ymin "5" with Ymax "2" passes the empty, numeric and equality checks and
        ' fails on the ordering check.
        If rbBVManual.Checked = True Then
            ' The dates are compared as OA doubles, so a difference in time of day alone is enough
            ' to pass.
            If dtpBVXmin.Value.ToOADate = dtpBVXmax.Value.ToOADate Then
                MsgBox("Xmin and Xmax should not be same")
                dtpBVXmin.Focus()
                Exit Sub
            End If
            If dtpBVXmin.Value.ToOADate > dtpBVXmax.Value.ToOADate Then
                MsgBox("Xmin should be less than Xmax")
                dtpBVXmin.Focus()
                Exit Sub
            End If
            If tbBVYmin.Text = "" Then
                MsgBox("Ymin should not empty")
                tbBVYmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(tbBVYmin.Text) Then
                MsgBox("Ymin should be numeric")
                tbBVYmin.Focus()
                Exit Sub
            End If
            If tbBVYmax.Text = "" Then
                MsgBox("Ymax should not empty")
                tbBVYmax.Focus()
                Exit Sub
            End If
            If Not IsNumeric(tbBVYmax.Text) Then
                MsgBox("Ymax should be numeric")
                tbBVYmax.Focus()
                Exit Sub
            End If
            ' Ymin and Ymax are only converted to Double after the empty and IsNumeric checks, so
            ' CDbl does not see blank input here.
            If CDbl(Trim(tbBVYmin.Text)) = CDbl(Trim(tbBVYmax.Text)) Then
                MsgBox("Ymin and Ymax should not be same")
                tbBVYmin.Focus()
                Exit Sub
            End If
            If CDbl(Trim(tbBVYmin.Text)) > CDbl(Trim(tbBVYmax.Text)) Then
                MsgBox("Ymin should be less than Ymax")
                tbBVYmin.Focus()
                Exit Sub
            End If
        End If
        ' Same rules as the BV block, applied to the Others scale fields.
        If rbOthersManual.Checked = True Then
            If dtpOthersXmin.Value.ToOADate = dtpOthersXmax.Value.ToOADate Then
                MsgBox("Xmin and Xmax should not be same")
                dtpOthersXmin.Focus()
                Exit Sub
            End If
            If dtpOthersXmin.Value.ToOADate > dtpOthersXmax.Value.ToOADate Then
                MsgBox("Xmin should be less than Xmax")
                dtpOthersXmin.Focus()
                Exit Sub
            End If
            If tbOthersYmin.Text = "" Then
                MsgBox("Ymin should not empty")
                tbOthersYmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(tbOthersYmin.Text) Then
                MsgBox("Ymin should be numeric")
                tbOthersYmin.Focus()
                Exit Sub
            End If
            If tbOthersYmax.Text = "" Then
                MsgBox("Ymax should not empty")
                tbOthersYmax.Focus()
                Exit Sub
            End If
            If Not IsNumeric(tbOthersYmax.Text) Then
                MsgBox("Ymax should be numeric")
                tbOthersYmax.Focus()
                Exit Sub
            End If
            If CDbl(Trim(tbOthersYmin.Text)) = CDbl(Trim(tbOthersYmax.Text)) Then
                MsgBox("Ymin and Ymax should not be same")
                tbOthersYmin.Focus()
                Exit Sub
            End If
            If CDbl(Trim(tbOthersYmin.Text)) > CDbl(Trim(tbOthersYmax.Text)) Then
                MsgBox("Ymin should be less than Ymax")
                tbOthersYmin.Focus()
                Exit Sub
            End If
        End If
        ' Auto only sets the flag; the previous manual limits stay stored for the next Manual
        ' session.
        If rbBVAuto.Checked = True Then
            gbntgBV_Auto = True
        Else
            ' The graph range is applied first and then the same values are kept in the globals
            ' that initialise this dialog next time.
            frmMain.ntgBV.SetRange(dtpBVXmin.Value.ToOADate, dtpBVXmax.Value.ToOADate, CDbl(tbBVYmin.Text), CDbl(tbBVYmax.Text))
            gdblntgBV_Xmin = dtpBVXmin.Value.ToOADate
            gdblntgBV_Xmax = dtpBVXmax.Value.ToOADate
            gdblntgBV_Ymin = CDbl(tbBVYmin.Text)
            gdblntgBV_Ymax = CDbl(tbBVYmax.Text)
            gbntgBV_Auto = False
        End If
        If rbOthersAuto.Checked = True Then
            gbntgOthers_Auto = True
        Else
            frmMain.ntgOthers.SetRange(dtpOthersXmin.Value.ToOADate, dtpOthersXmax.Value.ToOADate, CDbl(tbOthersYmin.Text), CDbl(tbOthersYmax.Text))
            gdblntgOthers_Xmin = dtpOthersXmin.Value.ToOADate
            gdblntgOthers_Xmax = dtpOthersXmax.Value.ToOADate
            gdblntgOthers_Ymin = CDbl(tbOthersYmin.Text)
            gdblntgOthers_Ymax = CDbl(tbOthersYmax.Text)
            gbntgOthers_Auto = False
        End If

        ' Rebuilds all eight BV flags from the Reqd list by matching the name "BV" & (i + 1); any
        ' name not found clears its flag.
        For i = 0 To 7
            blnFound = False
            For j = 0 To lbBVYaxisReqd.Items.Count - 1
                If "BV" & (i + 1) = lbBVYaxisReqd.Items.Item(j).ToString Then blnFound = True
            Next
            If blnFound = True Then
                gbntgBV_Yaxis(i) = True
            Else
                gbntgBV_Yaxis(i) = False
            End If
        Next
        frmMain.Monitor_BatteryVoltages_Labels_Update()

        ' Others flags are matched by series name, so a hidden series, absent from both lists,
        ' always ends up False.
        For i = 0 To 22
            blnFound = False
            For j = 0 To lbOthersYaxisReqd.Items.Count - 1
                If gsntgOthers_Yaxis(i) = lbOthersYaxisReqd.Items.Item(j).ToString Then blnFound = True
            Next
            If blnFound = True Then
                gbntgOthers_Yaxis(i) = True
            Else
                gbntgOthers_Yaxis(i) = False
            End If
        Next
        ' The main form's labels are refreshed only after both flag arrays have been rewritten.
        frmMain.Monitor_Others_Labels_Update()
        ' Only the series selections are written to the database; scale mode and limits are kept
        ' in the globals alone.
        Database_Save()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the two series selections into the Settings table of the database file in the
    ''' application folder. Any error is shown in a message box, and the caller still closes the
    ''' dialog.
    ''' </summary>
    Private Sub Database_Save()
        Try
            Dim i As Integer
            Dim rs1 As ADODB.Recordset
            Dim cn As New ADODB.Connection
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False; User ID=Admin;Data Source=" & Application.StartupPath & "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='YOUR_DATABASE_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
            cn.Open()
            rs1 = New ADODB.Recordset
            rs1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' The query has no WHERE clause, so the update goes to the record the recordset opens
            ' on, the first row returned.
            rs1.Open("SELECT * FROM Settings", cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim str As String
            str = ""
            ' Selected BV indices are saved as zero-based numbers each followed by a colon, so BV1
            ' and BV3 give "0:2:" and no selection gives an empty string.
            For i = 0 To 7
                If gbntgBV_Yaxis(i) = True Then str = str & CStr(i) & ":"
            Next
            rs1.Fields("BV_Yaxis").Value = str
            str = ""
            ' Others indices use the same colon format but include only displayed series, matching
            ' the flags just rebuilt in btnOK_Click.
            For i = 0 To 22
                If gbntgOthers_Yaxis(i) = True And gbOthers_Display(i) = True Then str = str & CStr(i) & ":"
            Next
            rs1.Fields("Others_Yaxis").Value = str
            ' Update commits the edits to both fields before the recordset and connection are
            ' closed.
            rs1.Update()
            rs1.Close()
            cn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
