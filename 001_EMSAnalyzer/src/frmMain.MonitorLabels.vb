' Keeps the legend beside the battery-voltage graph ntgBV in step with the selected series, and
' fills the per-series tables for the second graph. Monitor_BatteryVoltages_Labels_Update first
' calls Monitor_BatteryVoltages_Labels_Initiate to hide and clear all eight legend slots. It then
' walks the eight graph elements, showing or hiding each one and packing the selected ones into
' consecutive slots, with the element index of each slot recorded in gshntgBV_Yaxis. Every label
' change is posted with BeginInvoke, so it runs later on the form's UI thread in posting order,
' and the form's handle must already exist. The remaining methods fill 23-entry color and name
' tables and set two flags.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Call this after changing gbntgBV_Yaxis. Graph visibility changes at once on the calling
    ''' thread, but label changes only take effect once the UI thread processes the queued
    ''' delegates.
    ''' </summary>
    Public Sub Monitor_BatteryVoltages_Labels_Update()

        ' This must come first. Its hide calls are queued ahead of the show calls below, so
        ' selected slots end up visible, while slots left over from an earlier selection with more
        ' series stay hidden.
        Monitor_BatteryVoltages_Labels_Initiate()

        ' i counts the selected elements found so far and is the 1-based legend slot for the
        ' current one; j is the graph element index from 0 to 7.
        Dim i As Integer = 0
        Dim j As Integer = 0

        For j = 0 To 7
            ' Example: if only elements 2 and 5 are selected, element 2 goes to slot 1
            ' (gshntgBV_Yaxis(0) = 2) and element 5 to slot 2 (gshntgBV_Yaxis(1) = 5). Slots 3 to
            ' 8 stay hidden from the reset.
            If gbntgBV_Yaxis(j) = True Then
                ' Element is set to j before ElementShow is written and before ElementLineColor
                ' and ElementName are read, so those accesses all refer to element j.
                ntgBV.Element = j
                ntgBV.ElementShow = True
                i = i + 1
                ' i can reach at most 8, because there are only eight values of j, so each
                ' possible slot has its own branch and none is skipped.
                If i = 1 Then
                    ' Only the first i entries of gshntgBV_Yaxis are written. Entries past the
                    ' number of selected elements keep whatever values they had before.
                    gshntgBV_Yaxis(i - 1) = j
                    ' The color and name are read here on the calling thread and passed as
                    ' arguments. The label therefore shows element j's values even though the
                    ' delegate runs later.
                    Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgBV1, ntgBV.ElementLineColor)
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgBV1, ntgBV.ElementName)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV1, True)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV1, True)
                    ' The tooltip repeats the element name, so it stays readable if the name is
                    ' too long for the label.
                    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV1, ntgBV.ElementName)
                ElseIf i = 2 Then
                    ' Slots 2 to 8 repeat slot 1's five steps with their own pair of labels.
                    gshntgBV_Yaxis(i - 1) = j
                    Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgBV2, ntgBV.ElementLineColor)
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgBV2, ntgBV.ElementName)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV2, True)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV2, True)
                    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV2, ntgBV.ElementName)
                ElseIf i = 3 Then
                    gshntgBV_Yaxis(i - 1) = j
                    Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgBV3, ntgBV.ElementLineColor)
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgBV3, ntgBV.ElementName)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV3, True)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV3, True)
                    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV3, ntgBV.ElementName)
                ElseIf i = 4 Then
                    gshntgBV_Yaxis(i - 1) = j
                    Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgBV4, ntgBV.ElementLineColor)
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgBV4, ntgBV.ElementName)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV4, True)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV4, True)
                    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV4, ntgBV.ElementName)
                ElseIf i = 5 Then
                    gshntgBV_Yaxis(i - 1) = j
                    Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgBV5, ntgBV.ElementLineColor)
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgBV5, ntgBV.ElementName)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV5, True)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV5, True)
                    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV5, ntgBV.ElementName)
                ElseIf i = 6 Then
                    gshntgBV_Yaxis(i - 1) = j
                    Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgBV6, ntgBV.ElementLineColor)
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgBV6, ntgBV.ElementName)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV6, True)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV6, True)
                    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV6, ntgBV.ElementName)
                ElseIf i = 7 Then
                    gshntgBV_Yaxis(i - 1) = j
                    Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgBV7, ntgBV.ElementLineColor)
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgBV7, ntgBV.ElementName)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV7, True)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV7, True)
                    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV7, ntgBV.ElementName)
                ElseIf i = 8 Then
                    gshntgBV_Yaxis(i - 1) = j
                    Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgBV8, ntgBV.ElementLineColor)
                    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgBV8, ntgBV.ElementName)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV8, True)
                    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV8, True)
                    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV8, ntgBV.ElementName)
                End If
            Else : ntgBV.Element = j
                ntgBV.ElementShow = False
            End If
        Next 'j

    End Sub

    ''' <summary>
    ''' Queues hiding of all eight name labels and all eight line-color labels, then clears their
    ''' tooltips. It is also safe to call on its own to empty the legend.
    ''' </summary>
    Public Sub Monitor_BatteryVoltages_Labels_Initiate()
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV1, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV2, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV3, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV4, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV5, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV6, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV7, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgBV8, False)

        ' The line labels are hidden separately from the name labels, because each slot shows its
        ' color and its name on two different controls.
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV1, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV2, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV3, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV4, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV5, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV6, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV7, False)
        Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgBV8, False)

        ' Setting each tooltip to an empty string stops a hidden slot from keeping the previous
        ' series name.
        Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV1, "")
        Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV2, "")
        Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV3, "")
        Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV4, "")
        Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV5, "")
        Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV6, "")
        Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV7, "")
        Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgBV8, "")

    End Sub

    ''' <summary>
    ''' Fills the color table for the second graph at indices 0 to 22. These are the same indices
    ''' used by the name table in Monitor_Others_Names.
    ''' </summary>
    Public Sub Monitor_Others_Colors()
        ' Each index has a different color, so series that share the second graph can be told
        ' apart by color alone.
        gcntgOthers_Yaxis(0) = Color.Red
        gcntgOthers_Yaxis(1) = Color.Green
        gcntgOthers_Yaxis(2) = Color.Yellow
        gcntgOthers_Yaxis(3) = Color.Blue
        gcntgOthers_Yaxis(4) = Color.Pink
        gcntgOthers_Yaxis(5) = Color.Violet
        gcntgOthers_Yaxis(6) = Color.Orange
        gcntgOthers_Yaxis(7) = Color.Lime
        gcntgOthers_Yaxis(8) = Color.Aqua
        gcntgOthers_Yaxis(9) = Color.Azure
        gcntgOthers_Yaxis(10) = Color.BlanchedAlmond
        gcntgOthers_Yaxis(11) = Color.Brown
        gcntgOthers_Yaxis(12) = Color.DarkKhaki
        gcntgOthers_Yaxis(13) = Color.DarkOliveGreen
        gcntgOthers_Yaxis(14) = Color.DarkViolet
        gcntgOthers_Yaxis(15) = Color.Tomato
        ' White appears at index 16, so how visible that series is depends on the graph's
        ' background color.
        gcntgOthers_Yaxis(16) = Color.White
        gcntgOthers_Yaxis(17) = Color.YellowGreen
        gcntgOthers_Yaxis(18) = Color.Tan
        gcntgOthers_Yaxis(19) = Color.Teal
        gcntgOthers_Yaxis(20) = Color.Thistle
        gcntgOthers_Yaxis(21) = Color.SlateGray
        gcntgOthers_Yaxis(22) = Color.Peru
    End Sub

    ''' <summary>
    ''' Sets both auto flags to True and changes nothing else. Later code that reads gbntgBV_Auto or
    ''' gbntgOthers_Auto sees True until something else changes them.
    ''' </summary>
    Public Sub Monitor_Variables_Initiate()

        gbntgBV_Auto = True
        gbntgOthers_Auto = True

    End Sub

    ''' <summary>
    ''' Fills the display names for the second graph at indices 0 to 22, matching the indices of the
    ''' color table filled by Monitor_Others_Colors.
    ''' </summary>
    Private Sub Monitor_Others_Names()
        ' Names are stored as short labels exactly as they will be displayed, including the
        ' embedded spaces in entries such as "Fan TTL" and "Motor Power".
        gsntgOthers_Yaxis(0) = "Ichrg"
        gsntgOthers_Yaxis(1) = "Ibatt"
        gsntgOthers_Yaxis(2) = "Vpack"
        gsntgOthers_Yaxis(3) = "Tbatt"
        gsntgOthers_Yaxis(4) = "Tchrg"
        gsntgOthers_Yaxis(5) = "AmpHr"
        gsntgOthers_Yaxis(6) = "KWhr"
        gsntgOthers_Yaxis(7) = "SOC"
        gsntgOthers_Yaxis(8) = "Dv"
        gsntgOthers_Yaxis(9) = "Iprog"
        gsntgOthers_Yaxis(10) = "Vprog"
        gsntgOthers_Yaxis(11) = "Fan TTL"
        gsntgOthers_Yaxis(12) = "Estd SOC"
        gsntgOthers_Yaxis(13) = "Varm"
        gsntgOthers_Yaxis(14) = "Iarm"
        gsntgOthers_Yaxis(15) = "Vfld"
        gsntgOthers_Yaxis(16) = "Ifld"
        gsntgOthers_Yaxis(17) = "Speed"
        gsntgOthers_Yaxis(18) = "Tmot"
        gsntgOthers_Yaxis(19) = "Tcont"
        gsntgOthers_Yaxis(20) = "Throttle"
        gsntgOthers_Yaxis(21) = "Brake"
        ' Index 22 is the last entry. The color table also stops at 22, so any index added here
        ' needs a matching color there.
        gsntgOthers_Yaxis(22) = "Motor Power"
    End Sub
#End Region
End Class
