Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports EMS_Analyzer

' The Monitor tab's two charts, Graph Settings, zoom and legend colours, on the main form the
' dialogs address (the default instance), opened with a copy of the shipped Settings.mdb.
Public Class ChartTests
    Implements IDisposable

    ''' <summary>
    ''' The default-instance main form; Graph Settings and other dialogs reach the form through that
    ''' instance, so it has to be this one.
    ''' </summary>
    Private ReadOnly f As frmMain

    Public Sub New()
        PlaceShippedFiles()
        f = Global.EMS_Analyzer.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The Graph Settings default instance is cleared, so the next test's dialog is created
        ' fresh and does not keep this test's control values.
        Global.EMS_Analyzer.My.MyProject.Forms.dlgGraphSettings = Nothing
        f.Dispose()
    End Sub

    ' Runs open, which shows a modal dialog; the dialog goes to act from the message loop, and the
    ' message boxes act raises are closed and counted.
    Private Shared Function Modal(ByVal open As Action, ByVal act As Action(Of Form)) As Integer
        ' handed makes act run once, on the first visible modal form; n counts the message boxes,
        ' which here are the dialog's refusals.
        Dim n As Integer = 0, handed As Boolean = False
        ' A Windows Forms timer, so its ticks run on the UI thread inside the dialog's modal loop
        ' while open blocks.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' A snapshot list, because closing a box changes OpenForms.
                               For Each d As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If d.GetType().Name = "MessageBoxForm" Then
                                       d.Close() : n += 1
                                   ElseIf d.Modal AndAlso d.Visible AndAlso Not handed Then
                                       ' Posts act with the dialog as its argument, so it runs
                                       ' after the tick ends and can itself raise message boxes
                                       ' that later ticks close.
                                       handed = True : d.BeginInvoke(act, d)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            open()
        Finally
            ' Disposed in Finally so a throwing open does not leave a timer ticking into later
            ' tests.
            t.Dispose()
        End Try
        Return n
    End Function

    ' A click as the user makes it; on a chart it lands on the hosted control.
    Private Shared Sub UserClick(ByVal c As Object)
        ' Calls the protected OnClick, which raises Click the way a real click does, also on
        ' controls that have no PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub MonitorFrame_PlotsBothCharts_WithTheGivenNamesAndColours()
        gsEMS = "dd:75:57:0:-764:1275:1281:1277:1285:1281:1276:1283:1280:10238:257:0:86:8:797:10:0:785:99:76:48:3:106:41:37:13:78:"
        ' Parses the frame in gsEMS into parameters; with gbMonitor set, EMS_Functions plots them
        ' on both charts, and the flag is reset at once because it is global.
        f.EMS_ParseParams()
        gbMonitor = True
        f.EMS_Functions()
        gbMonitor = False
        Dim t As Double = New Date(2008, 12, 5, 0, 1, 15).ToOADate
        ' Element selects the series that the Element* properties then read, so it is set before
        ' each pair of asserts.
        f.ntgBV.Element = 0
        Assert.Equal({"BV1", CStr(Color.Red.ToArgb())}, {f.ntgBV.ElementName, CStr(f.ntgBV.ElementLineColor.ToArgb())})
        Assert.Equal({t, 12.75}, {f.ntgBV.get_ElementXValue(0, 0), f.ntgBV.get_ElementYValue(0, 0)})
        f.ntgOthers.Element = 2
        Assert.Equal({"Vpack", CStr(Color.Yellow.ToArgb())}, {f.ntgOthers.ElementName, CStr(f.ntgOthers.ElementLineColor.ToArgb())})
        Assert.Equal({t, 102.38}, {f.ntgOthers.get_ElementXValue(0, 2), f.ntgOthers.get_ElementYValue(0, 2)})
    End Sub

    <Fact>
    Public Sub ChartClickAndMenu_OpenGraphSettings_OkAppliesRangeAndSeries_RefusesBadRange()
        Dim tabs As New List(Of Integer)
        Dim autoAfterRefusals As Boolean
        ' Both charts start in auto mode, so the switch to Manual and the refusals can be
        ' observed.
        gbntgBV_Auto = True : gbntgOthers_Auto = True
        Dim seeTab As Action(Of Form) = Sub(d)
                                            tabs.Add(CType(d, dlgGraphSettings).tcGraphSettings.SelectedIndex)
                                            d.Close()
                                        End Sub
        ' A click on either chart or on the menu opens Graph Settings; the BV chart and the menu
        ' open tab 0 and the Others chart opens tab 1, giving {0, 1, 0}.
        Modal(Sub() UserClick(f.ntgBV.GetOcx()), seeTab)
        Dim refusals As Integer = Modal(Sub() UserClick(f.ntgOthers.GetOcx()),
            Sub(d)
                Dim g As dlgGraphSettings = CType(d, dlgGraphSettings)
                tabs.Add(g.tcGraphSettings.SelectedIndex)
                g.rbOthersManual.PerformClick()
                ' FromOADate(0.25) and (0.5) are a quarter and a half day, which come back as the
                ' stored Xmin and Xmax.
                g.dtpOthersXmin.Value = Date.FromOADate(0.25) : g.dtpOthersXmax.Value = Date.FromOADate(0.5)
                ' An empty and a non-numeric Ymin are each refused with a box, hence two refusals;
                ' auto mode staying on shows that a refused OK applies nothing.
                For Each sBad As String In {"", "x"}
                    g.tbOthersYmin.Text = sBad
                    g.btnOK.PerformClick()
                Next
                autoAfterRefusals = gbntgOthers_Auto
                g.tbOthersYmin.Text = "1" : g.tbOthersYmax.Text = "9"
                ' Vpack is chosen in the required list and removed from it, so after OK series 2
                ' is hidden.
                g.lbOthersYaxisReqd.Text = "Vpack"
                g.btnOthersYaxisRemove.PerformClick()
                g.btnOK.PerformClick()
            End Sub)
        Modal(Sub() f.msMain_Tools_Graph_Settings.PerformClick(), seeTab)
        Assert.Equal({0, 1, 0}, tabs)
        Assert.Equal(2, refusals)
        Assert.True(autoAfterRefusals)
        Assert.Equal({0.25, 0.5, 1.0, 9.0}, {gdblntgOthers_Xmin, gdblntgOthers_Xmax, gdblntgOthers_Ymin, gdblntgOthers_Ymax})
        Assert.False(gbntgOthers_Auto)
        f.ntgOthers.Element = 2
        Assert.False(f.ntgOthers.ElementShow)
        ' Saved: the next start's Database_Load no longer selects Vpack.
        Array.Clear(gbntgOthers_Yaxis, 0, 23)
        GetType(frmMain).GetMethod("Database_Load", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
        Assert.False(gbntgOthers_Yaxis(2))
        Assert.Contains(True, gbntgOthers_Yaxis)
    End Sub

    <Fact>
    Public Sub ZoomMenuAndToolbar_EnlargeFromTheSavedLayout_ResetRestoresBoth()
        ' The saved layout: both group boxes' bounds, the chart height, and the top of the first
        ' legend label.
        Dim bv As Rectangle = f.gbBV.Bounds, others As Rectangle = f.gbOthers.Bounds, ntg As Integer = f.ntgOthers.Height, lbl As Integer = f.lblntgOthers1.Top
        f.msMain_Tools_Graph_Zoom_BatteryVoltages.PerformClick()
        ' Clicking both the menu and the toolbar adds 166 only once, because zoom sizes from the
        ' saved layout instead of growing the current one.
        f.tsMain_ZoomGraph_BatteryVoltages.PerformClick()
        Assert.Equal({bv.Height + 166, ntg + 166}, {f.gbBV.Height, f.ntgBV.Height})
        Assert.False(f.gbOthers.Visible)
        f.msMain_Tools_Graph_Zoom_Others.PerformClick()
        ' Zooming Others moves its box up to the BV box's top, grows it by 166, and moves the
        ' legend label down by the same 166.
        Assert.Equal({bv.Top, others.Height + 166, ntg + 166, lbl + 166}, {f.gbOthers.Top, f.gbOthers.Height, f.ntgOthers.Height, f.lblntgOthers1.Top})
        Assert.False(f.gbBV.Visible)
        f.tsMain_ZoomGraph_Reset.PerformClick()
        Assert.Equal({bv, others}, {f.gbBV.Bounds, f.gbOthers.Bounds})
        Assert.Equal({ntg, ntg, lbl}, {f.ntgBV.Height, f.ntgOthers.Height, f.lblntgOthers1.Top})
        Assert.True(f.gbBV.Visible And f.gbOthers.Visible)
    End Sub

    <Fact>
    Public Sub LegendLineClick_PickedColourGoesToTheChartLine()
        Modal(Sub() UserClick(f.lblLinentgOthers1),
              Sub(d)
                  ' The colour dialog is cdMain; setting its Color before OK stands for the user's
                  ' pick.
                  f.cdMain.Color = Color.Navy
                  d.DialogResult = DialogResult.OK
              End Sub)
        f.ntgOthers.Element = gshntgOthers_Yaxis(0)
        Assert.Equal(Color.Navy.ToArgb(), f.ntgOthers.ElementLineColor.ToArgb())
        Assert.Equal(Color.Navy.ToArgb(), gcntgOthers_Yaxis(gshntgOthers_Yaxis(0)).ToArgb())
    End Sub

    ' Auto: Y spans the Y-axis channels' readings +-2 and only widens; X is the 30-minute block
    ' holding the time. All eight are plotted.
    <Fact>
    Public Sub BatteryVoltages_AutoRange_YaxisChannelsOnly_WidensOnly_30MinuteBlock()
        gbntgBV_Auto = True : gbntgBV_YMinMax = True
        Array.Clear(gbntgBV_Yaxis, 0, 8) : gbntgBV_Yaxis(1) = True : gbntgBV_Yaxis(3) = True
        ' Worked example: channels 1 and 3 read 12 and 13, so Y becomes 12-2 to 13+2, that is 10
        ' to 15; channel 0 at 99 is off the axis yet still plotted. At 72 minutes the block is 60
        ' to 90.
        gdblBV = {99.0, 12, 5, 13, 5, 5, 5, 5}
        gdblTime = TimeSpan.FromMinutes(72).TotalDays
        f.Monitor_BatteryVoltages_spEmsConnected()
        Assert.Equal({10.0, 15.0}, {gdblntgBV_Ymin, gdblntgBV_Ymax})
        Assert.Equal(60.0, gdblntgBV_Xmin * 1440, 6)
        Assert.Equal(90.0, gdblntgBV_Xmax * 1440, 6)
        Assert.Equal(99, f.ntgBV.get_ElementYValue(0, 0))
        ' Readings of 12.5 lie inside 10 to 15, so the range stays instead of shrinking; at 60
        ' minutes the block is still 60 to 90.
        gdblBV = {0, 12.5, 0, 12.5, 0, 0, 0, 0}
        gdblTime = TimeSpan.FromMinutes(60).TotalDays
        f.Monitor_BatteryVoltages_spEmsConnected()
        Assert.Equal({10.0, 15.0}, {gdblntgBV_Ymin, gdblntgBV_Ymax})
        Assert.Equal(90.0, gdblntgBV_Xmax * 1440, 6)
    End Sub

    ' Manual: the range stays until the time reaches Xmax, which then grows by 2 minutes and a
    ' fifth of the new span.
    <Fact>
    Public Sub BatteryVoltages_ManualRange_XmaxGrowsOnlyOnceTimeReachesIt()
        gbntgBV_Auto = False
        gdblntgBV_Xmin = 0 : gdblntgBV_Xmax = TimeSpan.FromMinutes(30).TotalDays
        gdblntgBV_Ymin = 1 : gdblntgBV_Ymax = 2
        gdblTime = TimeSpan.FromMinutes(10).TotalDays
        f.Monitor_BatteryVoltages_spEmsConnected()
        Assert.Equal(30.0, gdblntgBV_Xmax * 1440, 6)
        ' Worked example: the time reaches Xmax at 30, so Xmax becomes 30+2 = 32, then adds a
        ' fifth of the 32-minute span from Xmin, giving 38.4; Xmin and Y are unchanged.
        gdblTime = TimeSpan.FromMinutes(30).TotalDays
        f.Monitor_BatteryVoltages_spEmsConnected()
        Assert.Equal(38.4, gdblntgBV_Xmax * 1440, 6)
        Assert.Equal({0.0, 1.0, 2.0}, {gdblntgBV_Xmin, gdblntgBV_Ymin, gdblntgBV_Ymax})
    End Sub

    ' Others: only channels both on the Y axis and displayed set the range, and only displayed
    ' ones are plotted.
    <Fact>
    Public Sub Others_Range_CountsOnlyDisplayedYaxisChannels()
        gbntgOthers_Auto = True : gbntgOthers_YMinMax = True
        Array.Clear(gbntgOthers_Yaxis, 0, 23) : gbntgOthers_Yaxis(0) = True : gbntgOthers_Yaxis(1) = True : gbntgOthers_Yaxis(2) = True
        gbOthers_Display(0) = False
        ' Channel 0 at 500 is on the axis but hidden, so only 20 and 30 count, giving 18 to 32;
        ' channel 2's 30 is still plotted.
        Array.Clear(gdblOthers, 0, 23) : gdblOthers(0) = 500 : gdblOthers(1) = 20 : gdblOthers(2) = 30
        gdblTime = 0.01
        f.Monitor_Others_spEmsConnected()
        ' The display flag is global, so it is restored right after the call so that later tests
        ' see channel 0 displayed.
        gbOthers_Display(0) = True
        Assert.Equal({18.0, 32.0}, {gdblntgOthers_Ymin, gdblntgOthers_Ymax})
        Assert.Equal(30, f.ntgOthers.get_ElementYValue(0, 2))
    End Sub

End Class
