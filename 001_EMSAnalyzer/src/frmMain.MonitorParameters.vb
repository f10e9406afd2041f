' Turns one frame of split monitor fields in gsParam into text on the monitor view and into the
' numeric arrays gdblBV and gdblOthers. It first works out gsState from the mode code. It then
' compares the state, elapsed time, car number and EMS version with the values held from earlier.
' From that it may run a reset sequence or raise gbDownload_Monitor_File before any field is
' shown. Each field is then scaled from its raw integer text and posted to the UI thread through
' BeginInvoke, so the controls change only after this method returns. Optional fields appear only
' when their gbOthers_Display flag is set; otherwise their controls are cleared and disabled.
Imports System.IO.Ports
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Globalization
Imports System.Math
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Monitor Parameters eMSConnected Procedure"

    ''' <summary>
    ''' Reads gsParam indices 0 through 30, so the array must hold at least 31 entries. The scaled
    ''' fields must be numeric text. CInt and CSng throw InvalidCastException on text such as "" or
    ''' "n/a", and nothing here catches it. A bad field therefore leaves gdblBV and gdblOthers
    ''' partly filled, with some UI posts already queued.
    ''' </summary>
    Public Sub Monitor_Parameters_spEmsConnected()
        Dim i As Integer
        Dim intHr As Integer
        Dim intMin As Integer
        Dim intSec As Integer
        Dim strHr As String
        Dim strMin As String
        Dim strSec As String

        ' This is the top index, not a count: the loop below clears slots 0 to 22, which is 23
        ' entries, one for each gdblOthers slot written further down.
        Const intNumOthers As Integer = 22

        ' Clears all slots before parsing. Any slot not written in this pass, such as an optional
        ' field whose display flag is off, is then left at 0 rather than at a stale value from the
        ' previous frame.
        For i = 0 To 7
            gdblBV(i) = 0
        Next
        For i = 0 To intNumOthers
            gdblOthers(i) = 0
        Next

        ' The mode code picks the state. "im" is split into two idle states by gsParam(28), "dd"
        ' and "ce" map directly, and any other code, including an empty one, is treated as CHARGE.
        If gsParam(0) = "im" Then
            ' gsParam(28) is compared as text. "-58" gives DRIVEIDLE, but "-58.0" or " -58" would
            ' give CHARGEIDLE. The same field is shown further down as Tcont.
            If gsParam(28) = "-58" Then
                gsState = "DRIVEIDLE"
            Else
                gsState = "CHARGEIDLE"
            End If
        ElseIf gsParam(0) = "dd" Then
            gsState = "DRIVE"
        ElseIf gsParam(0) = "ce" Then
            gsState = "EQUALIZE"
        Else
            gsState = "CHARGE"
        End If

        ' These transitions force a reset: any change between charging and driving, and any move
        ' into EQUALIZE. Moving from an idle state into its own active state is not listed here.
        ' For example, CHARGEIDLE to CHARGE or DRIVEIDLE to DRIVE does not reset, though both do
        ' appear in the download check below. gsStateLast is read as it stood on entry.
        If (gsStateLast = "CHARGE" AndAlso gsState = "DRIVE") OrElse (gsStateLast = "DRIVE" AndAlso gsState = "CHARGE") OrElse (gsStateLast = "DRIVEIDLE" AndAlso gsState = "CHARGE") OrElse (gsStateLast = "CHARGEIDLE" AndAlso gsState = "DRIVE") OrElse (gsStateLast = "CHARGE" AndAlso gsState = "EQUALIZE") OrElse (gsStateLast = "CHARGEIDLE" AndAlso gsState = "EQUALIZE") OrElse (gsStateLast = "DRIVE" AndAlso gsState = "EQUALIZE") OrElse (gsStateLast = "DRIVEIDLE" AndAlso gsState = "EQUALIZE") Then
            gbReset = True
        End If

        ' gdblTime has not yet been updated in this call, so this compares gdblTimeLast with the
        ' time parsed on an earlier pass. A later stored value means the elapsed-time counter went
        ' backwards, which is also treated as a reset.
        If gdblTimeLast > gdblTime Then
            gbReset = True
        End If

        ' The flag is cleared before the three reset calls, so one trigger runs the sequence once.
        ' The calls run in this order, before any of this frame's values are posted.
        If gbReset = True Then
            gbReset = False
            Monitor_Others_Display_Update()
            Monitor_BatteryVoltages_spEmsDisconnected()
            Monitor_Others_spEmsDisconnected()
        End If

        ' This is a wider set than the reset test. It also includes the idle-to-active moves
        ' CHARGEIDLE to CHARGE and DRIVEIDLE to DRIVE. It only marks that a monitor file is due,
        ' and only while gbDownload_Monitor is on.
        If (gsStateLast = "CHARGE" AndAlso gsState = "DRIVE") OrElse (gsStateLast = "DRIVE" AndAlso gsState = "CHARGE") OrElse (gsStateLast = "DRIVEIDLE" AndAlso gsState = "CHARGE") OrElse (gsStateLast = "CHARGEIDLE" AndAlso gsState = "CHARGE") OrElse (gsStateLast = "DRIVEIDLE" AndAlso gsState = "DRIVE") OrElse (gsStateLast = "CHARGEIDLE" AndAlso gsState = "DRIVE") OrElse (gsStateLast = "CHARGE" AndAlso gsState = "EQUALIZE") OrElse (gsStateLast = "CHARGEIDLE" AndAlso gsState = "EQUALIZE") OrElse (gsStateLast = "DRIVE" AndAlso gsState = "EQUALIZE") OrElse (gsStateLast = "DRIVEIDLE" AndAlso gsState = "EQUALIZE") Then
            If gbDownload_Monitor = True Then
                gbDownload_Monitor_File = True
            End If
        End If

        ' A change of car number or EMS version also marks a file as due. The comparison uses the
        ' Last values held on entry; nothing in this method updates them.
        If gsCarNumLast <> gsCarNum OrElse gsngEMSVerLast <> gsngEMSVer Then
            If gbDownload_Monitor = True Then
                gbDownload_Monitor_File = True
            End If
        End If

        ' The raw mode code, not the derived gsState, is what the state box shows.
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbState, gsParam(0)})

        ' gsParam(1) is a count of seconds. If it is not numeric, gsTime, tbTime and gdblTime all
        ' keep their previous values.
        If IsNumeric(gsParam(1)) = True Then

            ' Fix truncates each quotient. For example, 3725 s gives 3725/3600 = 1.03 → 1 h, then
            ' (3725 − 3600)/60 = 2.08 → 2 min, then 3725 − 3720 = 5 s.
            intHr = Fix(CInt(gsParam(1)) / 3600)
            intMin = Fix((CInt(gsParam(1)) - intHr * 3600) / 60)
            intSec = CInt(gsParam(1)) - (intHr * 3600 + intMin * 60)

            strHr = CStr(intHr)
            strMin = CStr(intMin)
            strSec = CStr(intSec)

            ' Pads each part to at least two digits, so 1, 2, 5 become "01:02:05". Hours above 99
            ' are not cut, so 360000 s shows as "100:00:00".
            Do While strHr.Length < 2
                strHr = "0" + strHr
            Loop

            Do While strMin.Length < 2
                strMin = "0" + strMin
            Loop

            Do While strSec.Length < 2
                strSec = "0" + strSec
            Loop

            gsTime = strHr + ":" + strMin + ":" + strSec
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbTime, gsTime})

            ' The Date constructor rejects hours of 24 or more, for example 86400 s. The empty
            ' Catch then leaves gdblTime at its previous value, even though tbTime still shows the
            ' longer time.
            Try
                ' The date part is fixed, so the OLE Automation value differs only by the
                ' time-of-day fraction. For example, 01:02:05 adds 3725/86400 ≈ 0.0431. This is
                ' what the backwards-time check above compares.
                gdblTime = New Date(2008, 12, 5, intHr, intMin, intSec, New GregorianCalendar).ToOADate
            Catch ex As Exception
            End Try

        End If

        ' The cycle field is shown as received and is not kept in either array.
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbCycle, gsParam(2)})

        ' A raw "0" shows as plain "0" instead of "0.00". Any other value is divided by 100, so
        ' "1234" shows as "12.34". The same pattern repeats for the fields below, using scale 10
        ' and "0.0" where shown.
        If gsParam(3) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIchrg, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIchrg, Format(CSng(gsParam(3)) / 100, "0.00")})
        End If
        ' The stored value is scaled whether or not it was zero. Slots of gdblOthers go through
        ' CInt, so fractional raw text is rounded to an integer before scaling. The battery
        ' voltages below go through CSng and keep the fraction.
        gdblOthers(0) = CInt(gsParam(3)) / 100.0

        If gsParam(4) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIbatt, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIbatt, Format(CSng(gsParam(4)) / 10, "0.0")})
        End If
        gdblOthers(1) = CInt(gsParam(4)) / 10.0

        ' Fields 5 to 12 are the eight battery voltages, in order, feeding tbBV1 to tbBV8 and
        ' gdblBV(0) to gdblBV(7). Each is scaled by 100.
        If gsParam(5) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV1, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV1, Format(CSng(gsParam(5)) / 100, "0.00")})
        End If
        ' For example, "1275" gives 12.75. The value is computed in single precision before it is
        ' stored.
        gdblBV(0) = CSng(gsParam(5)) / 100

        If gsParam(6) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV2, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV2, Format(CSng(gsParam(6)) / 100, "0.00")})
        End If
        gdblBV(1) = CSng(gsParam(6)) / 100

        If gsParam(7) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV3, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV3, Format(CSng(gsParam(7)) / 100, "0.00")})
        End If
        gdblBV(2) = CSng(gsParam(7)) / 100

        If gsParam(8) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV4, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV4, Format(CSng(gsParam(8)) / 100, "0.00")})
        End If
        gdblBV(3) = CSng(gsParam(8)) / 100

        If gsParam(9) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV5, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV5, Format(CSng(gsParam(9)) / 100, "0.00")})
        End If
        gdblBV(4) = CSng(gsParam(9)) / 100

        If gsParam(10) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV6, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV6, Format(CSng(gsParam(10)) / 100, "0.00")})
        End If
        gdblBV(5) = CSng(gsParam(10)) / 100

        If gsParam(11) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV7, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV7, Format(CSng(gsParam(11)) / 100, "0.00")})
        End If
        gdblBV(6) = CSng(gsParam(11)) / 100

        If gsParam(12) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV8, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBV8, Format(CSng(gsParam(12)) / 100, "0.00")})
        End If
        gdblBV(7) = CSng(gsParam(12)) / 100

        If gsParam(13) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVpack, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVpack, Format(CSng(gsParam(13)) / 100, "0.00")})
        End If
        ' Pack voltage uses the same scale of 100 as the single voltages, but it is stored in
        ' gdblOthers(2), not in gdblBV.
        gdblOthers(2) = CInt(gsParam(13)) / 100.0

        If gsParam(14) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbTbatt, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbTbatt, Format(CSng(gsParam(14)) / 10, "0.0")})
        End If
        ' The two temperatures, gsParam 14 and 15, are scaled by 10. For example, "253" shows as
        ' "25.3" and is stored as 25.3.
        gdblOthers(3) = CInt(gsParam(14)) / 10.0

        If gsParam(15) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbTchrg, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbTchrg, Format(CSng(gsParam(15)) / 10, "0.0")})
        End If
        gdblOthers(4) = CInt(gsParam(15)) / 10.0

        If gsParam(16) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbAmpHr, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbAmpHr, Format(CSng(gsParam(16)) / 100, "0.00")})
        End If
        ' Amp-hours and kWh, gsParam 16 and 17, are both scaled by 100 into slots 5 and 6.
        gdblOthers(5) = CInt(gsParam(16)) / 100.0

        If gsParam(17) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbKWhr, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbKWhr, Format(CSng(gsParam(17)) / 100, "0.00")})
        End If

        gdblOthers(6) = CInt(gsParam(17)) / 100.0

        If gsParam(18) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSOC, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSOC, Format(CSng(gsParam(18)) / 10, "0.0")})
        End If
        ' SOC is scaled by 10, so "875" gives 87.5.
        gdblOthers(7) = CInt(gsParam(18)) / 10.0

        If gsParam(19) = "0" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbDv, "0"})
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbDv, gsParam(19)})
        End If
        ' Dv is shown and stored unscaled. This makes slot 8 the last field that is always
        ' displayed; gsParam(20) is not read.
        gdblOthers(8) = CInt(gsParam(19))

        ' From here on, each gbOthers_Display index matches the gdblOthers slot it fills, 9
        ' through 22. When a flag is off, the label and box get False through the enable delegate,
        ' the box is emptied, and the slot keeps the 0 written at the start.
        If gbOthers_Display(9) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblIprog, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbIprog, True})

            If gsParam(21) = "0" Then
                Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIprog, "0"})
            Else
                Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIprog, Format(CSng(gsParam(21)) / 100, "0.00")})
            End If
            ' When Iprog is shown, it is read from gsParam(21) with a scale of 100.
            gdblOthers(9) = CInt(gsParam(21)) / 100.0
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblIprog, False})
            ' The text is cleared between the two disable posts. BeginInvoke runs posts to the
            ' same control in the order they are queued, so the box is emptied before it is
            ' disabled.
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIprog, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbIprog, False})
        End If
        If gbOthers_Display(10) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblVprog, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbVprog, True})

            If gsParam(22) = "0" Then
                Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVprog, "0"})
            Else
                Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVprog, Format(CSng(gsParam(22)) / 100, "0.00")})
            End If
            ' Vprog reads gsParam(22) with a scale of 100.
            gdblOthers(10) = CInt(gsParam(22)) / 100.0
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblVprog, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVprog, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbVprog, False})
        End If

        If gbOthers_Display(11) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblFanTTL, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbFanTTL, True})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbFanTTL, gsParam(26)})
            ' FanTTL is stored raw from gsParam(26). The speed field below reads the same
            ' gsParam(26) and scales it.
            gdblOthers(11) = CInt(gsParam(26))
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblFanTTL, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbFanTTL, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbFanTTL, False})
        End If

        If gbOthers_Display(12) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblEstdSOC, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbEstdSOC, True})
            ' EstdSOC reads the same gsParam(21) as Iprog, but with a scale of 10. When both flags
            ' are set, "1234" shows as 12.34 in one box and 123.4 in the other. There is no "0"
            ' special case, so zero shows as "0.0".
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbEstdSOC, Format(CSng(gsParam(21)) / 10, "0.0")})
            gdblOthers(12) = CInt(gsParam(21)) / 10.0
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblEstdSOC, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbEstdSOC, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbEstdSOC, False})
        End If

        If gbOthers_Display(13) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblVarm, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbVarm, True})
            ' Varm, Iarm, Vfld and Ifld read gsParam 22, 23, 24 and 25 in turn. They are shown as
            ' received and stored as rounded integers.
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVarm, gsParam(22)})
            gdblOthers(13) = CInt(gsParam(22))
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblVarm, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVarm, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbVarm, False})
        End If

        If gbOthers_Display(14) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblIarm, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbIarm, True})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIarm, gsParam(23)})
            gdblOthers(14) = CInt(gsParam(23))
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblIarm, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIarm, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbIarm, False})
        End If

        If gbOthers_Display(15) = True Then

            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblVfld, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbVfld, True})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVfld, gsParam(24)})
            gdblOthers(15) = CInt(gsParam(24))
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblVfld, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbVfld, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbVfld, False})
        End If

        If gbOthers_Display(16) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblIfld, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbIfld, True})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIfld, gsParam(25)})
            gdblOthers(16) = CInt(gsParam(25))
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblIfld, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbIfld, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbIfld, False})
        End If

        ' The speed label changes with gsUnitforDistance. Any value other than "MILE" is treated
        ' as km/h.
        If gbOthers_Display(17) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbSpeed, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblSpeed, True})
            If gsUnitforDistance = "MILE" Then
                Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {lblSpeed, "Speed (mph):"})
                If gsParam(26) = "0" Then
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, "0"})
                    gdblOthers(17) = CInt(gsParam(26))
                Else
                    ' Only the DC DRIVE car with CMP batteries uses divisors that depend on the
                    ' version. Every other car uses 16 for mph and 10 for km/h. For example, raw
                    ' 160 gives 10.0 mph or 16.0 km/h.
                    If gsCarType = "DC DRIVE" And gsBatteryType = "CMP" Then
                        ' Versions below 1.64, and exactly 1.65 or 1.67, take raw/1.6 in mph. The
                        ' matching km/h branch below shows the raw value unchanged, so the two
                        ' units stay a factor of 1.6 apart.
                        If gsngEMSVer < 1.64 Or gsngEMSVer = 1.65 Or gsngEMSVer = 1.67 Then
                            ' This branch uses CStr instead of Format, so the text is not rounded.
                            ' For example, raw 101 shows as "63.125".
                            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, CStr(CInt(gsParam(26)) / 1.6)})
                            gdblOthers(17) = CInt(gsParam(26)) / 1.6
                        ElseIf gsngEMSVer = 1.64 Then
                            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, Format(CSng(gsParam(26)) / 2.088, "0.00")})
                            gdblOthers(17) = CInt(gsParam(26)) / 2.088
                        Else
                            ' Versions not matched above use the same 16 divisor as other cars, so
                            ' raw 200 shows as "12.5".
                            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, Format(CSng(gsParam(26)) / 16.0, "0.0")})
                            gdblOthers(17) = CInt(gsParam(26)) / 16
                        End If
                    Else
                        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, Format(CSng(gsParam(26)) / 16.0, "0.0")})
                        gdblOthers(17) = CInt(gsParam(26)) / 16
                    End If
                End If
            Else
                Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {lblSpeed, "Speed (Km/h):"})
                If gsParam(26) = "0" Then
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, "0"})
                    gdblOthers(17) = CInt(gsParam(26))
                Else
                    If gsCarType = "DC DRIVE" And gsBatteryType = "CMP" Then
                        ' These are the same version cases as the mph branch, with km/h divisors 1
                        ' (raw), 1.305 and 10.
                        If gsngEMSVer < 1.64 Or gsngEMSVer = 1.65 Or gsngEMSVer = 1.67 Then
                            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, gsParam(26)})
                            gdblOthers(17) = CInt(gsParam(26))
                        ElseIf gsngEMSVer = 1.64 Then
                            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, Format(CSng(gsParam(26)) / 1.305, "0.00")})
                            gdblOthers(17) = CInt(gsParam(26)) / 1.305
                        Else
                            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, Format(CSng(gsParam(26)) / 10, "0.0")})
                            gdblOthers(17) = CInt(gsParam(26)) / 10
                        End If
                    Else
                        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, Format(CSng(gsParam(26)) / 10, "0.0")})
                        gdblOthers(17) = CInt(gsParam(26)) / 10
                    End If
                End If
            End If
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblSpeed, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbSpeed, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbSpeed, False})
        End If

        ' Tmot, Tcont, Throttle and Brake read gsParam 27, 28, 29 and 30. All are shown and stored
        ' unscaled. gsParam(28) also decides the idle state at the top of the method.
        If gbOthers_Display(18) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblTmot, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbTmot, True})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbTmot, gsParam(27)})
            gdblOthers(18) = CInt(gsParam(27))
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblTmot, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbTmot, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbTmot, False})
        End If

        If gbOthers_Display(19) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblTcont, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbTcont, True})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbTcont, gsParam(28)})
            gdblOthers(19) = CInt(gsParam(28))
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblTcont, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbTcont, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbTcont, False})
        End If

        If gbOthers_Display(20) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblThrottle, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbThrottle, True})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbThrottle, gsParam(29)})
            gdblOthers(20) = CInt(gsParam(29))
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblThrottle, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbThrottle, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbThrottle, False})
        End If

        If gbOthers_Display(21) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblBrake, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbBrake, True})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBrake, gsParam(30)})
            gdblOthers(21) = CInt(gsParam(30))
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblBrake, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbBrake, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbBrake, False})
        End If
        ' Motor power reads the same gsParam(30) as Brake, scaled by 100. For example, "4500"
        ' shows as "45.00" here and as "4500" in tbBrake when both flags are on.
        If gbOthers_Display(22) = True Then
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblMotorPower, True})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbMotorPower, True})

            If gsParam(30) = "0" Then
                Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbMotorPower, "0"})
            Else
                Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbMotorPower, Format(CSng(gsParam(30)) / 100, "0.00")})
            End If
            ' This slot is filled only while its display flag is on, so a hidden field stays at 0.
            gdblOthers(22) = CInt(gsParam(30)) / 100.0
        Else
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {lblMotorPower, False})
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {tbMotorPower, ""})
            Me.BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), New Object() {tbMotorPower, False})
        End If

    End Sub

#End Region

End Class
