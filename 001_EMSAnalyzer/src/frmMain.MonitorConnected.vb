' Turns live readings into two charts, a fault list and a download step on the main form.
' Monitor_Others_Display_Update chooses which of the 23 "other" series are shown, based on gsState
' and gsCarType. Monitor_Others_spEmsConnected reads those flags both to scale the Y axis and to
' pick what it plots, so the update should run before it. Both chart methods follow one pattern:
' track a running min/max of the flagged series, then either rebuild the axes in auto mode or
' widen the X axis once time reaches the right edge. The fault and download methods send their
' control changes through BeginInvoke.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Monitor"
    Public Sub Monitor_Others_Display_Update()
        Dim i As Integer

        ' Entries 0 to 8 are shown in every state.
        For i = 0 To 8
            gbOthers_Display(i) = True
        Next i

        ' In DRIVEIDLE or DRIVE, 9 to 11 are hidden and 12 and 17 to 20 are shown. A "DC DRIVE"
        ' car also shows 13 to 16 and 21, while any other car type shows 22 in their place.
        If gsState = "DRIVEIDLE" Or gsState = "DRIVE" Then
            gbOthers_Display(9) = False
            gbOthers_Display(10) = False
            gbOthers_Display(11) = False
            gbOthers_Display(12) = True

            If gsCarType = "DC DRIVE" Then
                gbOthers_Display(13) = True
                gbOthers_Display(14) = True
                gbOthers_Display(15) = True
                gbOthers_Display(16) = True
            Else
                gbOthers_Display(13) = False
                gbOthers_Display(14) = False
                gbOthers_Display(15) = False
                gbOthers_Display(16) = False
            End If

            gbOthers_Display(17) = True
            gbOthers_Display(18) = True
            gbOthers_Display(19) = True
            gbOthers_Display(20) = True

            If gsCarType = "DC DRIVE" Then
                gbOthers_Display(21) = True
                gbOthers_Display(22) = False
            Else
                gbOthers_Display(21) = False
                gbOthers_Display(22) = True
            End If
        Else
            ' In any other state, only 0 to 11 remain visible.
            gbOthers_Display(9) = True
            gbOthers_Display(10) = True
            gbOthers_Display(11) = True

            gbOthers_Display(12) = False
            gbOthers_Display(13) = False
            gbOthers_Display(14) = False
            gbOthers_Display(15) = False
            gbOthers_Display(16) = False
            gbOthers_Display(17) = False
            gbOthers_Display(18) = False
            gbOthers_Display(19) = False
            gbOthers_Display(20) = False
            gbOthers_Display(21) = False
            gbOthers_Display(22) = False
        End If
    End Sub


    Public Sub Monitor_BatteryVoltages_spEmsConnected()
        Dim dblTime As Double
        Dim i As Integer

        ' This is a 30-minute window in OLE Automation date units (fractions of a day): 30/1440 ≈
        ' 0.020833.
        dblTime = CDate("00:30:00").ToOADate

        For i = 0 To 7
            If gbntgBV_Yaxis(i) Then
                ' When the flag is set, the first flagged reading seeds both the max and the min,
                ' and the flag is cleared.
                If gbntgBV_YMinMax Then
                    gbntgBV_YMinMax = False
                    gdblBV_Max = gdblBV(i)
                    gdblBV_Min = gdblBV(i)
                Else
                    ' After seeding, min ≤ max, so a value cannot be both above the max and below
                    ' the min, and ElseIf loses nothing.
                    If gdblBV(i) > gdblBV_Max Then
                        gdblBV_Max = gdblBV(i)
                    ElseIf gdblBV(i) < gdblBV_Min Then
                        gdblBV_Min = gdblBV(i)
                    End If
                End If
            End If
        Next i

        ' In auto mode, Y gets 2 units of padding on each side. Xmax steps up from 0 in 30-minute
        ' windows until it exceeds gdblTime. For example, gdblTime 0.05 gives Xmax 0.0625 and Xmin
        ' 0.0417. A time exactly on a boundary moves into the next window.
        If gbntgBV_Auto Then
            gdblntgBV_Ymin = gdblBV_Min - 2
            gdblntgBV_Ymax = gdblBV_Max + 2


            gdblntgBV_Xmax = 0
            Do
                If gdblntgBV_Xmax > gdblTime Then
                    gdblntgBV_Xmin = gdblntgBV_Xmax - dblTime
                    Exit Do
                Else
                    gdblntgBV_Xmax += dblTime
                End If
            Loop

            ntgBV.SetRange(gdblntgBV_Xmin, gdblntgBV_Xmax, gdblntgBV_Ymin, gdblntgBV_Ymax)
        ElseIf gdblTime >= gdblntgBV_Xmax Then
            dblTime = CDate("00:02:00").ToOADate

            gdblntgBV_Xmax += dblTime
            gdblntgBV_Xmax += (gdblntgBV_Xmax - gdblntgBV_Xmin) / 5

            ntgBV.SetRange(gdblntgBV_Xmin, gdblntgBV_Xmax, gdblntgBV_Ymin, gdblntgBV_Ymax)
        End If

        For i = 0 To 7
            ' The series index matches the gdblBV index, so series i always carries reading i.
            ntgBV.PlotXY(gdblTime, gdblBV(i), i)
        Next i
    End Sub


    Public Sub Monitor_Others_spEmsConnected()
        Dim dblTime As Double
        Dim i As Integer

        dblTime = CDate("00:30:00").ToOADate

        For i = 0 To 22
            ' Hidden series are excluded from the Y min/max, so they do not stretch the axis.
            If gbntgOthers_Yaxis(i) And gbOthers_Display(i) Then
                If gbntgOthers_YMinMax Then
                    gbntgOthers_YMinMax = False
                    gdblOthers_Max = gdblOthers(i)
                    gdblOthers_Min = gdblOthers(i)
                Else
                    If gdblOthers(i) > gdblOthers_Max Then
                        gdblOthers_Max = gdblOthers(i)
                    ElseIf gdblOthers(i) < gdblOthers_Min Then
                        gdblOthers_Min = gdblOthers(i)
                    End If
                End If
            End If
        Next i

        If gbntgOthers_Auto Then
            gdblntgOthers_Ymin = gdblOthers_Min - 2
            gdblntgOthers_Ymax = gdblOthers_Max + 2


            gdblntgOthers_Xmax = 0
            Do
                If gdblntgOthers_Xmax > gdblTime Then
                    gdblntgOthers_Xmin = gdblntgOthers_Xmax - dblTime
                    Exit Do
                Else
                    gdblntgOthers_Xmax += dblTime
                End If
            Loop

            ntgOthers.SetRange(gdblntgOthers_Xmin, gdblntgOthers_Xmax, gdblntgOthers_Ymin, gdblntgOthers_Ymax)
        ElseIf gdblTime >= gdblntgOthers_Xmax Then
            dblTime = CDate("00:02:00").ToOADate

            gdblntgOthers_Xmax += dblTime
            gdblntgOthers_Xmax += (gdblntgOthers_Xmax - gdblntgOthers_Xmin) / 5

            ntgOthers.SetRange(gdblntgOthers_Xmin, gdblntgOthers_Xmax, gdblntgOthers_Ymin, gdblntgOthers_Ymax)
        End If

        For i = 0 To 22
            ' Hidden series receive no new points.
            If gbOthers_Display(i) Then
                ntgOthers.PlotXY(gdblTime, gdblOthers(i), i)
            End If
        Next i
    End Sub


    Public Sub Monitor_Faults_spEmsConnected(ByVal sFaultCode As String)
        Dim i, j, k As Integer

        ' A repeated code changes nothing, so the list is not cleared and refilled on every call.
        If gsFaultCodeLast = sFaultCode Then Exit Sub

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), New Object() {gbFaults, "FAULTS (Fault Code:" & sFaultCode & ")"})
        ' The code is stored before parsing, so a code that fails below is not tried again on
        ' later calls.
        gsFaultCodeLast = sFaultCode

        Try
            ' The high byte selects row k of gsFault, and each of the low 8 bits selects column i.
            ' For example, "513" gives k = 2 and only bit 0 set, which lists gsFault(2, 0).
            k = Fix(CInt(sFaultCode) / 256)
            j = CInt(sFaultCode)

            BeginInvoke(New DelegateForClearListBox(AddressOf DelegateFunctionForClearListBox), New Object() {lbFaults})
            For i = 0 To 7
                If j Mod 2 = 1 Then
                    If gsFault(k, i) <> "" Then
                        BeginInvoke(New DelegateForAddItemToListBox(AddressOf DelegateFunctionForAddItemToListBox), New Object() {lbFaults, gsFault(k, i)})
                    End If
                End If
                ' Halving with Fix shifts right one bit, moving the next bit into the low position
                ' for the Mod test.
                j = Fix(j / 2)
            Next i
        Catch ex As Exception

        End Try
    End Sub


    Public Sub Monitor_Download_spEmsConnected()
        Try
            ' The file step runs once each time gbDownload_Monitor_File is set, while
            ' Monitor_Download_Update runs on every call during monitoring.
            If gbDownload_Monitor Then
                If gbDownload_Monitor_File Then
                    gbDownload_Monitor_File = False
                    Monitor_Download_File()
                End If

                Monitor_Download_Update()
            End If
        Catch ex As Exception
            ' On any error, monitoring stops, Download is re-enabled, Stop is disabled, and the
            ' message is shown.
            gbDownload_Monitor = False
            gbDownload_Monitor_File = False

            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Actions_Download, True})
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Download, True})

            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {msMain_Actions_Stop, False})
            BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), New Object() {tsMain_Stop, False})

            MsgBox(ex.Message)
        End Try

        ' These run after both success and failure, saving the current state, time, car number and
        ' version as the *Last values.
        gsStateLast = gsState
        gdblTimeLast = gdblTime
        gsCarNumLast = gsCarNum
        gsngEMSVerLast = gsngEMSVer
    End Sub
#End Region

#Region "Control"
#End Region
End Class
