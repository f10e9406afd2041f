' Turns a block of raw vehicle-information parameters into display strings, shows them on the form
' and stores them as a new database row. It also loads start-up settings and clears the status bar
' when communication drops. The shared arrays gsParam and gsVehicleInformation carry the data:
' VehicleInformation_Arrays_Update must fill gsVehicleInformation from gsParam before
' VehicleInformation_TextBoxes_Update or VehicleInformation_Database_Update reads it. Control
' updates are queued through BeginInvoke, so these methods can run on a thread other than the
' form's. Database_Load fills global settings and axis-selection flags from the first row of a
' settings table.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.IO.Ports
Imports ADODB
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Local Variables"


#End Region
#Region "Properties"

#End Region

#Region "Methods"
    ''' <summary>
    ''' Converts each of the 26 raw entries in gsParam into its display form at the same index of
    ''' gsVehicleInformation. Entries follow a pattern: a serial number copied as is, a date through
    ''' DoubleToDate, and then either a version scaled by 100 or a whole-number count. Nothing here
    ''' catches errors, so a non-numeric or negative value at a CUInt index raises an exception to
    ''' the caller and leaves the later entries unchanged.
    ''' </summary>
    Sub VehicleInformation_Arrays_Update()

        gsVehicleInformation(0) = gsParam(0)
        ' A non-numeric date parameter gives the default Date value from DoubleToDate rather than
        ' an error.
        gsVehicleInformation(1) = DoubleToDate(gsParam(1))
        gsVehicleInformation(2) = gsParam(2)
        gsVehicleInformation(3) = DoubleToDate(gsParam(3))
        gsVehicleInformation(4) = gsParam(4)
        gsVehicleInformation(5) = DoubleToDate(gsParam(5))
        ' The raw value is a whole number equal to the version times 100: "250" becomes 2.5 and is
        ' formatted "2.50". The decimal separator follows the current culture.
        gsVehicleInformation(6) = Format(CUInt(gsParam(6)) / 100, "0.00")
        gsVehicleInformation(7) = gsParam(7)
        gsVehicleInformation(8) = DoubleToDate(gsParam(8))
        gsVehicleInformation(9) = Format(CUInt(gsParam(9)) / 100, "0.00")
        gsVehicleInformation(10) = gsParam(10)
        gsVehicleInformation(11) = DoubleToDate(gsParam(11))
        gsVehicleInformation(12) = gsParam(12)
        gsVehicleInformation(13) = DoubleToDate(gsParam(13))
        ' CUInt rejects negatives and rounds a fractional string with banker's rounding, so "1234"
        ' stays "1234" while "12.5" becomes "12".
        gsVehicleInformation(14) = CStr(CUInt(gsParam(14)))
        gsVehicleInformation(15) = gsParam(15)
        gsVehicleInformation(16) = DoubleToDate(gsParam(16))
        gsVehicleInformation(17) = CStr(CUInt(gsParam(17)))
        gsVehicleInformation(18) = gsParam(18)
        gsVehicleInformation(19) = DoubleToDate(gsParam(19))
        gsVehicleInformation(20) = CStr(CUInt(gsParam(20)))
        gsVehicleInformation(21) = gsParam(21)
        gsVehicleInformation(22) = DoubleToDate(gsParam(22))
        gsVehicleInformation(23) = CStr(CUInt(gsParam(23)))
        gsVehicleInformation(24) = DoubleToDate(gsParam(24))
        gsVehicleInformation(25) = CStr(CUInt(gsParam(25)))
    End Sub

    ''' <summary>
    ''' Pushes each gsVehicleInformation entry to its matching control by queuing
    ''' DelegateFunctionForTextToControl on the form's UI thread. BeginInvoke returns at once, so
    ''' the updates run later in the order queued, and the form's handle must already exist.
    ''' </summary>
    Sub VehicleInformation_TextBoxes_Update()

        ' Each entry is read when its BeginInvoke call is made, so later changes to the array
        ' don't alter updates already queued. Index positions here must match those filled by
        ' VehicleInformation_Arrays_Update and saved by VehicleInformation_Database_Update.
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbVehicleSerialNumber, gsVehicleInformation(0))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_Vehicle, gsVehicleInformation(1))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbMotorSerialNumber, gsVehicleInformation(2))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_Motor, gsVehicleInformation(3))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbControllerSerialNumber, gsVehicleInformation(4))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_Controller, gsVehicleInformation(5))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbSWVersion_Controller, gsVehicleInformation(6))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbEMSSerialNumber, gsVehicleInformation(7))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_EMS, gsVehicleInformation(8))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbSWVersion_EMS, gsVehicleInformation(9))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbChargerSerialNumber, gsVehicleInformation(10))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_Charger, gsVehicleInformation(11))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBatteryPack1SerialNumber, gsVehicleInformation(12))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_BatteryPack1, gsVehicleInformation(13))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbKms_BatteryPack1, gsVehicleInformation(14))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBatteryPack2SerialNumber, gsVehicleInformation(15))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_BatteryPack2, gsVehicleInformation(16))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbKms_BatteryPack2, gsVehicleInformation(17))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBatteryPack3SerialNumber, gsVehicleInformation(18))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_BatteryPack3, gsVehicleInformation(19))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbKms_BatteryPack3, gsVehicleInformation(20))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBatteryPack4SerialNumber, gsVehicleInformation(21))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_BatteryPack4, gsVehicleInformation(22))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbKms_BatteryPack4, gsVehicleInformation(23))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), dtpDate_LastService, gsVehicleInformation(24))
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbKms_LastService, gsVehicleInformation(25))

    End Sub

    ''' <summary>
    ''' Converts a numeric day count to a Date after adding 1462 days: for "10", the value passed to
    ''' Date.FromOADate is 1472. Input that isn't numeric, or that FromOADate rejects, falls through
    ''' the empty Catch. The function then ends without a Return and gives the default Date value.
    ''' </summary>
    Function DoubleToDate(ByVal sDate As String) As Date
        Try
            If IsNumeric(sDate) Then
                ' The sum is stored back into the String parameter and converted to Double again,
                ' so its precision follows CStr of the Double.
                sDate = CStr(CDbl(sDate) + 1462)
                Return Date.FromOADate(CDbl(sDate))
            End If
        Catch

        End Try

    End Function

    ''' <summary>
    ''' Appends one row to the VehicleInformation table in the database file beside the executable.
    ''' The row combines the current car and battery settings with the 26 converted entries, and
    ''' column VehN receives gsVehicleInformation(N-1). Any failure while opening, filling or
    ''' updating is shown in a message box, and the row is not saved.
    ''' </summary>
    Sub VehicleInformation_Database_Update()
        Try

            Dim adoConn As New ADODB.Connection
            ' Mode=Share Deny None lets other processes keep the same file open at the same time.
            adoConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & Application.StartupPath & "\Vehicle Information.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='VEHICLE_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
            adoConn.Open()
            Dim adoRS As New ADODB.Recordset
            adoRS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' The SELECT returns every existing row only to get an updatable recordset. With a
            ' client-side cursor, the whole table is fetched before AddNew.
            adoRS.Open("SELECT * FROM VehicleInformation", adoConn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            adoRS.AddNew()
            adoRS.Fields("CarNum").Value = gsCarNum
            ' The timestamp is stored as text in day/month/year, 24-hour form, not as a Date
            ' value.
            adoRS.Fields("DateRead").Value = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
            adoRS.Fields("CarType").Value = gsCarType
            adoRS.Fields("BatteryType").Value = gsBatteryType
            adoRS.Fields("EMSVer").Value = CStr(gsngEMSVer)
            adoRS.Fields("Veh1").Value = gsVehicleInformation(0)
            adoRS.Fields("Veh2").Value = gsVehicleInformation(1)
            adoRS.Fields("Veh3").Value = gsVehicleInformation(2)
            adoRS.Fields("Veh4").Value = gsVehicleInformation(3)
            adoRS.Fields("Veh5").Value = gsVehicleInformation(4)
            adoRS.Fields("Veh6").Value = gsVehicleInformation(5)
            adoRS.Fields("Veh7").Value = gsVehicleInformation(6)
            adoRS.Fields("Veh8").Value = gsVehicleInformation(7)
            adoRS.Fields("Veh9").Value = gsVehicleInformation(8)
            adoRS.Fields("Veh10").Value = gsVehicleInformation(9)
            adoRS.Fields("Veh11").Value = gsVehicleInformation(10)
            adoRS.Fields("Veh12").Value = gsVehicleInformation(11)
            adoRS.Fields("Veh13").Value = gsVehicleInformation(12)
            adoRS.Fields("Veh14").Value = gsVehicleInformation(13)
            adoRS.Fields("Veh15").Value = gsVehicleInformation(14)
            adoRS.Fields("Veh16").Value = gsVehicleInformation(15)
            adoRS.Fields("Veh17").Value = gsVehicleInformation(16)
            adoRS.Fields("Veh18").Value = gsVehicleInformation(17)
            adoRS.Fields("Veh19").Value = gsVehicleInformation(18)
            adoRS.Fields("Veh20").Value = gsVehicleInformation(19)
            adoRS.Fields("Veh21").Value = gsVehicleInformation(20)
            adoRS.Fields("Veh22").Value = gsVehicleInformation(21)
            adoRS.Fields("Veh23").Value = gsVehicleInformation(22)
            adoRS.Fields("Veh24").Value = gsVehicleInformation(23)
            adoRS.Fields("Veh25").Value = gsVehicleInformation(24)
            adoRS.Fields("Veh26").Value = gsVehicleInformation(25)
            ' Only Update writes the new row to the file. Until then, the values set after AddNew
            ' exist only in the recordset.
            adoRS.Update()
            adoRS.Close()
            adoConn.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the status strip after communication is lost. It shows "No Communication!", blanks
    ''' the port, car type, battery type, version and status labels, and sets the status tooltip
    ''' back to "Status". All changes are queued to the UI thread with BeginInvoke.
    ''' </summary>
    Private Sub ssMain_spEmsDisconnected()

        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslCommunication, "No Communication!")
        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslPort, "")
        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslCartype, "")
        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslBatterytype, "")
        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslEMSVer, "")
        Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslStatus, "")
        Me.BeginInvoke(New DelegateForToolTipTextToToolStripStatusLabel(AddressOf DelegateFunctionForToolTipTextToToolStripStatusLabel), tsslStatus, "Status")

    End Sub

    ''' <summary>
    ''' Loads settings from the Settings table into globals, then parses two colon-separated lists
    ''' that switch on y-axis flags. An empty table, or a field that fails to convert, raises an
    ''' exception that stops the load at that point and is shown in a message box. Any settings
    ''' after that point keep their earlier values.
    ''' </summary>
    Private Sub Database_Load()
        Try

            Dim adoConn As New ADODB.Connection
            adoConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;User ID=Admin;Data Source=" & Application.StartupPath & "\Settings.mdb;Mode=Share Deny None;Extended Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='SETTINGS_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2"
            adoConn.Open()
            Dim adoRS As New ADODB.Recordset
            adoRS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' After Open, the recordset is positioned on the first row, which is the only row
            ' read.
            adoRS.Open("SELECT * FROM Settings", adoConn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            gsCarType = CStr(adoRS.Fields("CarType").Value)
            gsBatteryType = CStr(adoRS.Fields("BatteryType").Value)
            gseoclimit = CStr(adoRS.Fields("eoclimit").Value)
            gseodlimit = CStr(adoRS.Fields("eodlimit").Value)
            gsUnitforDistance = CStr(adoRS.Fields("UnitforDistance").Value)
            gsHDDforDownload = CStr(adoRS.Fields("HDDforDownload").Value)
            gsPortName = CStr(adoRS.Fields("PortName").Value)
            giBaudRate = CInt(adoRS.Fields("BaudRate").Value)

            ' Each token is ended by a colon, so a trailing token without one is ignored: "0:3:7:"
            ' sets BV flags 0, 3 and 7, while "1:2" sets only flag 1. Tokens that aren't numeric
            ' or fall outside 0 to 7 are skipped. Flags are only ever set here, never cleared.
            Dim sBuffer As String = ""
            For i As Integer = 1 To Len(CStr(adoRS.Fields("BV_Yaxis").Value))
                If Mid(CStr(adoRS.Fields("BV_Yaxis").Value), i, 1) = ":" Then
                    If IsNumeric(sBuffer) Then
                        ' IsNumeric accepts decimals and CInt rounds them, so "2.6" sets flag 3. A
                        ' value too large for Integer throws and ends the load.
                        If CInt(sBuffer) >= 0 And CInt(sBuffer) < 8 Then gbntgBV_Yaxis(CInt(sBuffer)) = True
                    End If
                    sBuffer = ""
                Else
                    sBuffer = sBuffer & Mid(CStr(adoRS.Fields("BV_Yaxis").Value), i, 1)
                End If
            Next
            ' Clearing the buffer stops leftover text from an unterminated BV token from being
            ' prefixed to the first Others token.
            sBuffer = ""
            For i As Integer = 1 To Len(CStr(adoRS.Fields("Others_Yaxis").Value))
                If Mid(CStr(adoRS.Fields("Others_Yaxis").Value), i, 1) = ":" Then
                    If IsNumeric(sBuffer) Then
                        ' The parsing is the same as for the BV list, with a valid range of 0 to
                        ' 22 for gbntgOthers_Yaxis.
                        If CInt(sBuffer) >= 0 And CInt(sBuffer) < 23 Then gbntgOthers_Yaxis(CInt(sBuffer)) = True
                    End If
                    sBuffer = ""
                Else
                    sBuffer = sBuffer & Mid(CStr(adoRS.Fields("Others_Yaxis").Value), i, 1)
                End If
            Next
            adoRS.Close()
            adoConn.Close()

        Catch ex As Exception
            ' The error is shown to the user and the method returns normally, so callers can't
            ' tell a failed load from a successful one.
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
End Class
