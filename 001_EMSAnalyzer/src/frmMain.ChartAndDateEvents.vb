Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Graph Settings"
    '==========================================================================
    '                          GRAPH SETTINGS PAGE
    '==========================================================================

    Private Sub lblLinentgBV6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgBV6.Click
        'Purpose,Change Color of Blockvoltage trace5,on click on the respective label linen color

        cdMain.Color = lblLinentgBV6.ForeColor

        'dispaly color dialog box
        cdMain.ShowDialog()
        ' The dialog result is not checked. Because cdMain.Color was preset to the label's current
        ' colour, Cancel leaves that colour unchanged and the lines below just reapply it.
        lblLinentgBV6.ForeColor = cdMain.Color

        ' ElementLineColor acts on the element chosen by Element, so Element must be set first.
        ' Slot 5 is the sixth entry of gshntgBV_Yaxis. The saved colour is indexed by the element
        ' number that slot holds, not by the slot itself.
        ntgBV.Element = gshntgBV_Yaxis(5)
        ntgBV.ElementLineColor = lblLinentgBV6.ForeColor
       
        'storing trace color in variable 
        gcntgBV_Yaxis(gshntgBV_Yaxis(5)) = lblLinentgBV6.ForeColor

    End Sub

    ''' <summary>
    ''' Same steps as lblLinentgBV6, using slot 6 of gshntgBV_Yaxis. Cancel keeps the old colour.
    ''' </summary>
    Private Sub lblLinentgBV7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgBV7.Click
        'Purpose,Change Color of Blockvoltage trace6,on click on the respective label linen color

        cdMain.Color = lblLinentgBV7.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgBV7.ForeColor = cdMain.Color

        ntgBV.Element = gshntgBV_Yaxis(6)
        ntgBV.ElementLineColor = lblLinentgBV7.ForeColor
       
        'storing trace color in variable 
        gcntgBV_Yaxis(gshntgBV_Yaxis(6)) = lblLinentgBV7.ForeColor

    End Sub

    ''' <summary>
    ''' Same steps, using slot 7 of gshntgBV_Yaxis.
    ''' </summary>
    Private Sub lblLinentgBV8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgBV8.Click
        'Purpose,Change Color of Blockvoltage trace7,on click on the respective label linen color

        cdMain.Color = lblLinentgBV8.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgBV8.ForeColor = cdMain.Color

        ntgBV.Element = gshntgBV_Yaxis(7)
        ntgBV.ElementLineColor = lblLinentgBV8.ForeColor

        'storing trace color in variable 
        gcntgBV_Yaxis(gshntgBV_Yaxis(7)) = lblLinentgBV8.ForeColor

    End Sub

    ''' <summary>
    ''' Others labels 1 to 8 map to slots 0 to 7 of gshntgOthers_Yaxis, one below the label number.
    ''' Select the element before setting its colour, as in the BV handlers.
    ''' </summary>
    Private Sub lblLinentgOthers1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgOthers1.Click
        'Purpose,Change Color of Others trace1,on click on the respective label linen color

        cdMain.Color = lblLinentgOthers1.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgOthers1.ForeColor = cdMain.Color

        ntgOthers.Element = gshntgOthers_Yaxis(0)
        ntgOthers.ElementLineColor = lblLinentgOthers1.ForeColor

        'storing trace color in variable 
        gcntgOthers_Yaxis(gshntgOthers_Yaxis(0)) = lblLinentgOthers1.ForeColor

    End Sub

    ''' <summary>
    ''' Label 2 uses slot 1. Cancel keeps the current colour because cdMain.Color is preset.
    ''' </summary>
    Private Sub lblLinentgOthers2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgOthers2.Click
        'Purpose,Change Color of Others trace2,on click on the respective label linen color

        cdMain.Color = lblLinentgOthers2.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgOthers2.ForeColor = cdMain.Color

        ntgOthers.Element = gshntgOthers_Yaxis(1)
        ntgOthers.ElementLineColor = lblLinentgOthers2.ForeColor

        'storing trace color in variable 
        gcntgOthers_Yaxis(gshntgOthers_Yaxis(1)) = lblLinentgOthers2.ForeColor

    End Sub

    ''' <summary>
    ''' Label 3 uses slot 2.
    ''' </summary>
    Private Sub lblLinentgOthers3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgOthers3.Click
        'Purpose,Change Color of Others trace3,on click on the respective label linen color

        cdMain.Color = lblLinentgOthers3.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgOthers3.ForeColor = cdMain.Color

        ntgOthers.Element = gshntgOthers_Yaxis(2)
        ntgOthers.ElementLineColor = lblLinentgOthers3.ForeColor

        'storing trace color in variable 
        gcntgOthers_Yaxis(gshntgOthers_Yaxis(2)) = lblLinentgOthers3.ForeColor

    End Sub

    ''' <summary>
    ''' Label 4 uses slot 3.
    ''' </summary>
    Private Sub lblLinentgOthers4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgOthers4.Click
        'Purpose,Change Color of Others trace4,on click on the respective label linen color

        cdMain.Color = lblLinentgOthers4.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgOthers4.ForeColor = cdMain.Color


        ntgOthers.Element = gshntgOthers_Yaxis(3)
        ntgOthers.ElementLineColor = lblLinentgOthers4.ForeColor

        'storing trace color in variable 
        gcntgOthers_Yaxis(gshntgOthers_Yaxis(3)) = lblLinentgOthers4.ForeColor

    End Sub

    ''' <summary>
    ''' Label 5 uses slot 4.
    ''' </summary>
    Private Sub lblLinentgOthers5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgOthers5.Click
        'Purpose,Change Color of Others trace5,on click on the respective label linen color

        cdMain.Color = lblLinentgOthers5.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgOthers5.ForeColor = cdMain.Color

        ntgOthers.Element = gshntgOthers_Yaxis(4)
        ntgOthers.ElementLineColor = lblLinentgOthers5.ForeColor

        'storing trace color in variable 
        gcntgOthers_Yaxis(gshntgOthers_Yaxis(4)) = lblLinentgOthers5.ForeColor

    End Sub

    ''' <summary>
    ''' Label 6 uses slot 5.
    ''' </summary>
    Private Sub lblLinentgOthers6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgOthers6.Click
        'Purpose,Change Color of Others trace6,on click on the respective label linen color

        'set colored to edit controls
        cdMain.Color = lblLinentgOthers6.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgOthers6.ForeColor = cdMain.Color

        ntgOthers.Element = gshntgOthers_Yaxis(5)
        ntgOthers.ElementLineColor = lblLinentgOthers6.ForeColor

        'storing trace color in variable 
        gcntgOthers_Yaxis(gshntgOthers_Yaxis(5)) = lblLinentgOthers6.ForeColor

    End Sub

    ''' <summary>
    ''' Label 7 uses slot 6.
    ''' </summary>
    Private Sub lblLinentgOthers7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgOthers7.Click
        'Purpose,Change Color of Others trace7,on click on the respective label linen color

        cdMain.Color = lblLinentgOthers7.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgOthers7.ForeColor = cdMain.Color

        ntgOthers.Element = gshntgOthers_Yaxis(6)
        ntgOthers.ElementLineColor = lblLinentgOthers7.ForeColor

        'storing trace color in variable 
        gcntgOthers_Yaxis(gshntgOthers_Yaxis(6)) = lblLinentgOthers7.ForeColor

    End Sub

    ''' <summary>
    ''' Label 8 uses slot 7, the last entry read by these handlers.
    ''' </summary>
    Private Sub lblLinentgOthers8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinentgOthers8.Click
        'Purpose,Change Color of Others trace8,on click on the respective label linen color

        cdMain.Color = lblLinentgOthers8.ForeColor

        'dispaly color dialog box for cdmain
        cdMain.ShowDialog()
        lblLinentgOthers8.ForeColor = cdMain.Color

        ntgOthers.Element = gshntgOthers_Yaxis(7)
        ntgOthers.ElementLineColor = lblLinentgOthers8.ForeColor

        'storing trace color in variable 
        gcntgOthers_Yaxis(gshntgOthers_Yaxis(7)) = lblLinentgOthers8.ForeColor

    End Sub

    Private Sub msMain_Tools_Graph_Settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Tools_Graph_Settings.Click
        'Open graph settings dialog on its first page
        dlgGraphSettings.tcGraphSettings.SelectTab(0)
        ' Selecting tab 0 first makes the dialog open on its first page, whatever page it was
        ' closed on.
        dlgGraphSettings.ShowDialog()
    End Sub
#End Region

#Region "Mode Light"
    '==========================================================================
    '                               MODE LIGHT
    '==========================================================================
    'Is mode light on?
    'Option on off
    '=============================================================================================================
    Private Sub tmrMode_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMode.Tick
        'purpose: change back color of modes
        '=============================================================================================================
        'code

        If gbConnected = True And giEMSParmsCount >= 28 Then

            ' A value of "im" selects idle and "dd" selects drive. Any other value, including an
            ' empty string, falls through to the charge branch. gsParam(0) is only read once
            ' connected with at least 28 parameters; below that count every indicator is dimmed.
            If gsParam(0) = "im" Then
                ' The active indicator blinks by switching between Lime and DarkOliveGreen on each
                ' tick, so one full blink takes two ticks. The test reads the colour posted by the
                ' previous tick's BeginInvoke.
                If lblIdle.ForeColor = Color.DarkOliveGreen Then
                    BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblIdle, Color.Lime})
                Else
                    BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblIdle, Color.DarkOliveGreen})
                End If
                ' The two inactive indicators are forced dim on every tick, so a lamp left Lime by
                ' the previous mode goes dark as soon as the mode changes.
                BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblCharge, Color.DarkOliveGreen})
                BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblDrive, Color.DarkOliveGreen})
            ElseIf gsParam(0) = "dd" Then
                ' Same toggle as the idle branch, applied to the drive indicator.
                If lblDrive.ForeColor = Color.DarkOliveGreen Then
                    BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblDrive, Color.Lime})
                Else
                    BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblDrive, Color.DarkOliveGreen})
                End If
                BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblCharge, Color.DarkOliveGreen})
                BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblIdle, Color.DarkOliveGreen})
            Else
                ' The charge indicator blinks for every mode value other than "im" and "dd".
                If lblCharge.ForeColor = Color.DarkOliveGreen Then
                    BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblCharge, Color.Lime})
                Else
                    BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblCharge, Color.DarkOliveGreen})
                End If
                BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblIdle, Color.DarkOliveGreen})
                BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblDrive, Color.DarkOliveGreen})
            End If
        Else
            ' While disconnected, or with fewer than 28 parameters, all three lamps stay dim, so
            ' no stale mode keeps blinking.
            BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblCharge, Color.DarkOliveGreen})
            BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblIdle, Color.DarkOliveGreen})
            BeginInvoke(New DelegateForForeColorToControl(AddressOf ModgVarDec.DelegateFunctionForForeColorToControl), New Object() {lblDrive, Color.DarkOliveGreen})
        End If

    End Sub


#End Region

#Region "Monitor Faults"

    Private Sub lbFaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbFaults.Click
        '=============================================================================================================
        'Code
        'Variable Identifier
        'lbFaults------------------>ListBox Faults
        If lbFaults.Text <> "" Then
            ' Monitor_Faults_Descriptions takes no argument, so the selection is passed through
            ' gsFaultSelected and must be stored before the call. An empty Text, as when no item
            ' is selected, skips both steps.
            gsFaultSelected = lbFaults.Text
            Monitor_Faults_Descriptions()
        End If
    End Sub

#End Region


    '==========================================================================
    '                               VIEW-WINDOW
    '==========================================================================
    'Allow from Window menu to open windows
    Private Sub msMain_Window_Monitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Window_Monitor.Click
        ' Menu items map to tabs by index, so reordering the pages of tcMain changes which page
        ' each item opens.
        tcMain.SelectTab(0)
    End Sub

    Private Sub msMain_Window_Calibration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Window_Calibration.Click
        ' Index 1 of tcMain.
        tcMain.SelectTab(1)
    End Sub

    Private Sub msMain_Window_VehicleInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Window_VehicleInformation.Click
        ' Index 2 of tcMain.
        tcMain.SelectTab(2)
    End Sub

    Private Sub msMain_Window_SummaryandError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Window_SummaryandError.Click
        ' Index 3 of tcMain.
        tcMain.SelectTab(3)
    End Sub

    Private Sub msMain_Window_ExtraSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Window_ExtraSettings.Click
        ' Index 4 of tcMain.
        tcMain.SelectTab(4)
    End Sub


    '==========================================================================
    '                               VIEW-HELP
    '==========================================================================

    'Open About display form
    Private Sub msMain_Help_AboutEDAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Help_About.Click
        '---------------------------------
        dlgAbout.ShowDialog()
    End Sub

  
    ''' <summary>
    ''' This handles Click for four radio buttons, not only the service light one. Any choice other
    ''' than Set SOC hides the SOC trackbar and its labels.
    ''' </summary>
    Private Sub rbResetServiceLight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbClearErrorLog.Click, rbClearSummaryLog.Click, rbStartEqualization.Click, rbResetServiceLight.Click
        'Purpose:Reset Service Light
        '        Clear Error Log
        '        Clear Summary Log
        BeginInvoke(New DelegateForVisibleControl(AddressOf ModgVarDec.DelegateFunctionForVisibleControl), New Object() {lblSetSOC, False})
        BeginInvoke(New DelegateForVisibleControl(AddressOf ModgVarDec.DelegateFunctionForVisibleControl), New Object() {trbSetSOC, False})
        BeginInvoke(New DelegateForVisibleControl(AddressOf ModgVarDec.DelegateFunctionForVisibleControl), New Object() {lbltrb1, False})
        BeginInvoke(New DelegateForVisibleControl(AddressOf ModgVarDec.DelegateFunctionForVisibleControl), New Object() {lbltrb2, False})
    End Sub

    Private Sub rbSetSOC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSetSOC.Click
        'Purpose:Set SOC
        BeginInvoke(New DelegateForVisibleControl(AddressOf ModgVarDec.DelegateFunctionForVisibleControl), New Object() {lblSetSOC, True})
        BeginInvoke(New DelegateForVisibleControl(AddressOf ModgVarDec.DelegateFunctionForVisibleControl), New Object() {trbSetSOC, True})
        BeginInvoke(New DelegateForVisibleControl(AddressOf ModgVarDec.DelegateFunctionForVisibleControl), New Object() {lbltrb1, True})
        BeginInvoke(New DelegateForVisibleControl(AddressOf ModgVarDec.DelegateFunctionForVisibleControl), New Object() {lbltrb2, True})
        ' Focus is posted after the visibility calls. BeginInvoke runs queued calls in order, so
        ' the trackbar is already visible when it receives focus.
        BeginInvoke(New DelegateForFocusOnControl(AddressOf ModgVarDec.DelegateFunctionForFocusOnControl), New Object() {trbSetSOC})
        
    End Sub

    Private Sub msMain_Help_HelpTopics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Help_HelpTopics.Click
        Try
            ' Application.StartupPath has no trailing separator, hence the leading backslash. A
            ' missing file or no program for PDF files raises an exception, which is shown to the
            ' user instead of ending the program.
            Process.Start(Application.StartupPath + "\User Guide.pdf")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub dtpDate_Vehicle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_Vehicle.ValueChanged
        'Purpose: CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_Vehicle.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_Vehicle.Value)) > 64073 Then
            ' Fix truncates toward zero, so the accepted range is 0 to 64073 inclusive in whole
            ' days. For example, Fix(-0.5) is 0 and passes, and Fix(64073.9) is 64073 and also
            ' passes. Only the display changes; the picker's Value stays as set. The single quotes
            ' make the picker show the words instead of date fields.
            dtpDate_Vehicle.CustomFormat = "'Out Of Range'"
        Else
            ' Restoring the date format here is needed because an earlier out-of-range value may
            ' have left the text format in place.
            dtpDate_Vehicle.CustomFormat = "dd/MM/yyyy"
        End If

    End Sub

    Private Sub dtpDate_Motor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_Motor.ValueChanged
        'Purpose: CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_Motor.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_Motor.Value)) > 64073 Then
            ' Same range check as the vehicle date.
            dtpDate_Motor.CustomFormat = "'Out Of Range'"
        Else
            dtpDate_Motor.CustomFormat = "dd/MM/yyyy"
        End If
    End Sub

    Private Sub dtpDate_Controller_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_Controller.ValueChanged
        'Purpose: CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_Controller.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_Controller.Value)) > 64073 Then
            ' Same range check as the vehicle date.
            dtpDate_Controller.CustomFormat = "'Out Of Range'"
        Else
            dtpDate_Controller.CustomFormat = "dd/MM/yyyy"
        End If

    End Sub

    Private Sub dtpDate_EMS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_EMS.ValueChanged
        'Purpose:    CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_EMS.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_EMS.Value)) > 64073 Then
            ' Same range check as the vehicle date.
            dtpDate_EMS.CustomFormat = "'Out Of Range'"
        Else
            dtpDate_EMS.CustomFormat = "dd/MM/yyyy"
        End If
    End Sub

    Private Sub dtpDate_Charger_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_Charger.ValueChanged
        'Purpose: CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_Charger.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_Charger.Value)) > 64073 Then
            ' Same range check as the vehicle date.
            dtpDate_Charger.CustomFormat = "'Out Of Range'"
        Else
            dtpDate_Charger.CustomFormat = "dd/MM/yyyy"
        End If
    End Sub

    Private Sub dtpDate_BatteryPack1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_BatteryPack1.ValueChanged
        'Purpose: CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_BatteryPack1.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_BatteryPack1.Value)) > 64073 Then
            ' Same range check for each battery pack picker.
            dtpDate_BatteryPack1.CustomFormat = "'Out Of Range'"
        Else
            dtpDate_BatteryPack1.CustomFormat = "dd/MM/yyyy"
        End If
    End Sub

    Private Sub dtpDate_BatteryPack2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_BatteryPack2.ValueChanged
        'Purpose: CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_BatteryPack2.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_BatteryPack2.Value)) > 64073 Then
            dtpDate_BatteryPack2.CustomFormat = "'Out Of Range'"
        Else
            dtpDate_BatteryPack2.CustomFormat = "dd/MM/yyyy"
        End If
    End Sub

    Private Sub dtpDate_BatteryPack3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_BatteryPack3.ValueChanged
        'Purpose: CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_BatteryPack3.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_BatteryPack3.Value)) > 64073 Then
            dtpDate_BatteryPack3.CustomFormat = "'Out Of Range'"
        Else
            dtpDate_BatteryPack3.CustomFormat = "dd/MM/yyyy"
        End If
    End Sub

    Private Sub dtpDate_BatteryPack4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_BatteryPack4.ValueChanged
        'Purpose: CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_BatteryPack4.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_BatteryPack4.Value)) > 64073 Then
            dtpDate_BatteryPack4.CustomFormat = "'Out Of Range'"
        Else
            dtpDate_BatteryPack4.CustomFormat = "dd/MM/yyyy"
        End If
    End Sub

    Private Sub dtpDate_LastService_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate_LastService.ValueChanged
        'Purpose: CHECK DATETIME WHETHER IT IS BETWEEN 1JAN1899 TO 31APR2075 OTHERWISE MAKE ITS CUSTOMFORMAT ASOUTOFRANGE


        'code
        If Fix(DatetoDouble(dtpDate_LastService.Value)) < 0 _
        Or Fix(DatetoDouble(dtpDate_LastService.Value)) > 64073 Then
            ' Same range check as the vehicle date.
            dtpDate_LastService.CustomFormat = "'Out Of Range'"
        Else
            dtpDate_LastService.CustomFormat = "dd/MM/yyyy"
        End If
    End Sub

    Private Sub msMain_Tools_Analysis_TxttoXls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msMain_Tools_Analysis_TxttoXls.Click
        '=================================================================================================================
        'Code

        ofdAnalysis.Filter = "Text File (*.txt)|*.txt"
        ofdAnalysis.Title = "EMS Analyzer - Choose *.txt file"

        ' gsHDDforDownload is joined to "EMS Files" with no separator, so it must end with one for
        ' this path to be valid.
        If My.Computer.FileSystem.DirectoryExists(gsHDDforDownload + "EMS Files") Then
            ofdAnalysis.InitialDirectory = gsHDDforDownload + "EMS Files"
        Else
            ofdAnalysis.InitialDirectory = gsHDDforDownload
        End If
        ' Clearing FileName stops the previous choice from appearing preselected.
        ofdAnalysis.FileName = ""
        If ofdAnalysis.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen path reaches the worker only through gsFile_Analysis, so it is stored
            ' before RunWorkerAsync.
            gsFile_Analysis = ofdAnalysis.FileName

            ' RunWorkerAsync throws InvalidOperationException while the worker is running, so
            ' IsBusy is checked first.
            If Not bgwAnalysis.IsBusy Then
                bgwAnalysis.RunWorkerAsync()
            Else
                MsgBox("Analysis Tool is Busy, Try Later")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Identical to the menu handler for the same analysis; change both together.
    ''' </summary>
    Private Sub tsMain_Analysis_TxtToXls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMain_Analysis_TxtToXls.Click
        '=================================================================================================================
        'Code

        ofdAnalysis.Filter = "Text File (*.txt)|*.txt"
        ofdAnalysis.Title = "EMS Analyzer - Choose *.txt file"

        ' Needs the same trailing separator on gsHDDforDownload as the menu handler.
        If My.Computer.FileSystem.DirectoryExists(gsHDDforDownload + "EMS Files") Then
            ofdAnalysis.InitialDirectory = gsHDDforDownload + "EMS Files"
        Else
            ofdAnalysis.InitialDirectory = gsHDDforDownload
        End If
        ofdAnalysis.FileName = ""
        If ofdAnalysis.ShowDialog = Windows.Forms.DialogResult.OK Then
            gsFile_Analysis = ofdAnalysis.FileName

            ' Same IsBusy guard, since both handlers share bgwAnalysis.
            If Not bgwAnalysis.IsBusy Then
                bgwAnalysis.RunWorkerAsync()
            Else
                MsgBox("Analysis Tool is Busy, Try Later")
            End If
        End If

    End Sub

    Private Sub tsMain_Analysis_BatteryWarranty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMain_Analysis_BatteryWarranty.Click
        'Purpose: Analysis for Battery warranty
        '=================================================================================================================
        'Code

        dlgBatteryWarranty.ShowDialog()
        ' The dialog's result is not used; only bGo decides whether the analysis starts.
        If dlgBatteryWarranty.bGo Then
            ' Guards against calling RunWorkerAsync on a worker that is already running, which
            ' would throw.
            If Not bgwBatteryWarranty.IsBusy Then
                bgwBatteryWarranty.RunWorkerAsync()
            Else
                MsgBox("Analysis Tool is Busy, Try Later")
            End If
        End If

    End Sub

End Class
