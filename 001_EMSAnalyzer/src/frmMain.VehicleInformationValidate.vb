' Builds the vehicle-information command from the form's fields, and opens and closes the text
' file used during a summary or error download. VehicleInformation_Validate reads the fields in a
' fixed order and formats each one through VehicleInformation_Complete into colon-terminated text.
' It checks the numeric boxes along the way and stores the framed, checksummed result in gsCommand
' only when every check passes. The download routines share the flags gbDownload_SummaryError and
' gbDownload_SummaryError_File and the writer gswSummaryError: the connected path opens the file
' once through SummaryError_Download_File and then updates it on each call, while the disconnected
' path closes the writer and clears both flags. The load and disconnect paths queue their control
' updates with BeginInvoke.
Option Explicit On

Imports System.IO

Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Summary & Error Functions"


    '//////////////////////////////////////////////////////////////////////////////////////////////
    ' Function   : VehicleInformation_Validate()
    ' Parameters : None
    ' Returns    : Boolean
    ' Action     : Validates Vehicle Information
    '//////////////////////////////////////////////////////////////////////////////////////////////
    Public Function VehicleInformation_Validate() As Boolean

        Dim i As Integer
        ' Declared as String but used as a number in the checksum loop; the implicit conversions
        ' between text and number make this work.
        Dim sCheckSum As String

        ' A failed conversion, such as CInt on text too large for an Integer, lands in the Catch
        ' below, which shows the message and returns False, leaving gsCommand unchanged.
        Try

            Dim VehicleInformationString As String

            ' The order of the appends fixes the layout of the command: vehicle serial and date,
            ' motor, then controller serial, date and software version, EMS serial, date and
            ' version, charger, four battery packs each with serial, date and kms, then the last
            ' service date and kms.
            VehicleInformationString = VehicleInformation_Complete(tbVehicleSerialNumber.Text, "String")

            ' This global is assigned before any check runs, so it keeps the new value even when a
            ' later check returns False.
            gsCarNumToBe = Trim(tbVehicleSerialNumber.Text)

            ' When the picker's text reads "Out Of Range", the top of the 0 to 65535 range is sent
            ' in place of a day number, unpadded just as real dates are.
            If dtpDate_Vehicle.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_Vehicle.Value, "Date")
            End If
            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbMotorSerialNumber.Text, "String")
            If dtpDate_Motor.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_Motor.Value, "Date")
            End If
            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbControllerSerialNumber.Text, "String")
            If dtpDate_Controller.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_Controller.Value, "Date")
            End If

            ' Each numeric box goes through the same three checks, for empty, numeric and range,
            ' in that order; the first failure shows a message, moves focus to the box and
            ' discards the partly built string.
            If (tbSWVersion_Controller.Text = "") Then
                MsgBox("Value should not be empty")
                tbSWVersion_Controller.Focus()
                Return False
            End If

            If (IsNumeric(tbSWVersion_Controller.Text) = False) Then
                MsgBox("Value should be numeric")
                tbSWVersion_Controller.Focus()
                Return False
            End If

            ' The limit is 655.35 because the value is multiplied by 100 and must fit the 0 to
            ' 65535 range of a number field.
            If (CDbl(tbSWVersion_Controller.Text) < 0 Or CDbl(tbSWVersion_Controller.Text) > 655.35) Then
                MsgBox("Value should be in between 0 and 655.35")
                tbSWVersion_Controller.Focus()
                Return False
            End If

            ' The version is sent as hundredths, so "1.23" becomes 123 and then "00123:", and
            ' 655.35 becomes "65535:".
            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(CStr(CDbl(tbSWVersion_Controller.Text) * 100), "Number")

            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbEMSSerialNumber.Text, "String")

            ' The value is taken from the padded field text, colon included, so its content
            ' depends on that formatting.
            gsEMSSerNumToBe = Trim(VehicleInformation_Complete(tbEMSSerialNumber.Text, "String"))

            If dtpDate_EMS.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_EMS.Value, "Date")
            End If
            If (tbSWVersion_EMS.Text = "") Then
                MsgBox("Value should not be empty")
                tbSWVersion_EMS.Focus()
                Return False
            End If

            If (IsNumeric(tbSWVersion_EMS.Text) = False) Then
                MsgBox("Value should be numeric")
                tbSWVersion_EMS.Focus()
                Return False
            End If
            If (CDbl(tbSWVersion_EMS.Text) < 0 Or CDbl(tbSWVersion_EMS.Text) > 655.35) Then
                MsgBox("Value should be in between 0 and 655.35")
                tbSWVersion_EMS.Focus()
                Return False
            End If
            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(CStr(CDbl(tbSWVersion_EMS.Text) * 100), "Number")

            ' The version is kept as the typed decimal value, not as the ×100 integer that goes
            ' into the command.
            gsngEMSVerToBe = CSng(tbSWVersion_EMS.Text)

            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbChargerSerialNumber.Text, "String")
            If dtpDate_Charger.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_Charger.Value, "Date")
            End If

            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbBatteryPack1SerialNumber.Text, "String")

            If dtpDate_BatteryPack1.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_BatteryPack1.Value, "Date")
            End If
            If (tbKms_BatteryPack1.Text = "") Then
                MsgBox("Value should not be empty")
                tbKms_BatteryPack1.Focus()
                Return False
            End If

            If (IsNumeric(tbKms_BatteryPack1.Text) = False) Then
                MsgBox("Value should be numeric")
                tbKms_BatteryPack1.Focus()
                Return False
            End If

            ' CInt rounds to the nearest integer, so "12.6" passes as 13 and is sent as "00013:",
            ' while text beyond the Integer range throws and is caught.
            If (CInt(tbKms_BatteryPack1.Text) < 0 Or CInt(tbKms_BatteryPack1.Text) > 65535) Then
                MsgBox("Value should be in between 0 and 65535")
                tbKms_BatteryPack1.Focus()
                Return False
            End If
            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbKms_BatteryPack1.Text, "Number")

            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbBatteryPack2SerialNumber.Text, "String")

            If dtpDate_BatteryPack2.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_BatteryPack2.Value, "Date")
            End If
            If (tbKms_BatteryPack2.Text = "") Then
                MsgBox("Value should not be empty")
                tbKms_BatteryPack2.Focus()
                Return False
            End If

            If (IsNumeric(tbKms_BatteryPack2.Text) = False) Then
                MsgBox("Value should be numeric")
                tbKms_BatteryPack2.Focus()
                Return False
            End If

            If (CInt(tbKms_BatteryPack2.Text) < 0 Or CInt(tbKms_BatteryPack2.Text) > 65535) Then
                MsgBox("Value should be in between 0 and 65535")
                tbKms_BatteryPack2.Focus()
                Return False
            End If
            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbKms_BatteryPack2.Text, "Number")

            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbBatteryPack3SerialNumber.Text, "String")

            If dtpDate_BatteryPack3.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_BatteryPack3.Value, "Date")
            End If
            If (tbKms_BatteryPack3.Text = "") Then
                MsgBox("Value should not be empty")
                tbKms_BatteryPack3.Focus()
                Return False
            End If

            If (IsNumeric(tbKms_BatteryPack3.Text) = False) Then
                MsgBox("Value should be numeric")
                tbKms_BatteryPack3.Focus()
                Return False
            End If

            If (CInt(tbKms_BatteryPack3.Text) < 0 Or CInt(tbKms_BatteryPack3.Text) > 65535) Then
                MsgBox("Value should be in between 0 and 65535")
                tbKms_BatteryPack3.Focus()
                Return False
            End If
            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbKms_BatteryPack3.Text, "Number")

            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbBatteryPack4SerialNumber.Text, "String")

            If dtpDate_BatteryPack4.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_BatteryPack4.Value, "Date")
            End If
            If (tbKms_BatteryPack4.Text = "") Then
                MsgBox("Value should not be empty")
                tbKms_BatteryPack4.Focus()
                Return False
            End If

            If (IsNumeric(tbKms_BatteryPack4.Text) = False) Then
                MsgBox("Value should be numeric")
                tbKms_BatteryPack4.Focus()
                Return False
            End If

            If (CInt(tbKms_BatteryPack4.Text) < 0 Or CInt(tbKms_BatteryPack4.Text) > 65535) Then
                MsgBox("Value should be in between 0 and 65535")
                tbKms_BatteryPack4.Focus()
                Return False
            End If
            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbKms_BatteryPack4.Text, "Number")

            If dtpDate_LastService.Text = "Out Of Range" Then
                VehicleInformationString = VehicleInformationString & "65535" & ":"
            Else
                VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(dtpDate_LastService.Value, "Date")
            End If
            If (tbKms_LastService.Text = "") Then
                MsgBox("Value should not be empty")
                tbKms_LastService.Focus()
                Return False
            End If

            If (IsNumeric(tbKms_LastService.Text) = False) Then
                MsgBox("Value should be numeric")
                tbKms_LastService.Focus()
                Return False
            End If

            If (CInt(tbKms_LastService.Text) < 0 Or CInt(tbKms_LastService.Text) > 65535) Then
                MsgBox("Value should be in between 0 and 65535")
                tbKms_LastService.Focus()
                Return False
            End If
            VehicleInformationString = VehicleInformationString & VehicleInformation_Complete(tbKms_LastService.Text, "Number")

            ' The "$WVI" prefix is added only after every field has passed, so the checksum below
            ' covers the prefix as well.
            VehicleInformationString = "$WVI" & VehicleInformationString

            ' The start value 36 is Asc("$"), the first character, and the loop starts at
            ' character 2, so the result equals the XOR of every character of the string, "$"
            ' included.
            sCheckSum = 36
            For i = 2 To Len(VehicleInformationString)
                sCheckSum = sCheckSum Xor Asc(Mid(VehicleInformationString, i, 1))
            Next i
            ' The checksum is written as a decimal number padded to three digits, so 7 becomes
            ' "007" and 45 becomes "045".
            While sCheckSum.Length < 3
                sCheckSum = "0" & sCheckSum
            End While

            ' The command is the framed text followed by the three checksum digits, with no
            ' separator between them.
            gsCommand = VehicleInformationString & sCheckSum

            Return True
        Catch eAll As Exception
            MsgBox(eAll.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gives the same day count as the Date branch of VehicleInformation_Complete but keeps the
    ''' time of day, so a time of noon adds 0.5.
    ''' </summary>
    Public Function DatetoDouble(ByRef MyDate As Date) As Double

        Try
            Return MyDate.ToOADate() - 1462


        Catch eAll As Exception

        End Try

    End Function

    '//////////////////////////////////////////////////////////////////////////////////////////////
    ' Function   : VehicleInformation_Complete()
    ' Parameters : Vehicle Information object and its type
    ' Returns    : String 
    ' Action     : Append Vehicle Information Object after completing characters and Add Delimeter to it
    '//////////////////////////////////////////////////////////////////////////////////////////////
    Public Function VehicleInformation_Complete(ByVal objVehInfn As Object, ByVal sType As String) As String

        ' sType selects the encoding. Exactly "String" or "Date" picks those branches, and any
        ' other text falls through to the number branch.
        If sType = "String" Then

            ' Padding is on the right with spaces up to 12 characters, so "AB12" becomes "AB12"
            ' plus eight spaces and ":". Longer text is sent whole, so this field's width can
            ' exceed 12.
            VehicleInformation_Complete = objVehInfn.ToString

            While VehicleInformation_Complete.Length < 12
                VehicleInformation_Complete = VehicleInformation_Complete + " "
            End While

            Return VehicleInformation_Complete & ":"

        ElseIf sType = "Date" Then

            Dim dtDate As Date
            Dim dOAdate As Double

            ' DateTimePicker.Value includes the time of day, which is dropped, so the day number
            ' is whole and its text has no decimal separator. It is not padded.
            dtDate = CDate(objVehInfn)

            dOAdate = dtDate.Date.ToOADate()

            ' The same offset of 1462 is taken off here as in DatetoDouble, so both give the same
            ' whole-day value for a given date.
            Return (dOAdate - 1462) & ":"

        Else
            ' Any type other than "String" or "Date" is treated as a number and sent as the integer
            ' it rounds to, so " 42" and "42.0" are sent as 42. It is padded with leading zeros to
            ' five characters, so "42" becomes "00042:". Longer text is not cut.
            VehicleInformation_Complete = CStr(CInt(objVehInfn))

            While VehicleInformation_Complete.Length < 5
                VehicleInformation_Complete = "0" & VehicleInformation_Complete
            End While
            Return VehicleInformation_Complete & ":"
        End If

    End Function

    '//////////////////////////////////////////////////////////////////////////////////////////////
    ' Function   : SummaryandError_Load()
    ' Parameters : None
    ' Returns    : None
    ' Action     : Initialization Procedure while Form Loading for Summary & Error
    '//////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub SummaryandError_Load()

        ' BeginInvoke queues the clearing on the form's thread and returns at once, so this can be
        ' called from a worker thread, and the boxes are cleared only after the queue is
        ' processed.
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbEngineerTechnician, "")
        Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbOdometerReading, "")
    End Sub

    '//////////////////////////////////////////////////////////////////////////////////////////////
    ' Function   : SummaryandError_spEmsDisconnected()
    ' Parameters : None
    ' Returns    : None
    ' Action     : Summary Error when EMS gets disconnected
    '//////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub SummaryandError_spEmsDisconnected()

        ' Only the value "MILE" selects the miles label; any other unit, including an empty one,
        ' shows kilometres.
        If gsUnitforDistance = "MILE" Then
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblOdometerReading, "Odometer Reading (in Miles):")
        Else
            Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblOdometerReading, "Odometer Reading (in Kms):")
        End If

        ' The label change above is only queued, so the download teardown here can run before the
        ' label is updated.
        SummaryError_Download_spEmsDisconnected()
    End Sub

    '//////////////////////////////////////////////////////////////////////////////////////////////
    ' Function   : SummaryError_Download_spEmsDisconnected()
    ' Parameters : None
    ' Returns    : None
    ' Action     : Note Down Summary Error on Download
    '//////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub SummaryError_Download_spEmsDisconnected()

        ' Exceptions from Close are swallowed, so this also runs when no file was ever opened or
        ' it is already closed.
        Try
            gswSummaryError.Close()
        Catch eAll As Exception

        End Try
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Reset the Summary and Error Downloading and Updating Flag
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        gbDownload_SummaryError = False
        gbDownload_SummaryError_File = False
    End Sub

    '//////////////////////////////////////////////////////////////////////////////////////////////
    ' Function   : SummaryError_Download_spEmsConnected()
    ' Parameters : None
    ' Returns    : None
    ' Action     : Note Down while Summary Error on Download is connecting
    '//////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub SummaryError_Download_spEmsConnected()

        Try
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Check If Summary and Error is in the process of Downloading
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If gbDownload_SummaryError = True Then


                ' The file flag is cleared before the file is opened, so the file and its header
                ' are created only once per download, and later calls go straight to the update.
                If (gbDownload_SummaryError_File = True) Then
                    gbDownload_SummaryError_File = False
                    SummaryError_Download_File()
                End If

                SummaryError_Download_Update()

            End If
        Catch eAll As Exception
            ' After any error both flags are cleared, so later calls do nothing until a new
            ' download sets them again.
            gbDownload_SummaryError = False
            gbDownload_SummaryError_File = False
            MsgBox(eAll.Message)
        End Try
    End Sub

    '//////////////////////////////////////////////////////////////////////////////////////////////
    ' Function   : SummaryError_Download_File()
    ' Parameters : None
    ' Returns    : None
    ' Action     : Send Summary Error File Header to Download File
    '//////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub SummaryError_Download_File()


        ' The path is built by plain concatenation, so gsHDDforDownload must end with its own
        ' backslash; one folder is kept per car number.
        If My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files\" & gsCarNum) Then
        Else
            My.Computer.FileSystem.CreateDirectory(gsHDDforDownload & "EMS Files\" & gsCarNum)
        End If


        ' The name is the car number, the current date as ddMMyy and a suffix chosen by
        ' gsFunction: " Sum.txt" for "Summary", " Err.txt" for "Error", and " SumErr.txt" for any
        ' other value.
        If gsFunction = "Summary" Then
            gsDownload_SummaryError_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy") & " Sum.txt"
        ElseIf gsFunction = "Error" Then
            gsDownload_SummaryError_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy") & " Err.txt"
        Else
            gsDownload_SummaryError_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy") & " SumErr.txt"
        End If
        ' Append is False, so a second download of the same kind for the same car on the same day
        ' overwrites the earlier file.
        gswSummaryError = New System.IO.StreamWriter(gsDownload_SummaryError_File, False)

        ' The header goes in first; the writer stays open in the shared field for
        ' SummaryError_Download_Update and is closed by the disconnect path.
        gswSummaryError.WriteLine(SummaryError_Download_Header())

    End Sub

#End Region

End Class
