' Keeps the seventeen calibration values and the vehicle-information fields of the main form in
' step with the connected unit, working only on module-level state (gsParam, gsCalibration and the
' car and battery globals) and on the form's controls. Calibration_Arrays_Update copies gsParam
' into gsCalibration as whole numbers; Calibration_Textboxes_Update and
' Calibration_Database_Update then read gsCalibration, so they show or save whatever was last
' copied, and the copy must run first to reflect fresh readings. The two disconnect handlers blank
' the calibration boxes and reset the vehicle fields. Every control change is queued with
' BeginInvoke, so these methods can be called from a non-UI thread.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Calibration"

    ''' <summary>
    ''' Clears all seventeen calibration boxes, tbCalib1 to tbCalib17, by passing each one with an
    ''' empty string to DelegateFunctionForTextToControl.
    ''' </summary>
    Sub Calibration_spEmsDisconnected()
        ' BeginInvoke queues the call on the form's UI thread and returns at once, so the boxes
        ' change only after the current UI message finishes; the form's handle must already exist
        ' or BeginInvoke throws.
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib1, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib2, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib3, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib4, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib5, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib6, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib7, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib8, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib9, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib10, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib11, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib12, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib13, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib14, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib15, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib16, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib17, ""})
    End Sub


    ''' <summary>
    ''' Fills gsCalibration slots 0 to 16 from the matching gsParam slots, rounding each to a whole
    ''' number and storing it back as text; slots 17 and up are left unchanged.
    ''' </summary>
    Sub Calibration_Arrays_Update()
        ' CInt rounds to the nearest integer with halves going to the even neighbour, so a value
        ' of 12.7 becomes "13" and 12.5 becomes "12"; text that is not numeric throws
        ' InvalidCastException, which is not caught here.
        gsCalibration(0) = CStr(CInt(gsParam(0)))
        gsCalibration(1) = CStr(CInt(gsParam(1)))
        gsCalibration(2) = CStr(CInt(gsParam(2)))
        gsCalibration(3) = CStr(CInt(gsParam(3)))
        gsCalibration(4) = CStr(CInt(gsParam(4)))
        gsCalibration(5) = CStr(CInt(gsParam(5)))
        gsCalibration(6) = CStr(CInt(gsParam(6)))
        gsCalibration(7) = CStr(CInt(gsParam(7)))
        gsCalibration(8) = CStr(CInt(gsParam(8)))
        gsCalibration(9) = CStr(CInt(gsParam(9)))
        gsCalibration(10) = CStr(CInt(gsParam(10)))
        gsCalibration(11) = CStr(CInt(gsParam(11)))
        gsCalibration(12) = CStr(CInt(gsParam(12)))
        gsCalibration(13) = CStr(CInt(gsParam(13)))
        gsCalibration(14) = CStr(CInt(gsParam(14)))
        gsCalibration(15) = CStr(CInt(gsParam(15)))
        gsCalibration(16) = CStr(CInt(gsParam(16)))
    End Sub

    ''' <summary>
    ''' Shows gsCalibration(0) to gsCalibration(16) in tbCalib1 to tbCalib17; the box number is
    ''' always the array index plus one.
    ''' </summary>
    Sub Calibration_Textboxes_Update()
        ' Each string is read from gsCalibration when this line builds its argument array, so
        ' changing the array after this method returns does not alter the text already queued.
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib1, gsCalibration(0)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib2, gsCalibration(1)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib3, gsCalibration(2)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib4, gsCalibration(3)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib5, gsCalibration(4)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib6, gsCalibration(5)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib7, gsCalibration(6)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib8, gsCalibration(7)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib9, gsCalibration(8)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib10, gsCalibration(9)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib11, gsCalibration(10)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib12, gsCalibration(11)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib13, gsCalibration(12)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib14, gsCalibration(13)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib15, gsCalibration(14)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib16, gsCalibration(15)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCalib17, gsCalibration(16)})

    End Sub

    ' Save Calibration
    Sub Calibration_Database_Update()
        ' Any failure while opening, reading or writing ends in the message box below instead of
        ' reaching the caller.
        Try
            Dim Cn As New ADODB.Connection
            ' Opens Calibration.mdb from the program's startup folder through the Jet OLE DB
            ' provider; Share Deny None lets other connections use the file at the same time.
            Cn.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;" & _
                                    "User ID=Admin;Data Source=" & Application.StartupPath & "\Calibration.mdb;Mode=Share Deny None;Extended " & _
                                    "Properties=';COUNTRY=0;CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';Jet OLEDB:" & _
                                    "Registry Path='';Jet OLEDB:Database Password='YOUR_DB_PASSWORD';Jet OLEDB:Global Partial Bulk Ops=2")
            Cn.Open()

            Dim Rs As New ADODB.Recordset
            ' A client-side cursor with optimistic locking fetches the whole Calibration table and
            ' locks nothing until Update writes the new row.
            Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Rs.Open("SELECT * FROM Calibration", Cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

            ' Each save appends a new row, so saving the same car twice leaves two rows and no
            ' earlier row is ever changed.
            Rs.AddNew()
            Rs.Fields("CarNum").Value = gsCarNum
            ' Stored as text, not as a date value, with the day first, for example day 5 of month
            ' 3 at 14:07:09 gives "05/03/yyyy 14:07:09"; the slash is the current culture's date
            ' separator, so the saved text depends on regional settings.
            Rs.Fields("DateRead").Value = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
            Rs.Fields("CarType").Value = gsCarType
            Rs.Fields("BatteryType").Value = gsBatteryType
            ' CStr formats the number with the current culture, so the decimal separator in the
            ' saved text can vary between machines.
            Rs.Fields("EMSVer").Value = CStr(gsngEMSVer)
            ' Columns Cal1 to Cal17 take gsCalibration(0) to gsCalibration(16), one higher than
            ' the array index, just as the text boxes do.
            Rs.Fields("Cal1").Value = gsCalibration(0)
            Rs.Fields("Cal2").Value = gsCalibration(1)
            Rs.Fields("Cal3").Value = gsCalibration(2)
            Rs.Fields("Cal4").Value = gsCalibration(3)
            Rs.Fields("Cal5").Value = gsCalibration(4)
            Rs.Fields("Cal6").Value = gsCalibration(5)
            Rs.Fields("Cal7").Value = gsCalibration(6)
            Rs.Fields("Cal8").Value = gsCalibration(7)
            Rs.Fields("Cal9").Value = gsCalibration(8)
            Rs.Fields("Cal10").Value = gsCalibration(9)
            Rs.Fields("Cal11").Value = gsCalibration(10)
            Rs.Fields("Cal12").Value = gsCalibration(11)
            Rs.Fields("Cal13").Value = gsCalibration(12)
            Rs.Fields("Cal14").Value = gsCalibration(13)
            Rs.Fields("Cal15").Value = gsCalibration(14)
            Rs.Fields("Cal16").Value = gsCalibration(15)
            Rs.Fields("Cal17").Value = gsCalibration(16)
            ' Writes the new row to the database; nothing set through Fields is saved until this
            ' call succeeds.
            Rs.Update()

            Rs.Close()
            Cn.Close()

        Catch ex As Exception
            ' The error is only shown to the user and not rethrown, so the caller cannot tell
            ' whether the row was saved.
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "Vehicle Information" '--------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Resets the vehicle-information panel: serial numbers, software versions and kilometre fields
    ''' are cleared and each date picker is handed the current time.
    ''' </summary>
    Sub VehicleInformation_spEmsDisconnected()
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVehicleSerialNumber, ""})
        ' The current time is passed to the same text helper as a culture-formatted string, so
        ' each date field shows the moment of disconnection instead of being left blank.
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_Vehicle, CStr(Date.Now)})

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbMotorSerialNumber, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_Motor, CStr(Date.Now)})

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbControllerSerialNumber, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_Controller, CStr(Date.Now)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSWVersion_Controller, ""})

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbEMSSerialNumber, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_EMS, CStr(Date.Now)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSWVersion_EMS, ""})

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbChargerSerialNumber, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_Charger, CStr(Date.Now)})

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBatteryPack1SerialNumber, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_BatteryPack1, CStr(Date.Now)})
        ' Each battery pack, one to four, is reset with the same three updates: serial number,
        ' date and kilometres.
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbKms_BatteryPack1, ""})

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBatteryPack2SerialNumber, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_BatteryPack2, CStr(Date.Now)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbKms_BatteryPack2, ""})

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBatteryPack3SerialNumber, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_BatteryPack3, CStr(Date.Now)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbKms_BatteryPack3, ""})

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBatteryPack4SerialNumber, ""})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_BatteryPack4, CStr(Date.Now)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbKms_BatteryPack4, ""})

        ' The last-service date and kilometre fields are reset last, in the same queued order as
        ' all the other updates.
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {dtpDate_LastService, CStr(Date.Now)})
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbKms_LastService, ""})


    End Sub

#End Region

End Class
