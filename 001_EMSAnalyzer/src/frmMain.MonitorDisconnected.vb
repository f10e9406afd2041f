' Returns the Monitor page to an idle state once the EMS link is gone. The first routine sends
' every change through BeginInvoke, which lets it be called from a thread other than the UI
' thread. Those calls run in posting order on the UI thread, possibly after the routine has
' returned, and BeginInvoke throws if the form's handle does not exist yet. The second routine
' works on ntgBV directly, so it has to run on the UI thread. It rebuilds the voltage graph with
' eight hidden traces and then refreshes the related labels.
Imports System.Math
Imports System.Drawing.Color
Imports EMS_Analyzer.ModgVarDec
Imports EMS_Analyzer.frmMain.clsSerial.enumParseState
Imports EMS_Analyzer.frmMain.clsSerial
Imports EMS_Analyzer.ModSubs
Imports EMS_Analyzer.ModFileInfo


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " UI Updaters "

#Region "Monitor Page Updaters"

    ''' <summary>
    ''' Callable from a non-UI thread because no control is touched here. Each change is posted as a
    ''' delegate that carries the target control and its new value, and nothing waits for the posted
    ''' calls to finish.
    ''' </summary>
    Public Sub Monitor_Parameters_spEmsDisconnected()

        ' All three mode labels receive the same DarkOliveGreen colour, so no single mode is set
        ' apart from the others.
        BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblCharge, DarkOliveGreen)
        BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblIdle, DarkOliveGreen)
        BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblDrive, DarkOliveGreen)

        ' Every readout is passed an empty string. Each box is listed separately, so a readout
        ' added to the page later needs its own line here.
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbState, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbTime, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbCycle, "")

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbIchrg, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbIbatt, "")

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbVpack, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbDv, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbSOC, "")

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbAmpHr, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbKWhr, "")

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBV1, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBV2, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBV3, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBV4, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBV5, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBV6, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBV7, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBV8, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbTbatt, "")
        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbTchrg, "")

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbTmot, "")
        ' From here on, each readout is paired with its label, and both are passed True for
        ' enabling. They end up in the same state no matter how they were left before the link
        ' dropped.
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbTmot, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblTmot, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbTcont, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbTcont, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblTcont, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbIprog, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbIprog, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblIprog, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbVprog, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbVprog, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblVprog, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbFanTTL, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbFanTTL, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblFanTTL, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbEstdSOC, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbEstdSOC, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblEstdSOC, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbVarm, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbVarm, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblVarm, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbIarm, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbIarm, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblIarm, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbVfld, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbVfld, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblVfld, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbIfld, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbIfld, True)

        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblIfld, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbSpeed, "")

        ' The label text follows the shared distance-unit setting. Only a value equal to "MILE"
        ' selects mph, and any other value, including an unset one, falls through to Km/h.
        If gsUnitforDistance = "MILE" Then
            BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblSpeed, "Speed (mph):")
        Else
            BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblSpeed, "Speed (Km/h):")
        End If

        ' These calls are queued after the label text above, and queued calls run in posting
        ' order, so the unit text is set before speed is enabled.
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbSpeed, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblSpeed, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbThrottle, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbThrottle, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblThrottle, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbBrake, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbBrake, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblBrake, True)

        BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), tbMotorPower, "")
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), tbMotorPower, True)
        BeginInvoke(New DelegateForEnableControl(AddressOf DelegateFunctionForEnableControl), lblMotorPower, True)

    End Sub

#End Region

#Region "Monitor Battery Voltage Graph Updater"

    '  Code to Build the NTGraph control to show individual battery voltages      '
    Public Sub Monitor_BatteryVoltages_spEmsDisconnected()

        ' ClearGraph runs first so the traces below are built on an emptied graph. The left axis
        ' format prints two decimals, so 12.6 shows as 12.60. The bottom axis prints time of day,
        ' for example 14:05:09.
        ntgBV.ClearGraph()
        ntgBV.FormatAxisLeft = "%.2f"
        ntgBV.XTime = True
        ntgBV.FormatAxisBottom = "%H:%M:%S"
        ntgBV.XLabel = "Time"
        ntgBV.XGridNumber = 4
        ' The module-level flag gbntgBV_YMinMax is set to True every time the graph is rebuilt
        ' here.
        gbntgBV_YMinMax = True

        Dim x As Integer

        With ntgBV

            ' The loop builds exactly eight traces. The first pass configures the current element
            ' without adding one, and AddElement runs only for x = 1 to 7, so eight passes give
            ' eight elements, not nine.
            For x = 0 To 7
                If x > 0 Then
                    .AddElement()
                End If

                ' Concatenation binds more loosely than addition, so x + 1 is evaluated first. For
                ' example, x = 0 gives "BV1" and x = 7 gives "BV8", matching the one-based
                ' numbering of tbBV1 to tbBV8.
                .ElementName = "BV" & x + 1

                ' Each trace takes its colour from gcntgBV_Yaxis at the same zero-based index.
                ' That array therefore needs entries 0 through 7, or this line throws
                ' IndexOutOfRangeException.
                .ElementLineColor = gcntgBV_Yaxis(x)

                ' Every trace starts hidden, and nothing in this routine turns any of them back
                ' on.
                .ElementShow = False

            Next

        End With

        ' Called only after the loop, so all eight named traces exist when the labels are
        ' refreshed.
        Monitor_BatteryVoltages_Labels_Update()

    End Sub

#End Region

#End Region

End Class
