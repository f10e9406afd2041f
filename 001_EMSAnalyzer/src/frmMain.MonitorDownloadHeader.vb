' Builds the fixed-layout download header sent for the Monitor function, and provides two form
' helpers: one that records the current EMS line and shows download status, and one that sets the
' calibration label captions. Monitor_Download_Header reads many shared globals (car number,
' types, version, limits, state, gsParam) and overwrites gsOdometerReading and
' gsEngineerTechnician as a side effect. Its checksum depends on those overwritten values, so the
' order of steps inside it matters. Option Strict Off allows the implicit number-to-string
' conversions used when building the numeric fields.
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accumulates the result in the function-name variable, field by field in the order of the
    ''' scheme below. Most text fields are encoded by adding 127 to each character code, so digit
    ''' "0" (48) becomes Chr(175) and a space (32) becomes Chr(159). Single-choice fields use one
    ''' byte near 127. The header ends with a three-digit checksum and CR LF.
    ''' </summary>
    Public Function Monitor_Download_Header() As String

        ' download header scheme                                        seq#   exp. values
        '-------------------------------------------------------------------------------
        ' "ZALBETOR" + chr(128) + chr(127)                                    1     "ZALBETOR", chr(128), chr(127)
        ' CarNum (12 bytes)                                               2
        ' CarType                                                         3
        ' BatteryType                                                     4
        ' EmsVer (5 bytes)                                                5
        ' EosVdc (3 bytes)                                                6
        ' EodVdc (3 bytes)                                                7
        ' DistUnit                                                        8
        ' OdoReading (10 bytes)                                           9
        ' EngineerTech (20 bytes)                                        10
        ' EmsState                                                       11
        ' ValidNumber (5 bytes)                                          12
        ' Day                                                            13
        ' Month                                                          14
        ' Year                                                           15
        ' CheckSum (3 bytes)                                             16

        Dim i As Integer
        Dim strField, strCheckSum As String
        Dim strCarNum As String
        Dim v As Integer

        Monitor_Download_Header = ""

        ' Every header starts with the eight-letter tag followed by Chr(128) and Chr(127).
        Monitor_Download_Header = "ZALBETOR" & Chr(128) & Chr(127)

        ''''''''''''''''''''''''''
        ' Car No. (12 bytes)
        ''''''''''''''''''''''''''

        strCarNum = gsCarNum
        'while the string length is less than 12 characters, add empty space character
        While Len(strCarNum) < 12
            ' Pads on the right with spaces up to 12 characters. A longer car number is not cut,
            ' so the loop below encodes every character it has.
            strCarNum = strCarNum & Chr(32)
        End While
        For i = 1 To Len(strCarNum)
            ' Example: a car number of "AB" plus ten spaces gives Chr(192), Chr(193), then ten
            ' Chr(159).
            Monitor_Download_Header = Monitor_Download_Header & Chr(Asc(Mid$(strCarNum, i, 1)) + 127)
        Next

        ''''''''''''''''''''''''''''
        ' Car Type
        ''''''''''''''''''''''''''''
        If gsCarType = "DC DRIVE" Then
            ' DC DRIVE is sent as Chr(127); any other car type, including an empty one, is sent as
            ' Chr(128).
            Monitor_Download_Header = Monitor_Download_Header & Chr(127)
        Else
            Monitor_Download_Header = Monitor_Download_Header & Chr(128)
        End If

        ''''''''''''''''''''''''''''
        ' Battery Type
        ''''''''''''''''''''''''''''
        If gsBatteryType = "CMP" Then
            ' CMP is sent as 127 and TROJAN as 128. Any other battery type falls through to 129.
            Monitor_Download_Header = Monitor_Download_Header & Chr(127)
        ElseIf gsBatteryType = "TROJAN" Then
            Monitor_Download_Header = Monitor_Download_Header & Chr(128)
        Else
            Monitor_Download_Header = Monitor_Download_Header & Chr(129)
        End If

        ''''''''''''''''''''''''''''
        ' EMS Version - multiply by 100
        ''''''''''''''''''''''''''''
        strField = gsngEMSVer * 100
        ' The version times 100 is converted to text implicitly, then zero-padded on the left to
        ' five characters. For example, a product of 184 becomes "00184". Text that is already
        ' five or more characters long is encoded as is.
        While Len(strField) < 5
            strField = "0" & strField
        End While
        For i = 1 To Len(strField)
            Monitor_Download_Header = Monitor_Download_Header & Chr(Asc(Mid$(strField, i, 1)) + 127)
        Next

        ''''''''''''''''''''''''''''
        ' EOS limit
        ''''''''''''''''''''''''''''
        strField = gseoclimit
        ' The EOS limit text is zero-padded on the left to three characters, so "42" is sent as
        ' the encoded form of "042".
        While Len(strField) < 3
            strField = "0" & strField
        End While
        For i = 1 To Len(strField)
            Monitor_Download_Header = Monitor_Download_Header & Chr(Asc(Mid$(strField, i, 1)) + 127)
        Next

        ''''''''''''''''''''''''''''
        ' EOD limit
        ''''''''''''''''''''''''''''
        strField = gseodlimit
        ' The EOD limit uses the same three-character left padding as the EOS limit.
        While Len(strField) < 3
            strField = "0" & strField
        End While
        For i = 1 To Len(strField)
            Monitor_Download_Header = Monitor_Download_Header & Chr(Asc(Mid$(strField, i, 1)) + 127)
        Next

        ''''''''''''''''''''''''''''
        ' Distance unit
        ''''''''''''''''''''''''''''
        If gsUnitforDistance = "MILE" Then
            ' MILE is sent as Chr(128) and every other unit as Chr(127), which is the reverse of
            ' the car-type mapping.
            Monitor_Download_Header = Monitor_Download_Header & Chr(128)
        Else
            Monitor_Download_Header = Monitor_Download_Header & Chr(127)
        End If

        ''''''''''''''''''''''''''''
        ' Odometer Reading (10 bytes)
        ''''''''''''''''''''''''''''
        gsOdometerReading = "0000000000"
        ' The global was just reset to ten zeros, so this field always encodes as ten Chr(175)
        ' bytes, whatever the global held before.
        strField = gsOdometerReading
        For i = 1 To Len(strField)
            Monitor_Download_Header = Monitor_Download_Header & Chr(Asc(Mid$(strField, i, 1)) + 127)
        Next

        ''''''''''''''''''''''''''''
        ' Engineer's Notes (20 bytes)
        ''''''''''''''''''''''''''''
        gsEngineerTechnician = "                    "
        ' The global is replaced by 20 spaces here. This field therefore encodes as 20 Chr(159)
        ' bytes, and the checksum loop below reads these spaces.
        strField = gsEngineerTechnician
        For i = 1 To Len(strField)
            Monitor_Download_Header = Monitor_Download_Header & Chr(Asc(Mid$(strField, i, 1)) + 127)
        Next

        ''''''''''''''''''''''''''''''''''''''''''''
        ' EMS state
        ''''''''''''''''''''''''''''''''''''''''''''''
        ' If EMS state = CHARGEIDLE add chr(137) char, DRIVEIDLE --> chr(138), CHARGE --> chr(147), EQUALIZE --> chr(148), DRIVE --> chr(157)
        If gsState = "CHARGEIDLE" Then
            ' If gsState matches none of the five names, no state byte is appended, and the header
            ' comes out one byte shorter.
            Monitor_Download_Header = Monitor_Download_Header & Chr(137)
        ElseIf gsState = "DRIVEIDLE" Then
            Monitor_Download_Header = Monitor_Download_Header & Chr(138)
        ElseIf gsState = "CHARGE" Then
            Monitor_Download_Header = Monitor_Download_Header & Chr(147)
        ElseIf gsState = "EQUALIZE" Then
            Monitor_Download_Header = Monitor_Download_Header & Chr(148)
        ElseIf gsState = "DRIVE" Then
            Monitor_Download_Header = Monitor_Download_Header & Chr(157)
        End If

        ''''''''''''''''''''''''''''''''''''''''''''
        ' Valid Number
        ''''''''''''''''''''''''''''''''''''''''''''
        strField = gsParam(2)
        ' gsParam(2) is zero-padded on the left to five digits and encoded the same way as the
        ' version field.
        While Len(strField) < 5
            strField = "0" & strField
        End While
        For i = 1 To Len(strField)
            Monitor_Download_Header = Monitor_Download_Header & Chr(Asc(Mid$(strField, i, 1)) + 127)
        Next

        ''''''''''''''''''''''''''''
        ' Date - DD, MM, YY
        ''''''''''''''''''''''''''''
        Monitor_Download_Header = Monitor_Download_Header & Chr(Date.Now.Day + 127)
        ' Day, month and two-digit year are each one byte: the value plus 127. For example, 15
        ' March 2024 gives Chr(142), Chr(130) and Chr(151), since 2024 Mod 2000 = 24.
        Monitor_Download_Header = Monitor_Download_Header & Chr(Date.Now.Month + 127)
        Monitor_Download_Header = Monitor_Download_Header & Chr(Date.Now.Year Mod 2000 + 127)

        ''''''''''''''''''''''''''''''
        ' CheckSum
        ' Calculate sum of bytes in the Car No. and Engineer's Notes modulo 256
        '
        ''''''''''''''''''''''''''''''

        i = 0
        ' i is reused here as the running sum. It is kept within 0 to 255 by subtracting 256 when
        ' it reaches 256. This equals a sum modulo 256 because each character code is below 256.
        ' The sum uses the raw, unshifted characters of the padded car number.
        For v = 1 To 12
            If i + Asc(Mid(strCarNum, v, 1)) >= 256 Then
                i = i + Asc(Mid(strCarNum, v, 1)) - 256
            Else
                i = i + Asc(Mid(strCarNum, v, 1))
            End If
        Next
        ' Adds the 20 engineer characters. Example: "AB" plus ten spaces gives 65 + 66 + 320 =
        ' 451, which wraps to 195. Adding 20 spaces (640) gives 835, which wraps to 67, so the
        ' checksum sent is "067".
        For v = 1 To 20
            If i + Asc(Mid(gsEngineerTechnician, v, 1)) >= 256 Then
                i = i + Asc(Mid(gsEngineerTechnician, v, 1)) - 256
            Else
                i = i + Asc(Mid(gsEngineerTechnician, v, 1))
            End If
        Next

        ' The integer becomes text implicitly and is zero-padded to three digits. It is then
        ' encoded with the same +127 shift as the other digit fields.
        strCheckSum = i
        While Len(strCheckSum) < 3
            strCheckSum = "0" & strCheckSum
        End While

        For v = 1 To Len(strCheckSum)
            Monitor_Download_Header = Monitor_Download_Header & Chr(Asc(Mid$(strCheckSum, v, 1)) + 127)
        Next


        ' The header is terminated with CR LF.
        Monitor_Download_Header = Monitor_Download_Header & vbCrLf

    End Function

    ''' <summary>
    ''' Marks the current function as Monitor and appends the current EMS line to the monitor
    ''' download writer. The status display is refreshed only while the Monitor tab is the selected
    ''' tab.
    ''' </summary>
    Public Sub Monitor_Download_Update()
        gsFunction = "Monitor"

        gswMonitor.WriteLine(gsEMS)

        If tcMain.SelectedTab.Text = "Monitor" Then
            ' BeginInvoke posts the update to the form's UI thread and returns without waiting.
            ' The label shows the car number and file name only, while the tooltip below shows the
            ' full download path.
            Me.BeginInvoke(New DelegateForTextToToolStripStatusLabel(AddressOf DelegateFunctionForTextToToolStripStatusLabel), tsslStatus, gsFunction & " - Downloading to \\" & gsCarNum & "\" & My.Computer.FileSystem.GetName(gsDownload_Monitor_File))

            'update tool tip of tsslStatus
            Me.BeginInvoke(New DelegateForToolTipTextToToolStripStatusLabel(AddressOf DelegateFunctionForToolTipTextToToolStripStatusLabel), tsslStatus, gsFunction & " - Downloading to " & gsDownload_Monitor_File)
        End If

    End Sub

    ''' <summary>
    ''' Sets every calibration caption through BeginInvoke, so it can be called from a non-UI
    ''' thread. Labels 1 to 8 always show the eight BV factors. Labels 9 to 17 depend on car type,
    ''' battery type and EMS version.
    ''' </summary>
    Public Sub Calibration_Load()
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal1, "BV1 Factor:")
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal2, "BV2 Factor:")
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal3, "BV3 Factor:")
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal4, "BV4 Factor:")
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal5, "BV5 Factor:")
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal6, "BV6 Factor:")
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal7, "BV7 Factor:")
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal8, "BV8 Factor:")
        ' The VB And operator evaluates all three conditions here. This branch applies only to DC
        ' DRIVE cars with CMP batteries and an EMS version below 1.84.
        If gsCarType = "DC DRIVE" And gsBatteryType = "CMP" And gsngEMSVer < 1.84 Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal9, "Charger Shunt Factor (CS):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal10, "Charger Shunt Offset Factor (CSOS):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal11, "Battery Shunt Factor (BS):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal12, "Battery Shunt Offset Factor (BSOS):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal13, "Chg Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal14, "Iprog Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal15, "Vprog Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal16, "SOC Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal17, "Speed Factor:")

        ElseIf gsCarType = "DC DRIVE" And gsBatteryType = "CMP" And gsngEMSVer >= 1.84 Then
            ' For DC DRIVE with CMP at version 1.84 or above, label 9 becomes the SOC factor.
            ' Labels 13, 15, 16 and 17 take motor temperature, MaxDV, AvgDV and over-voltage
            ' captions.
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal9, "SOC Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal10, "Charger Shunt Offset Factor (CSOS):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal11, "Battery Shunt Factor (BS):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal12, "Battery Shunt Offset Factor (BSOS):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal13, "Motor Temperature Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal14, "Iprog Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal15, "MaxDV Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal16, "AvgDV Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal17, "Over Voltage Shutdown Factor:")
        Else
            ' Any car type other than DC DRIVE, or any battery other than CMP, lands here
            ' regardless of version. Label 10 becomes the dVdT check interval, and labels 15 and
            ' 16 take the drive and charge Dv factors.
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal9, "SOC Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal10, "dVdT check (in mins):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal11, "Battery Shunt Factor (BS):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal12, "Battery Shunt Offset Factor (BSOS):")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal13, "Motor Temperature Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal14, "Iprog Factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal15, "Dv (Dr) factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal16, "Dv (Ch) factor:")
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblCal17, "Over Voltage Shutdown Factor:")
        End If
    End Sub

End Class
