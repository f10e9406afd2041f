' Loads an 8-by-8 table of fault texts from the Settings database and groups the monitor's setup
' and connection-update routines into two entry calls. Monitor_Load runs the display initializers
' in a fixed order, and Monitor_spEmsConnected_Update refreshes each monitor area, passing
' gsParam(20) to the fault area.
Option Strict Off
Option Explicit On

Imports AxNTGRAPHLib
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	
	Private Sub Monitor_Faults_Load()
		Dim i As Integer
		Dim j As Integer
		Dim k As Integer
		Dim cnDB As ADODB.Connection
		Dim rsDB As ADODB.Recordset
		
		Try
			' Every cell is cleared first, so cells past the last record stay empty.
			For i = 0 To 7
				For j = 0 To 7
					gsFault(i, j) = ""
				Next j
			Next i
			
			cnDB = New ADODB.Connection
			cnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" + Application.StartupPath + "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='YOUR_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
			
			cnDB.Open()
			
			rsDB = New ADODB.Recordset
			' A client-side cursor makes RecordCount return the real row count that the loop
			' relies on.
			rsDB.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			rsDB.Open("SELECT * FROM Faults", cnDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
			
			If rsDB.RecordCount > 0 Then
				rsDB.MoveFirst()
				i = 0
				j = 0
				' Cells fill row by row: record k=9 lands at (1,1), and after the 64th record i
				' reaches 8, so any later rows are ignored.
				For k = 0 To rsDB.RecordCount - 1
					If i < 8 And j < 8 Then
						' A failed field read leaves that cell empty but still advances the
						' position.
						Try
							If gsCarType = "DC DRIVE" Then
								gsFault(i, j) = rsDB.Fields("FAULTS_DCDRIVE").Value
							Else
								gsFault(i, j) = rsDB.Fields("FAULTS_ACDRIVE").Value
							End If
						Catch ex As Exception
						End Try
						j = j + 1
						If j = 8 Then
							i = i + 1
							If i = 8 Then
								Exit For
							Else
								j = 0
							End If
						End If
					End If
					rsDB.MoveNext()
				Next k
			End If
			
			rsDB.Close()
			cnDB.Close()
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub
	Public Sub Monitor_Load()
		Monitor_BatteryVoltages_Colors()
		Monitor_Others_Colors()
		Monitor_Variables_Initiate()
		Monitor_Others_Names()
		Monitor_Others_Display_Initialize()
		Monitor_Faults_Descriptions_Load()
	End Sub
	Public Sub Monitor_spEmsConnected_Update()
		Monitor_Parameters_spEmsConnected()
		Monitor_BatteryVoltages_spEmsConnected()
		Monitor_Others_spEmsConnected()
		Monitor_Faults_spEmsConnected(gsParam(20))
		Monitor_Download_spEmsConnected()
	End Sub
End Class
