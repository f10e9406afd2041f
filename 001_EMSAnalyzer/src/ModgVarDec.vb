' Holds the program's shared state as public module fields, reachable from every form and thread
' without any locking, and pairs each of a set of delegate types with a matching method that sets
' one property of a Windows Forms control or tool-strip item. Background code wraps such a method
' in its delegate and passes it to a form's BeginInvoke with an Object array of arguments. The
' property change then runs later on the UI thread while the caller carries on. The Excel array is
' filled at the slot named by giExcelObjCount, which callers raise by one before creating each
' instance.
Option Strict On

Imports System
Imports System.IO
Imports System.IO.File
Imports System.Array
Imports System.DateTime
Imports System.IO.Ports
Imports System.Drawing.Color
Imports System.Data.OleDb
Imports System.Environment
Imports System.Environment.SpecialFolder
Imports Microsoft.Win32.Registry
Imports System.Math
Imports System.Globalization.CultureInfo

Module ModgVarDec

    Public gsPortName As String
    Public gsCarType As String
    Public gsBatteryType As String
    Public gsUnitforDistance As String
    Public gseoclimit As String
    Public gseodlimit As String
    Public gsHDDforDownload As String
    Public gsCommand As String
    Public gsFunction As String
    Public gsEngineerTechnician As String
    Public gsOdometerReading As String
    Public gsCarNumToBe As String
    Public gsSetSOC As String
    Public gsCarNum As String
    Public gsEMS As String
    Public gsState As String
    Public gsStateLast As String
    Public gsCarNumLast As String
    Public gsTime As String
    Public gsFaultSelected As String
    Public gsFaultCauses As String
    Public gsFaultActions As String
    Public gsDownload_Monitor_File As String
    Public gsDownload_SummaryError_File As String
    Public gsFile_Analysis As String
    ''' <summary>
    ''' These three arrays are declared without bounds, so they stay Nothing until some code sizes
    ''' them with ReDim or assigns an array to them.
    ''' </summary>
    Public gsExcelFaults() As String
    Public gsExcelCauses() As String
    Public gsExcelActions() As String
    Public gsFaultCodeLast As String
    Public gsEMSSerNum As String
    Public gsEMSSerNumToBe As String

    Public gbConnect As Boolean
    Public gbReset As Boolean
    Public gbntgBV_YMinMax As Boolean
    Public gbntgOthers_YMinMax As Boolean
    Public gbntgBV_Auto As Boolean
    Public gbntgOthers_Auto As Boolean
    Public gbDownload_Monitor As Boolean
    Public gbDownload_Monitor_File As Boolean
    Public gbReadVehicleInformation As Boolean
    Public gbWriteVehicleInformation As Boolean
    Public gbReadCalibration As Boolean
    Public gbWriteCalibration As Boolean
    Public gbReadSummary As Boolean
    Public gbClearSummary As Boolean
    Public gbReadError As Boolean
    Public gbClearError As Boolean
    Public gbSetSOC As Boolean
    Public gbResetServiceLight As Boolean
    Public gbStartEqualization As Boolean
    Public gbMonitor As Boolean
    Public gbConnected As Boolean
    Public gbCommand As Boolean
    Public gbConnected_VI As Boolean
    Public gbPassword As Boolean
    Public gbUploadVehicleInformation As Boolean
    Public gbResponse As Boolean
    Public gbDownload_SummaryError As Boolean
    Public gbDownload_SummaryError_File As Boolean
    Public gbAnalysis_Live As Boolean
    Public gbBusy As Boolean

    Public gswMonitor As StreamWriter
    Public gswSummaryError As StreamWriter

    Public giBaudRate As Integer
    Public giTimeCount As Integer
    Public giEMSParmsCount As Integer

    ''' <summary>
    ''' VB bounds are upper indices, so this holds 256 references, 0 to 255. With the counter below
    ''' starting at its default 0 and raised before each creation, the first instance lands in slot
    ''' 1 and slot 0 stays empty.
    ''' </summary>
    Public excelApp(255) As Excel.Application

    ''' <summary>
    ''' Index of the most recently created Excel instance in excelApp; the warranty worker raises it
    ''' by one and then uses that slot for every Excel call in the same run.
    ''' </summary>
    Public giExcelObjCount As Integer

    ''' <summary>
    ''' Passed as the first argument to the Excel warranty macro that the battery-warranty worker
    ''' runs.
    ''' </summary>
    Public gsSerialNumber As String = "SERIAL_NUMBER_PLACEHOLDER"

    Public lintgBVZoom_gbTop As Integer
    Public lintgBVZoom_gbHeight As Integer
    Public lintgBVZoom_Top As Integer
    Public lintgBVZoom_Height As Integer
    Public lintgOthersZoom_gbTop As Integer
    Public lintgOthersZoom_gbHeight As Integer
    Public lintgOthersZoom_Top As Integer
    Public lintgOthersZoom_Height As Integer
    Public giTotNoOfFaults As Integer
    Public giData As Integer
    Public giSumErr As Integer

    Public gsngEMSVer As Single
    Public gsngEMSVerToBe As Single
    Public gsngEMSVerLast As Single

    Public gsAnalysis_CarNum As String
    Public gsAnalysis_CarType As String
    Public gsAnalysis_BatteryType As String
    Public gsAnalysis_EMSVer As String
    Public gsAnalysis_DataType As String
    Public gsAnalysis_UnitOfDistance As String
    Public gsAnalysis_Username As String
    Public gsAnalysis_OdometerReading As String
    Public gsAnalysis_eoclimit As String
    Public gsAnalysis_eodlimit As String
    Public gsAnalysis_Date As String

    ''' <summary>
    ''' The worker reads these Warranty fields and hands them, with the two master values below, to
    ''' the Excel macro in a fixed argument order, so they must hold their values before that worker
    ''' starts.
    ''' </summary>
    Public gsWarranty_CarNum As String
    Public gsWarranty_CarType As String
    Public gsWarranty_BatteryType As String
    Public gsWarranty_EMSVer As String

    Public gsWarranty_SummaryMaster As String
    Public gsWarranty_ErrorMaster As String

    Public gdblBV_Max As Double
    Public gdblBV_Min As Double
    Public gdblOthers_Max As Double
    Public gdblOthers_Min As Double
    Public gdblTime As Double
    Public gdblTimeLast As Double
    Public gdblntgBV_Ymin As Double
    Public gdblntgBV_Ymax As Double
    Public gdblntgBV_Xmin As Double
    Public gdblntgBV_Xmax As Double
    Public gdblntgOthers_Ymin As Double
    Public gdblntgOthers_Ymax As Double
    Public gdblntgOthers_Xmin As Double
    Public gdblntgOthers_Xmax As Double

    ''' <summary>
    ''' Declared bounds are upper indices: the arrays bounded by 7 have 8 entries and those bounded
    ''' by 22 have 23, gsVehicleInformation has 26, gsCalibration 17, gsParam 31, and gsFault is 8
    ''' by 8.
    ''' </summary>
    Public gsntgOthers_Yaxis(22) As String
    Public gsVehicleInformation(25) As String
    Public gsCalibration(16) As String
    Public gsParam(30) As String
    Public gsFault(7, 7) As String
    Public gbntgBV_Yaxis(7) As Boolean
    Public gbntgOthers_Yaxis(22) As Boolean
    Public gbOthers_Display(22) As Boolean
    Public gcntgBV_Yaxis(7) As Color
    Public gcntgOthers_Yaxis(22) As Color
    Public gshntgBV_Yaxis(7) As Short
    Public gshntgOthers_Yaxis(22) As Short
    Public lintgBVZoom_lblLineTop(7) As Integer
    Public lintgBVZoom_lblTop(7) As Integer
    Public lintgOthersZoom_lblLineTop(7) As Integer
    Public lintgOthersZoom_lblTop(7) As Integer
    Public gdblBV(7) As Double
    Public gdblOthers(22) As Double

    ''' <summary>
    ''' Each delegate type has exactly the parameter list of the Public Sub that follows it, so the
    ''' pair can be bound with AddressOf. BeginInvoke matches its Object array to these parameters
    ''' only at run time, so a wrong count or type fails then rather than at compile time, even
    ''' under Option Strict.
    ''' </summary>
    Delegate Sub DelegateForTextToToolStripStatusLabel(ByVal tsslTemp As ToolStripStatusLabel, _
                                                    ByVal sTemp As String)
    Public Sub DelegateFunctionForTextToToolStripStatusLabel(ByVal tsslTemp As ToolStripStatusLabel, _
                                                        ByVal sTemp As String)
        tsslTemp.Text = sTemp
    End Sub
    Delegate Sub DelegateForToolTipTextToToolStripStatusLabel(ByVal tsslTemp As ToolStripStatusLabel, _
                                                        ByVal sTemp As String)
    Public Sub DelegateFunctionForToolTipTextToToolStripStatusLabel(ByVal tsslTemp As ToolStripStatusLabel, _
                                                        ByVal sTemp As String)
        tsslTemp.ToolTipText = sTemp
    End Sub

    ''' <summary>
    ''' A Windows Forms timer raises Tick through the message loop of the thread that starts it, so
    ''' enabling it through BeginInvoke from a worker keeps the Tick handlers on the UI thread.
    ''' </summary>
    Delegate Sub DelegateForEnableTimer(ByVal MyTimer As System.Windows.Forms.Timer, ByVal bTemp As Boolean)
    Public Sub DelegateFunctionForEnableTimer(ByVal MyTimer As System.Windows.Forms.Timer, ByVal bTemp As Boolean)
        MyTimer.Enabled = bTemp
    End Sub

    Delegate Sub DelegateForTextToControl(ByVal ctlTemp As Control, ByVal sTemp As String)
    ''' <summary>
    ''' CDate parses with the current culture and throws InvalidCastException for text it cannot
    ''' read, and a DateTimePicker also rejects a date outside its MinDate to MaxDate range.
    ''' </summary>
    Public Sub DelegateFunctionForTextToControl(ByVal ctlTemp As Control, _
                                                ByVal sTemp As String)
        ' A date picker is given the date itself, which Mono's picker would otherwise parse in its
        ' custom format only, not in the culture the date text was written in.
        If TypeOf ctlTemp Is DateTimePicker Then CType(ctlTemp, DateTimePicker).Value = CDate(sTemp) Else ctlTemp.Text = sTemp
    End Sub

    Delegate Sub DelegateForForeColorToControl(ByVal MyControl As System.Windows.Forms.Control, ByVal cColor As System.Drawing.Color)
    Public Sub DelegateFunctionForForeColorToControl(ByVal MyControl As System.Windows.Forms.Control, _
                                                   ByVal cColor As System.Drawing.Color)
        MyControl.ForeColor = cColor
    End Sub


    Delegate Sub DelegateForBackColorToControl(ByVal MyControl As System.Windows.Forms.Control, ByVal cColor As System.Drawing.Color)
    Public Sub DelegateFunctionForBackColorToControl(ByVal MyControl As System.Windows.Forms.Control, _
                                                   ByVal cColor As System.Drawing.Color)
        MyControl.BackColor = cColor
    End Sub

    ''' <summary>
    ''' Sets Visible exactly as DelegateFunctionForVisibleControl below does, so either pair gives
    ''' the same result.
    ''' </summary>
    Delegate Sub DelegateForVisibleToControl(ByVal MyControl As System.Windows.Forms.Control, ByVal bStatus As Boolean)
    Public Sub DelegateFunctionForVisibleToControl(ByVal MyControl As System.Windows.Forms.Control, ByVal bStatus As Boolean)
        MyControl.Visible = bStatus
    End Sub

    ''' <summary>
    ''' SetToolTip ties the text to the given control within this ToolTip component, replacing any
    ''' text that control already had there.
    ''' </summary>
    Delegate Sub DelegateForTextToToolTip(ByVal MyToolTip As ToolTip, ByVal MyControl As Control, ByVal sText As String)
    Public Sub DelegateFunctionForTextToToolTip(ByVal MyToolTip As System.Windows.Forms.ToolTip, ByVal MyControl As System.Windows.Forms.Control, _
    ByVal sText As String)
        MyToolTip.SetToolTip(MyControl, sText)
    End Sub

    Delegate Sub DelegateForEnableControl(ByVal ctlTemp As Control, ByVal bTemp As Boolean)
    Public Sub DelegateFunctionForEnableControl(ByVal ctlTemp As Control, _
                                                ByVal bTemp As Boolean)
        ctlTemp.Enabled = bTemp
    End Sub

    Delegate Sub DelegateForVisibleControl(ByVal ctlTemp As Control, ByVal bTemp As Boolean)
    Public Sub DelegateFunctionForVisibleControl(ByVal ctlTemp As Control, _
                                                ByVal bTemp As Boolean)
        ctlTemp.Visible = bTemp
    End Sub

    Delegate Sub DelegateForTextToToolStripItem(ByVal tsiTemp As ToolStripItem, _
                                                    ByVal sTemp As String)
    Public Sub DelegateFunctionForTextToToolStripItem(ByVal tsiTemp As ToolStripItem, _
                                                        ByVal sTemp As String)
        tsiTemp.Text = sTemp
    End Sub

    Delegate Sub DelegateForEnableOrDisableToolStripItem(ByVal MyToolStripItem As ToolStripItem, ByVal bEnable As Boolean)
    Public Sub DelegateFunctionForEnableOrDisableToolStripItem(ByVal MyToolStripItem As ToolStripItem, ByVal bEnable As Boolean)
        MyToolStripItem.Enabled = bEnable
    End Sub
    Delegate Sub DelegateForFocusOnControl(ByVal ctlTemp As Control)
    ''' <summary>
    ''' Focus returns False when the control cannot take focus; that result is discarded here, so
    ''' the caller gets no sign of it.
    ''' </summary>
    Public Sub DelegateFunctionForFocusOnControl(ByVal ctlTemp As Control)
        ctlTemp.Focus()
    End Sub

    Delegate Sub DelegateForAddItemToListBox(ByVal lbTemp As ListBox, ByVal sTemp As String)
    ''' <summary>
    ''' Items.Add does not reject a string already in the list, so calling this twice with the same
    ''' text shows it twice.
    ''' </summary>
    Public Sub DelegateFunctionForAddItemToListBox(ByVal lbTemp As ListBox, ByVal sTemp As String)
        lbTemp.Items.Add(sTemp)
    End Sub

    Delegate Sub DelegateForClearListBox(ByVal lbTemp As ListBox)
    ''' <summary>
    ''' Clearing also leaves nothing selected; on an already empty list it does nothing.
    ''' </summary>
    Public Sub DelegateFunctionForClearListBox(ByVal lbTemp As ListBox)
        lbTemp.Items.Clear()
    End Sub

    Delegate Sub DelegateForAddItemToComboBox(ByVal cbTemp As ComboBox, ByVal sTemp As String)
    ''' <summary>
    ''' Like the list box, the combo box keeps duplicate strings.
    ''' </summary>
    Public Sub DelegateFunctionForAddItemToComboBox(ByVal cbTemp As ComboBox, ByVal sTemp As String)
        cbTemp.Items.Add(sTemp)
    End Sub

    Delegate Sub DelegateForClearComboBox(ByVal cbTemp As ComboBox)
    Public Sub DelegateFunctionForClearComboBox(ByVal cbTemp As ComboBox)
        cbTemp.Items.Clear()
    End Sub

End Module
