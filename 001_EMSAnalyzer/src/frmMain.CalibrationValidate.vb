' Validates seventeen calibration entries typed into the form and builds one command string from
' them for the rest of the form to send. Calibration_Validate checks the boxes in a fixed order,
' from tbCalib1 to tbCalib17. Each entry that passes goes to Calibration_Complete, which returns a
' zero-padded five-digit field ending in a colon. Once every field is appended, the function adds
' the "$WRP" prefix and a three-digit XOR checksum, then stores the result in gsCommand. gsCommand
' is set only when all seventeen entries pass, and a failure leaves the focus on the entry that
' failed.
Option Strict Off
Option Explicit On
Imports System.Drawing.Imaging

Imports Microsoft.Office.Interop
Imports ADODB

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after every box passes and gsCommand is rebuilt. It stops at the first
    ''' failing box, in order from 1 to 17, so boxes after that one are never checked. Each box gets
    ''' the same three tests in the same order, and any failure shows a message, moves the focus and
    ''' returns False.
    ''' </summary>
    Function Calibration_Validate() As Boolean
        Dim sCommand As String
        Dim lLoopCnt As Integer
        ' Holds the running checksum as decimal text. Option Strict Off lets it take an Integer
        ' and be read back with CLng on each pass.
        Dim sCheckSum As String
        Try

            ' The empty test comes first so a blank box gets its own message. A blank would also
            ' fail IsNumeric, but that would show the numeric message instead.
            If tbCalib1.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib1.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib1.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib1.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib1.Text) < 0 Or CInt(tbCalib1.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib1.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            ' Each entry that passes is appended at once, so sCommand holds only the passed fields
            ' until all seventeen are done.
            sCommand = Calibration_Complete(tbCalib1.Text)
            ' The second through seventeenth boxes repeat the first box's checks exactly. Any
            ' change to the rules must be made in all seventeen blocks to keep them alike.
            If tbCalib2.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib2.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib2.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib2.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib2.Text) < 0 Or CInt(tbCalib2.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib2.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            ' Fields are joined with nothing between them. The colon that ends each field is the
            ' only separator, so the field order sets the order of the values in the command.
            sCommand = sCommand & Calibration_Complete(tbCalib2.Text)
            If tbCalib3.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib3.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib3.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib3.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib3.Text) < 0 Or CInt(tbCalib3.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib3.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib3.Text)
            If tbCalib4.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib4.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib4.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib4.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib4.Text) < 0 Or CInt(tbCalib4.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib4.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib4.Text)
            If tbCalib5.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib5.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib5.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib5.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib5.Text) < 0 Or CInt(tbCalib5.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib5.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib5.Text)
            If tbCalib6.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib6.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib6.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib6.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib6.Text) < 0 Or CInt(tbCalib6.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib6.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib6.Text)
            If tbCalib7.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib7.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib7.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib7.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib7.Text) < 0 Or CInt(tbCalib7.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib7.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib7.Text)
            If tbCalib8.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib8.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib8.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib8.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib8.Text) < 0 Or CInt(tbCalib8.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib8.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib8.Text)
            If tbCalib9.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib9.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib9.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib9.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib9.Text) < 0 Or CInt(tbCalib9.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib9.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib9.Text)
            If tbCalib10.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib10.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib10.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib10.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib10.Text) < 0 Or CInt(tbCalib10.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib10.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib10.Text)
            If tbCalib11.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib11.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib11.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib11.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib11.Text) < 0 Or CInt(tbCalib11.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib11.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib11.Text)
            If tbCalib12.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib12.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib12.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib12.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib12.Text) < 0 Or CInt(tbCalib12.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib12.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib12.Text)
            If tbCalib13.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib13.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib13.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib13.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib13.Text) < 0 Or CInt(tbCalib13.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib13.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib13.Text)
            If tbCalib14.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib14.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib14.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib14.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib14.Text) < 0 Or CInt(tbCalib14.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib14.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib14.Text)
            If tbCalib15.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib15.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib15.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib15.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib15.Text) < 0 Or CInt(tbCalib15.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib15.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib15.Text)
            If tbCalib16.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib16.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib16.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib16.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib16.Text) < 0 Or CInt(tbCalib16.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib16.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            sCommand = sCommand & Calibration_Complete(tbCalib16.Text)
            If tbCalib17.Text = "" Then
                MsgBox("Value should not be empty")
                tbCalib17.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf IsNumeric(tbCalib17.Text) = False Then
                MsgBox("Value should be numeric")
                tbCalib17.Focus()
                Calibration_Validate = False
                Exit Function
            ElseIf CInt(tbCalib17.Text) < 0 Or CInt(tbCalib17.Text) > 65535 Then
                MsgBox("Value should be in between 0 and 65535")
                tbCalib17.Focus()
                Calibration_Validate = False
                Exit Function
            End If
            ' After the last field, sCommand holds 17 fields of six characters each, 102
            ' characters in all. This count assumes Calibration_Complete never gets a value above
            ' five digits, which the range check ensures.
            sCommand = sCommand & Calibration_Complete(tbCalib17.Text)

            ' The prefix is added before the checksum loop so the checksum covers "$WRP" as well
            ' as the fields.
            sCommand = "$WRP" & sCommand
            ' The checksum starts from the code of "$", which is 36. The loop below starts at
            ' position 2 so this first character is not XORed twice.
            sCheckSum = Asc("$")
            ' Mid is 1-based, so positions 2 to Len cover every character after "$". The XOR of
            ' "$WRP" alone is 36 xor 87 xor 82 xor 80 = 113.
            For lLoopCnt = 2 To Len(sCommand)
                ' Each step XORs the running value with one character code. Digits, colons and the
                ' prefix letters are all below 128, so the result stays below 128 and never needs
                ' more than three digits. For example, "00000:" XORs to 10: five 48s give 48, and
                ' 48 xor 58 is 10.
                sCheckSum = CStr(CLng(sCheckSum) Xor Asc(Mid(sCommand, lLoopCnt, 1)))
            Next
            ' The checksum is padded on the left to exactly three digits, so 7 becomes "007". With
            ' all seventeen boxes at 0, the odd count of "00000:" fields leaves 10, and 113 xor 10
            ' gives "123".
            Do While sCheckSum.Length < 3
                sCheckSum = "0" & sCheckSum
            Loop
            ' The checksum goes straight after the last colon with no separator. The finished
            ' string is always 109 characters: 4 for the prefix, 102 for the fields and 3 for the
            ' checksum.
            gsCommand = sCommand & sCheckSum
            ' This is the only exit that reports success, and gsCommand has been assigned just
            ' before it.
            Return True
        Catch ex As Exception
            ' Any exception, such as CInt overflow, makes the call fail with its message, and
            ' gsCommand keeps its earlier value.
            MsgBox(ex.Message)
            ' Nothing is returned to the caller except False, so the message box is the only
            ' report of what went wrong.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Turns one entry into a fixed-width field followed by a colon. For example, "250" becomes
    ''' "00250:". The entry is sent as the integer that the range check tested, so " 250" and
    ''' "250.0" become "00250:" too.
    ''' </summary>
    Private Function Calibration_Complete(ByVal sCalib As String) As String
        ' This repeats the conversion used by the range check, so the field always matches the
        ' value that was tested. For example, "2.5" becomes "2" and "3.5" becomes "4", because
        ' CInt rounds halves to even.
        sCalib = CStr(CInt(sCalib))
        ' Padding only adds zeros and never trims. Values from 0 to 65535 have at most five
        ' digits, so every field comes out exactly five digits wide.
        Do While sCalib.Length < 5
            sCalib = "0" & sCalib
        Loop
        ' The colon ends every field, including the seventeenth, so the checksum digits come right
        ' after a colon.
        sCalib += ":"
        Return sCalib
    End Function

End Class
