Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.msMain_File = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_File_Connect = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_File_Disconnect = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator
        Me.msMain_File_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Actions = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Actions_Read = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Actions_Write = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.msMain_Actions_Download = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Actions_Stop = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.msMain_Actions_Upload = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Tools = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Tools_Graph = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Tools_Graph_Zoom = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Tools_Graph_Zoom_BatteryVoltages = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Tools_Graph_Zoom_Others = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.msMain_Tools_Graph_Zoom_Reset = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.msMain_Tools_Graph_Settings = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Tools_Analysis = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Tools_Analysis_TxttoXls = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.msMain_Tools_Analysis_BatteryWarranty = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator
        Me.msMain_Tools_Options = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Window = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Window_Monitor = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Window_Calibration = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Window_VehicleInformation = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Window_SummaryandError = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Window_ExtraSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain_Help_HelpTopics = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator
        Me.msMain_Help_About = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsMain_Connect = New System.Windows.Forms.ToolStripButton
        Me.tsMain_Disconnect = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMain_Read = New System.Windows.Forms.ToolStripButton
        Me.tsMain_Write = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMain_Download = New System.Windows.Forms.ToolStripButton
        Me.tsMain_Stop = New System.Windows.Forms.ToolStripButton
        Me.tsMain_Upload = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMain_ZoomGraph = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsMain_ZoomGraph_BatteryVoltages = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMain_ZoomGraph_Others = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMain_ZoomGraph_Reset = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMain_Analysis = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsMain_Analysis_TxtToXls = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMain_Analysis_BatteryWarranty = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator
        Me.ssMain = New System.Windows.Forms.StatusStrip
        Me.tsslCommunication = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslCartype = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslBatterytype = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslEMSVer = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslPort = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tcMain = New System.Windows.Forms.TabControl
        Me.tpMonitor = New System.Windows.Forms.TabPage
        Me.gbFaults = New System.Windows.Forms.GroupBox
        Me.lbFaults = New System.Windows.Forms.ListBox
        Me.gbOthers = New System.Windows.Forms.GroupBox
        Me.ntgOthers = New AxNTGRAPHLib.AxNTGraph
        Me.lblntgOthers8 = New System.Windows.Forms.Label
        Me.lblLinentgOthers8 = New System.Windows.Forms.Label
        Me.lblntgOthers7 = New System.Windows.Forms.Label
        Me.lblLinentgOthers7 = New System.Windows.Forms.Label
        Me.lblLinentgOthers6 = New System.Windows.Forms.Label
        Me.lblntgOthers6 = New System.Windows.Forms.Label
        Me.lblntgOthers5 = New System.Windows.Forms.Label
        Me.lblLinentgOthers5 = New System.Windows.Forms.Label
        Me.lblLinentgOthers1 = New System.Windows.Forms.Label
        Me.lblntgOthers3 = New System.Windows.Forms.Label
        Me.lblntgOthers1 = New System.Windows.Forms.Label
        Me.lblLinentgOthers2 = New System.Windows.Forms.Label
        Me.lblntgOthers2 = New System.Windows.Forms.Label
        Me.lblLinentgOthers3 = New System.Windows.Forms.Label
        Me.lblntgOthers4 = New System.Windows.Forms.Label
        Me.lblLinentgOthers4 = New System.Windows.Forms.Label
        Me.gbBV = New System.Windows.Forms.GroupBox
        Me.ntgBV = New AxNTGRAPHLib.AxNTGraph
        Me.lblntgBV8 = New System.Windows.Forms.Label
        Me.lblLinentgBV8 = New System.Windows.Forms.Label
        Me.lblntgBV7 = New System.Windows.Forms.Label
        Me.lblLinentgBV7 = New System.Windows.Forms.Label
        Me.lblLinentgBV6 = New System.Windows.Forms.Label
        Me.lblntgBV6 = New System.Windows.Forms.Label
        Me.lblntgBV5 = New System.Windows.Forms.Label
        Me.lblLinentgBV5 = New System.Windows.Forms.Label
        Me.lblLinentgBV1 = New System.Windows.Forms.Label
        Me.lblntgBV3 = New System.Windows.Forms.Label
        Me.lblntgBV1 = New System.Windows.Forms.Label
        Me.lblLinentgBV2 = New System.Windows.Forms.Label
        Me.lblntgBV2 = New System.Windows.Forms.Label
        Me.lblLinentgBV3 = New System.Windows.Forms.Label
        Me.lblntgBV4 = New System.Windows.Forms.Label
        Me.lblLinentgBV4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbState = New System.Windows.Forms.TextBox
        Me.lblDrive = New System.Windows.Forms.Label
        Me.lblIdle = New System.Windows.Forms.Label
        Me.lblCharge = New System.Windows.Forms.Label
        Me.tbMotorPower = New System.Windows.Forms.TextBox
        Me.tbThrottle = New System.Windows.Forms.TextBox
        Me.tbBrake = New System.Windows.Forms.TextBox
        Me.tbVarm = New System.Windows.Forms.TextBox
        Me.tbIarm = New System.Windows.Forms.TextBox
        Me.lblThrottle = New System.Windows.Forms.Label
        Me.tbVfld = New System.Windows.Forms.TextBox
        Me.lblMotorPower = New System.Windows.Forms.Label
        Me.tbIfld = New System.Windows.Forms.TextBox
        Me.lblBrake = New System.Windows.Forms.Label
        Me.tbSpeed = New System.Windows.Forms.TextBox
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.lblVarm = New System.Windows.Forms.Label
        Me.lblIfld = New System.Windows.Forms.Label
        Me.lblIarm = New System.Windows.Forms.Label
        Me.lblVfld = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbBV8 = New System.Windows.Forms.TextBox
        Me.tbBV1 = New System.Windows.Forms.TextBox
        Me.tbBV2 = New System.Windows.Forms.TextBox
        Me.tbBV7 = New System.Windows.Forms.TextBox
        Me.tbBV3 = New System.Windows.Forms.TextBox
        Me.tbBV4 = New System.Windows.Forms.TextBox
        Me.tbBV6 = New System.Windows.Forms.TextBox
        Me.tbBV5 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbCycle = New System.Windows.Forms.TextBox
        Me.tbEstdSOC = New System.Windows.Forms.TextBox
        Me.lblEstdSOC = New System.Windows.Forms.Label
        Me.lblFanTTL = New System.Windows.Forms.Label
        Me.lblVprog = New System.Windows.Forms.Label
        Me.lblIprog = New System.Windows.Forms.Label
        Me.lblTcont = New System.Windows.Forms.Label
        Me.lblTmot = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.tbFanTTL = New System.Windows.Forms.TextBox
        Me.tbVprog = New System.Windows.Forms.TextBox
        Me.tbIprog = New System.Windows.Forms.TextBox
        Me.tbTcont = New System.Windows.Forms.TextBox
        Me.tbTmot = New System.Windows.Forms.TextBox
        Me.tbTchrg = New System.Windows.Forms.TextBox
        Me.tbTbatt = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblDv = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbTime = New System.Windows.Forms.TextBox
        Me.tbIchrg = New System.Windows.Forms.TextBox
        Me.tbIbatt = New System.Windows.Forms.TextBox
        Me.tbVpack = New System.Windows.Forms.TextBox
        Me.tbDv = New System.Windows.Forms.TextBox
        Me.tbSOC = New System.Windows.Forms.TextBox
        Me.tbAmpHr = New System.Windows.Forms.TextBox
        Me.tbKWhr = New System.Windows.Forms.TextBox
        Me.tpCalibration = New System.Windows.Forms.TabPage
        Me.lblCal17 = New System.Windows.Forms.Label
        Me.tbCalib17 = New System.Windows.Forms.TextBox
        Me.lblCal16 = New System.Windows.Forms.Label
        Me.lblCal15 = New System.Windows.Forms.Label
        Me.lblCal14 = New System.Windows.Forms.Label
        Me.lblCal13 = New System.Windows.Forms.Label
        Me.lblCal12 = New System.Windows.Forms.Label
        Me.lblCal11 = New System.Windows.Forms.Label
        Me.lblCal10 = New System.Windows.Forms.Label
        Me.lblCal9 = New System.Windows.Forms.Label
        Me.tbCalib12 = New System.Windows.Forms.TextBox
        Me.tbCalib16 = New System.Windows.Forms.TextBox
        Me.tbCalib9 = New System.Windows.Forms.TextBox
        Me.tbCalib15 = New System.Windows.Forms.TextBox
        Me.tbCalib14 = New System.Windows.Forms.TextBox
        Me.tbCalib13 = New System.Windows.Forms.TextBox
        Me.tbCalib11 = New System.Windows.Forms.TextBox
        Me.tbCalib10 = New System.Windows.Forms.TextBox
        Me.lblCal8 = New System.Windows.Forms.Label
        Me.lblCal7 = New System.Windows.Forms.Label
        Me.lblCal6 = New System.Windows.Forms.Label
        Me.lblCal5 = New System.Windows.Forms.Label
        Me.lblCal4 = New System.Windows.Forms.Label
        Me.lblCal3 = New System.Windows.Forms.Label
        Me.lblCal2 = New System.Windows.Forms.Label
        Me.lblCal1 = New System.Windows.Forms.Label
        Me.tbCalib4 = New System.Windows.Forms.TextBox
        Me.tbCalib8 = New System.Windows.Forms.TextBox
        Me.tbCalib1 = New System.Windows.Forms.TextBox
        Me.tbCalib7 = New System.Windows.Forms.TextBox
        Me.tbCalib6 = New System.Windows.Forms.TextBox
        Me.tbCalib5 = New System.Windows.Forms.TextBox
        Me.tbCalib3 = New System.Windows.Forms.TextBox
        Me.tbCalib2 = New System.Windows.Forms.TextBox
        Me.tpVehicleInformation = New System.Windows.Forms.TabPage
        Me.Label101 = New System.Windows.Forms.Label
        Me.tbSWVersion_Controller = New System.Windows.Forms.TextBox
        Me.tbKms_LastService = New System.Windows.Forms.TextBox
        Me.tbKms_BatteryPack4 = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.tbKms_BatteryPack3 = New System.Windows.Forms.TextBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.tbKms_BatteryPack2 = New System.Windows.Forms.TextBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.tbKms_BatteryPack1 = New System.Windows.Forms.TextBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.tbSWVersion_EMS = New System.Windows.Forms.TextBox
        Me.dtpDate_Charger = New System.Windows.Forms.DateTimePicker
        Me.Label100 = New System.Windows.Forms.Label
        Me.dtpDate_LastService = New System.Windows.Forms.DateTimePicker
        Me.dtpDate_BatteryPack4 = New System.Windows.Forms.DateTimePicker
        Me.dtpDate_BatteryPack1 = New System.Windows.Forms.DateTimePicker
        Me.dtpDate_BatteryPack3 = New System.Windows.Forms.DateTimePicker
        Me.dtpDate_BatteryPack2 = New System.Windows.Forms.DateTimePicker
        Me.dtpDate_EMS = New System.Windows.Forms.DateTimePicker
        Me.dtpDate_Vehicle = New System.Windows.Forms.DateTimePicker
        Me.dtpDate_Controller = New System.Windows.Forms.DateTimePicker
        Me.dtpDate_Motor = New System.Windows.Forms.DateTimePicker
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.tbBatteryPack4SerialNumber = New System.Windows.Forms.TextBox
        Me.tbBatteryPack3SerialNumber = New System.Windows.Forms.TextBox
        Me.tbBatteryPack2SerialNumber = New System.Windows.Forms.TextBox
        Me.tbBatteryPack1SerialNumber = New System.Windows.Forms.TextBox
        Me.tbChargerSerialNumber = New System.Windows.Forms.TextBox
        Me.tbEMSSerialNumber = New System.Windows.Forms.TextBox
        Me.tbControllerSerialNumber = New System.Windows.Forms.TextBox
        Me.tbMotorSerialNumber = New System.Windows.Forms.TextBox
        Me.tbVehicleSerialNumber = New System.Windows.Forms.TextBox
        Me.tpSummaryAndError = New System.Windows.Forms.TabPage
        Me.rbSummaryandError = New System.Windows.Forms.RadioButton
        Me.rbError = New System.Windows.Forms.RadioButton
        Me.rbSummary = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbEngineerTechnician = New System.Windows.Forms.TextBox
        Me.lblOdometerReading = New System.Windows.Forms.Label
        Me.tbOdometerReading = New System.Windows.Forms.TextBox
        Me.tpExtraSettings = New System.Windows.Forms.TabPage
        Me.lbltrb2 = New System.Windows.Forms.Label
        Me.lbltrb1 = New System.Windows.Forms.Label
        Me.rbClearSummaryLog = New System.Windows.Forms.RadioButton
        Me.lblSetSOC = New System.Windows.Forms.Label
        Me.trbSetSOC = New System.Windows.Forms.TrackBar
        Me.rbClearErrorLog = New System.Windows.Forms.RadioButton
        Me.rbSetSOC = New System.Windows.Forms.RadioButton
        Me.rbStartEqualization = New System.Windows.Forms.RadioButton
        Me.rbResetServiceLight = New System.Windows.Forms.RadioButton
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.cdMain = New System.Windows.Forms.ColorDialog
        Me.tmrTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.bgwspEMS_Write = New System.ComponentModel.BackgroundWorker
        Me.bgwVehicleInformation = New System.ComponentModel.BackgroundWorker
        Me.bgwCalibration = New System.ComponentModel.BackgroundWorker
        Me.bgwSumErrAnalysis = New System.ComponentModel.BackgroundWorker
        Me.bgwAnalysis = New System.ComponentModel.BackgroundWorker
        Me.ofdAnalysis = New System.Windows.Forms.OpenFileDialog
        Me.tmrMode = New System.Windows.Forms.Timer(Me.components)
        Me.bgwBatteryWarranty = New System.ComponentModel.BackgroundWorker
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAnStatus = New System.Windows.Forms.Timer(Me.components)
        Me.msMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.ssMain.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.tpMonitor.SuspendLayout()
        Me.gbFaults.SuspendLayout()
        Me.gbOthers.SuspendLayout()
        CType(Me.ntgOthers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBV.SuspendLayout()
        CType(Me.ntgBV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.tpCalibration.SuspendLayout()
        Me.tpVehicleInformation.SuspendLayout()
        Me.tpSummaryAndError.SuspendLayout()
        Me.tpExtraSettings.SuspendLayout()
        CType(Me.trbSetSOC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msMain_File, Me.msMain_Actions, Me.msMain_Tools, Me.msMain_Window, Me.msMain_Help})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(792, 24)
        Me.msMain.TabIndex = 3
        Me.msMain.Text = "MenuStrip1"
        '
        'msMain_File
        '
        Me.msMain_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msMain_File_Connect, Me.msMain_File_Disconnect, Me.ToolStripSeparator44, Me.msMain_File_Exit})
        Me.msMain_File.Name = "msMain_File"
        Me.msMain_File.Size = New System.Drawing.Size(35, 20)
        Me.msMain_File.Text = "&File"
        '
        'msMain_File_Connect
        '
        Me.msMain_File_Connect.Name = "msMain_File_Connect"
        Me.msMain_File_Connect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.msMain_File_Connect.Size = New System.Drawing.Size(176, 22)
        Me.msMain_File_Connect.Text = "&Connect"
        '
        'msMain_File_Disconnect
        '
        Me.msMain_File_Disconnect.Name = "msMain_File_Disconnect"
        Me.msMain_File_Disconnect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.msMain_File_Disconnect.Size = New System.Drawing.Size(176, 22)
        Me.msMain_File_Disconnect.Text = "&Disconnect"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(173, 6)
        '
        'msMain_File_Exit
        '
        Me.msMain_File_Exit.Name = "msMain_File_Exit"
        Me.msMain_File_Exit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.msMain_File_Exit.Size = New System.Drawing.Size(176, 22)
        Me.msMain_File_Exit.Text = "E&xit"
        '
        'msMain_Actions
        '
        Me.msMain_Actions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msMain_Actions_Read, Me.msMain_Actions_Write, Me.ToolStripSeparator2, Me.msMain_Actions_Download, Me.msMain_Actions_Stop, Me.ToolStripSeparator4, Me.msMain_Actions_Upload})
        Me.msMain_Actions.Name = "msMain_Actions"
        Me.msMain_Actions.Size = New System.Drawing.Size(54, 20)
        Me.msMain_Actions.Text = "&Actions"
        '
        'msMain_Actions_Read
        '
        Me.msMain_Actions_Read.Name = "msMain_Actions_Read"
        Me.msMain_Actions_Read.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.msMain_Actions_Read.Size = New System.Drawing.Size(153, 22)
        Me.msMain_Actions_Read.Text = "&Read"
        '
        'msMain_Actions_Write
        '
        Me.msMain_Actions_Write.Name = "msMain_Actions_Write"
        Me.msMain_Actions_Write.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.msMain_Actions_Write.Size = New System.Drawing.Size(153, 22)
        Me.msMain_Actions_Write.Text = "&Write"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(150, 6)
        '
        'msMain_Actions_Download
        '
        Me.msMain_Actions_Download.Name = "msMain_Actions_Download"
        Me.msMain_Actions_Download.Size = New System.Drawing.Size(153, 22)
        Me.msMain_Actions_Download.Text = "&Download"
        '
        'msMain_Actions_Stop
        '
        Me.msMain_Actions_Stop.Name = "msMain_Actions_Stop"
        Me.msMain_Actions_Stop.Size = New System.Drawing.Size(153, 22)
        Me.msMain_Actions_Stop.Text = "&Stop"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(150, 6)
        '
        'msMain_Actions_Upload
        '
        Me.msMain_Actions_Upload.Name = "msMain_Actions_Upload"
        Me.msMain_Actions_Upload.Size = New System.Drawing.Size(153, 22)
        Me.msMain_Actions_Upload.Text = "&Upload"
        '
        'msMain_Tools
        '
        Me.msMain_Tools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msMain_Tools_Graph, Me.msMain_Tools_Analysis, Me.ToolStripSeparator41, Me.msMain_Tools_Options})
        Me.msMain_Tools.Name = "msMain_Tools"
        Me.msMain_Tools.Size = New System.Drawing.Size(44, 20)
        Me.msMain_Tools.Text = "&Tools"
        '
        'msMain_Tools_Graph
        '
        Me.msMain_Tools_Graph.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msMain_Tools_Graph_Zoom, Me.ToolStripSeparator1, Me.msMain_Tools_Graph_Settings})
        Me.msMain_Tools_Graph.Name = "msMain_Tools_Graph"
        Me.msMain_Tools_Graph.Size = New System.Drawing.Size(124, 22)
        Me.msMain_Tools_Graph.Text = "&Graph"
        '
        'msMain_Tools_Graph_Zoom
        '
        Me.msMain_Tools_Graph_Zoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msMain_Tools_Graph_Zoom_BatteryVoltages, Me.msMain_Tools_Graph_Zoom_Others, Me.ToolStripSeparator8, Me.msMain_Tools_Graph_Zoom_Reset})
        Me.msMain_Tools_Graph_Zoom.Name = "msMain_Tools_Graph_Zoom"
        Me.msMain_Tools_Graph_Zoom.Size = New System.Drawing.Size(124, 22)
        Me.msMain_Tools_Graph_Zoom.Text = "&Zoom"
        '
        'msMain_Tools_Graph_Zoom_BatteryVoltages
        '
        Me.msMain_Tools_Graph_Zoom_BatteryVoltages.Name = "msMain_Tools_Graph_Zoom_BatteryVoltages"
        Me.msMain_Tools_Graph_Zoom_BatteryVoltages.Size = New System.Drawing.Size(165, 22)
        Me.msMain_Tools_Graph_Zoom_BatteryVoltages.Text = "Battery Voltages"
        '
        'msMain_Tools_Graph_Zoom_Others
        '
        Me.msMain_Tools_Graph_Zoom_Others.Name = "msMain_Tools_Graph_Zoom_Others"
        Me.msMain_Tools_Graph_Zoom_Others.Size = New System.Drawing.Size(165, 22)
        Me.msMain_Tools_Graph_Zoom_Others.Text = "Others"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(162, 6)
        '
        'msMain_Tools_Graph_Zoom_Reset
        '
        Me.msMain_Tools_Graph_Zoom_Reset.Name = "msMain_Tools_Graph_Zoom_Reset"
        Me.msMain_Tools_Graph_Zoom_Reset.Size = New System.Drawing.Size(165, 22)
        Me.msMain_Tools_Graph_Zoom_Reset.Text = "&Reset"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(121, 6)
        '
        'msMain_Tools_Graph_Settings
        '
        Me.msMain_Tools_Graph_Settings.Name = "msMain_Tools_Graph_Settings"
        Me.msMain_Tools_Graph_Settings.Size = New System.Drawing.Size(124, 22)
        Me.msMain_Tools_Graph_Settings.Text = "&Settings"
        '
        'msMain_Tools_Analysis
        '
        Me.msMain_Tools_Analysis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msMain_Tools_Analysis_TxttoXls, Me.ToolStripSeparator9, Me.msMain_Tools_Analysis_BatteryWarranty})
        Me.msMain_Tools_Analysis.Name = "msMain_Tools_Analysis"
        Me.msMain_Tools_Analysis.Size = New System.Drawing.Size(124, 22)
        Me.msMain_Tools_Analysis.Text = "&Analysis"
        '
        'msMain_Tools_Analysis_TxttoXls
        '
        Me.msMain_Tools_Analysis_TxttoXls.Name = "msMain_Tools_Analysis_TxttoXls"
        Me.msMain_Tools_Analysis_TxttoXls.Size = New System.Drawing.Size(170, 22)
        Me.msMain_Tools_Analysis_TxttoXls.Text = "TXT to XLS"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(167, 6)
        '
        'msMain_Tools_Analysis_BatteryWarranty
        '
        Me.msMain_Tools_Analysis_BatteryWarranty.Name = "msMain_Tools_Analysis_BatteryWarranty"
        Me.msMain_Tools_Analysis_BatteryWarranty.Size = New System.Drawing.Size(170, 22)
        Me.msMain_Tools_Analysis_BatteryWarranty.Text = "Battery Warranty"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(121, 6)
        '
        'msMain_Tools_Options
        '
        Me.msMain_Tools_Options.Name = "msMain_Tools_Options"
        Me.msMain_Tools_Options.Size = New System.Drawing.Size(124, 22)
        Me.msMain_Tools_Options.Text = "&Options"
        '
        'msMain_Window
        '
        Me.msMain_Window.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msMain_Window_Monitor, Me.msMain_Window_Calibration, Me.msMain_Window_VehicleInformation, Me.msMain_Window_SummaryandError, Me.msMain_Window_ExtraSettings})
        Me.msMain_Window.Name = "msMain_Window"
        Me.msMain_Window.Size = New System.Drawing.Size(57, 20)
        Me.msMain_Window.Text = "&Window"
        '
        'msMain_Window_Monitor
        '
        Me.msMain_Window_Monitor.Name = "msMain_Window_Monitor"
        Me.msMain_Window_Monitor.Size = New System.Drawing.Size(177, 22)
        Me.msMain_Window_Monitor.Text = "&Monitor"
        '
        'msMain_Window_Calibration
        '
        Me.msMain_Window_Calibration.Name = "msMain_Window_Calibration"
        Me.msMain_Window_Calibration.Size = New System.Drawing.Size(177, 22)
        Me.msMain_Window_Calibration.Text = "&Calibration"
        '
        'msMain_Window_VehicleInformation
        '
        Me.msMain_Window_VehicleInformation.Name = "msMain_Window_VehicleInformation"
        Me.msMain_Window_VehicleInformation.Size = New System.Drawing.Size(177, 22)
        Me.msMain_Window_VehicleInformation.Text = "&Vehicle Information"
        '
        'msMain_Window_SummaryandError
        '
        Me.msMain_Window_SummaryandError.Name = "msMain_Window_SummaryandError"
        Me.msMain_Window_SummaryandError.Size = New System.Drawing.Size(177, 22)
        Me.msMain_Window_SummaryandError.Text = "&Summary and Error"
        '
        'msMain_Window_ExtraSettings
        '
        Me.msMain_Window_ExtraSettings.Name = "msMain_Window_ExtraSettings"
        Me.msMain_Window_ExtraSettings.Size = New System.Drawing.Size(177, 22)
        Me.msMain_Window_ExtraSettings.Text = "&Extra Settings"
        '
        'msMain_Help
        '
        Me.msMain_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msMain_Help_HelpTopics, Me.ToolStripSeparator45, Me.msMain_Help_About})
        Me.msMain_Help.Name = "msMain_Help"
        Me.msMain_Help.Size = New System.Drawing.Size(40, 20)
        Me.msMain_Help.Text = "&Help"
        '
        'msMain_Help_HelpTopics
        '
        Me.msMain_Help_HelpTopics.Name = "msMain_Help_HelpTopics"
        Me.msMain_Help_HelpTopics.Size = New System.Drawing.Size(182, 22)
        Me.msMain_Help_HelpTopics.Text = "&User Guide"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        Me.ToolStripSeparator45.Size = New System.Drawing.Size(179, 6)
        '
        'msMain_Help_About
        '
        Me.msMain_Help_About.Name = "msMain_Help_About"
        Me.msMain_Help_About.Size = New System.Drawing.Size(182, 22)
        Me.msMain_Help_About.Text = "&About EMS Analyzer"
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMain_Connect, Me.tsMain_Disconnect, Me.ToolStripSeparator3, Me.tsMain_Read, Me.tsMain_Write, Me.ToolStripSeparator5, Me.tsMain_Download, Me.tsMain_Stop, Me.tsMain_Upload, Me.ToolStripSeparator6, Me.tsMain_ZoomGraph, Me.tsMain_Analysis, Me.ToolStripSeparator47})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(792, 39)
        Me.tsMain.TabIndex = 7
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsMain_Connect
        '
        Me.tsMain_Connect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMain_Connect.Image = CType(resources.GetObject("tsMain_Connect.Image"), System.Drawing.Image)
        Me.tsMain_Connect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_Connect.Name = "tsMain_Connect"
        Me.tsMain_Connect.Size = New System.Drawing.Size(36, 36)
        Me.tsMain_Connect.Text = "Connect"
        '
        'tsMain_Disconnect
        '
        Me.tsMain_Disconnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMain_Disconnect.Image = CType(resources.GetObject("tsMain_Disconnect.Image"), System.Drawing.Image)
        Me.tsMain_Disconnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_Disconnect.Name = "tsMain_Disconnect"
        Me.tsMain_Disconnect.Size = New System.Drawing.Size(36, 36)
        Me.tsMain_Disconnect.Text = "Disconnect"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tsMain_Read
        '
        Me.tsMain_Read.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMain_Read.Image = CType(resources.GetObject("tsMain_Read.Image"), System.Drawing.Image)
        Me.tsMain_Read.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_Read.Name = "tsMain_Read"
        Me.tsMain_Read.Size = New System.Drawing.Size(36, 36)
        Me.tsMain_Read.Text = "Read"
        '
        'tsMain_Write
        '
        Me.tsMain_Write.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMain_Write.Image = CType(resources.GetObject("tsMain_Write.Image"), System.Drawing.Image)
        Me.tsMain_Write.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_Write.Name = "tsMain_Write"
        Me.tsMain_Write.Size = New System.Drawing.Size(36, 36)
        Me.tsMain_Write.Text = "Write"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tsMain_Download
        '
        Me.tsMain_Download.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMain_Download.Image = CType(resources.GetObject("tsMain_Download.Image"), System.Drawing.Image)
        Me.tsMain_Download.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_Download.Name = "tsMain_Download"
        Me.tsMain_Download.Size = New System.Drawing.Size(36, 36)
        Me.tsMain_Download.Text = "Download"
        '
        'tsMain_Stop
        '
        Me.tsMain_Stop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMain_Stop.Image = CType(resources.GetObject("tsMain_Stop.Image"), System.Drawing.Image)
        Me.tsMain_Stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_Stop.Name = "tsMain_Stop"
        Me.tsMain_Stop.Size = New System.Drawing.Size(36, 36)
        Me.tsMain_Stop.Text = "Stop"
        '
        'tsMain_Upload
        '
        Me.tsMain_Upload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMain_Upload.Image = CType(resources.GetObject("tsMain_Upload.Image"), System.Drawing.Image)
        Me.tsMain_Upload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_Upload.Name = "tsMain_Upload"
        Me.tsMain_Upload.Size = New System.Drawing.Size(36, 36)
        Me.tsMain_Upload.Text = "Upload"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tsMain_ZoomGraph
        '
        Me.tsMain_ZoomGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMain_ZoomGraph.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMain_ZoomGraph_BatteryVoltages, Me.tsMain_ZoomGraph_Others, Me.ToolStripSeparator42, Me.tsMain_ZoomGraph_Reset})
        Me.tsMain_ZoomGraph.Image = CType(resources.GetObject("tsMain_ZoomGraph.Image"), System.Drawing.Image)
        Me.tsMain_ZoomGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_ZoomGraph.Name = "tsMain_ZoomGraph"
        Me.tsMain_ZoomGraph.Size = New System.Drawing.Size(45, 36)
        Me.tsMain_ZoomGraph.Text = "Zoom Graph"
        '
        'tsMain_ZoomGraph_BatteryVoltages
        '
        Me.tsMain_ZoomGraph_BatteryVoltages.Name = "tsMain_ZoomGraph_BatteryVoltages"
        Me.tsMain_ZoomGraph_BatteryVoltages.Size = New System.Drawing.Size(165, 22)
        Me.tsMain_ZoomGraph_BatteryVoltages.Text = "Battery Voltages"
        '
        'tsMain_ZoomGraph_Others
        '
        Me.tsMain_ZoomGraph_Others.Name = "tsMain_ZoomGraph_Others"
        Me.tsMain_ZoomGraph_Others.Size = New System.Drawing.Size(165, 22)
        Me.tsMain_ZoomGraph_Others.Text = "Others"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(162, 6)
        '
        'tsMain_ZoomGraph_Reset
        '
        Me.tsMain_ZoomGraph_Reset.Name = "tsMain_ZoomGraph_Reset"
        Me.tsMain_ZoomGraph_Reset.Size = New System.Drawing.Size(165, 22)
        Me.tsMain_ZoomGraph_Reset.Text = "&Reset"
        '
        'tsMain_Analysis
        '
        Me.tsMain_Analysis.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMain_Analysis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMain_Analysis_TxtToXls, Me.ToolStripSeparator7, Me.tsMain_Analysis_BatteryWarranty})
        Me.tsMain_Analysis.Image = CType(resources.GetObject("tsMain_Analysis.Image"), System.Drawing.Image)
        Me.tsMain_Analysis.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_Analysis.Name = "tsMain_Analysis"
        Me.tsMain_Analysis.Size = New System.Drawing.Size(45, 36)
        Me.tsMain_Analysis.Text = "Analysis"
        '
        'tsMain_Analysis_TxtToXls
        '
        Me.tsMain_Analysis_TxtToXls.Name = "tsMain_Analysis_TxtToXls"
        Me.tsMain_Analysis_TxtToXls.Size = New System.Drawing.Size(170, 22)
        Me.tsMain_Analysis_TxtToXls.Text = "TXT to XLS"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(167, 6)
        '
        'tsMain_Analysis_BatteryWarranty
        '
        Me.tsMain_Analysis_BatteryWarranty.Name = "tsMain_Analysis_BatteryWarranty"
        Me.tsMain_Analysis_BatteryWarranty.Size = New System.Drawing.Size(170, 22)
        Me.tsMain_Analysis_BatteryWarranty.Text = "Battery Warranty"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        Me.ToolStripSeparator47.Size = New System.Drawing.Size(6, 39)
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslCommunication, Me.tsslCartype, Me.tsslBatterytype, Me.tsslEMSVer, Me.tsslPort, Me.tsslStatus})
        Me.ssMain.Location = New System.Drawing.Point(0, 544)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.ShowItemToolTips = True
        Me.ssMain.Size = New System.Drawing.Size(792, 22)
        Me.ssMain.SizingGrip = False
        Me.ssMain.TabIndex = 8
        Me.ssMain.Text = "StatusStrip1"
        '
        'tsslCommunication
        '
        Me.tsslCommunication.AutoSize = False
        Me.tsslCommunication.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslCommunication.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tsslCommunication.Name = "tsslCommunication"
        Me.tsslCommunication.Size = New System.Drawing.Size(150, 17)
        Me.tsslCommunication.Text = "Connected to V24525252525"
        Me.tsslCommunication.ToolTipText = "Communication"
        '
        'tsslCartype
        '
        Me.tsslCartype.AutoSize = False
        Me.tsslCartype.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslCartype.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tsslCartype.Name = "tsslCartype"
        Me.tsslCartype.Size = New System.Drawing.Size(55, 17)
        Me.tsslCartype.Text = "DC DRIVE"
        Me.tsslCartype.ToolTipText = "Car Type"
        '
        'tsslBatterytype
        '
        Me.tsslBatterytype.AutoSize = False
        Me.tsslBatterytype.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslBatterytype.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tsslBatterytype.Name = "tsslBatterytype"
        Me.tsslBatterytype.Size = New System.Drawing.Size(55, 17)
        Me.tsslBatterytype.Text = "TROJAN"
        Me.tsslBatterytype.ToolTipText = "Battery Type"
        '
        'tsslEMSVer
        '
        Me.tsslEMSVer.AutoSize = False
        Me.tsslEMSVer.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslEMSVer.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tsslEMSVer.Name = "tsslEMSVer"
        Me.tsslEMSVer.Size = New System.Drawing.Size(55, 17)
        Me.tsslEMSVer.Text = "TROJAN"
        Me.tsslEMSVer.ToolTipText = "EMS Version"
        '
        'tsslPort
        '
        Me.tsslPort.AutoSize = False
        Me.tsslPort.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslPort.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tsslPort.Name = "tsslPort"
        Me.tsslPort.Size = New System.Drawing.Size(55, 17)
        Me.tsslPort.Text = "COM9"
        Me.tsslPort.ToolTipText = "Serial Port"
        '
        'tsslStatus
        '
        Me.tsslStatus.AutoSize = False
        Me.tsslStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslStatus.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tsslStatus.Name = "tsslStatus"
        Me.tsslStatus.Size = New System.Drawing.Size(420, 17)
        Me.tsslStatus.Text = "COM9"
        Me.tsslStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsslStatus.ToolTipText = "Status"
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpMonitor)
        Me.tcMain.Controls.Add(Me.tpCalibration)
        Me.tcMain.Controls.Add(Me.tpVehicleInformation)
        Me.tcMain.Controls.Add(Me.tpSummaryAndError)
        Me.tcMain.Controls.Add(Me.tpExtraSettings)
        Me.tcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMain.ItemSize = New System.Drawing.Size(157, 18)
        Me.tcMain.Location = New System.Drawing.Point(0, 63)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(792, 481)
        Me.tcMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcMain.TabIndex = 9
        '
        'tpMonitor
        '
        Me.tpMonitor.BackColor = System.Drawing.SystemColors.Control
        Me.tpMonitor.Controls.Add(Me.gbFaults)
        Me.tpMonitor.Controls.Add(Me.gbOthers)
        Me.tpMonitor.Controls.Add(Me.gbBV)
        Me.tpMonitor.Controls.Add(Me.GroupBox1)
        Me.tpMonitor.Location = New System.Drawing.Point(4, 22)
        Me.tpMonitor.Name = "tpMonitor"
        Me.tpMonitor.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMonitor.Size = New System.Drawing.Size(784, 455)
        Me.tpMonitor.TabIndex = 1
        Me.tpMonitor.Text = "Monitor"
        '
        'gbFaults
        '
        Me.gbFaults.Controls.Add(Me.lbFaults)
        Me.gbFaults.Location = New System.Drawing.Point(381, 338)
        Me.gbFaults.Name = "gbFaults"
        Me.gbFaults.Size = New System.Drawing.Size(400, 114)
        Me.gbFaults.TabIndex = 18
        Me.gbFaults.TabStop = False
        Me.gbFaults.Text = "FAULTS (Fault Code:1200)"
        '
        'lbFaults
        '
        Me.lbFaults.BackColor = System.Drawing.Color.White
        Me.lbFaults.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbFaults.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFaults.ForeColor = System.Drawing.Color.Red
        Me.lbFaults.FormattingEnabled = True
        Me.lbFaults.ItemHeight = 11
        Me.lbFaults.Items.AddRange(New Object() {"Water Level ", "nfsana", "Tbatt>90C", "Tbatt>90C", "Tbatt>90C", "Tbatt>90C", "Tbatt>90C", "Tbatt>90C"})
        Me.lbFaults.Location = New System.Drawing.Point(6, 16)
        Me.lbFaults.Name = "lbFaults"
        Me.lbFaults.Size = New System.Drawing.Size(388, 92)
        Me.lbFaults.TabIndex = 0
        Me.ttMain.SetToolTip(Me.lbFaults, "Click on fault for causes and actions")
        '
        'gbOthers
        '
        Me.gbOthers.Controls.Add(Me.ntgOthers)
        Me.gbOthers.Controls.Add(Me.lblntgOthers8)
        Me.gbOthers.Controls.Add(Me.lblLinentgOthers8)
        Me.gbOthers.Controls.Add(Me.lblntgOthers7)
        Me.gbOthers.Controls.Add(Me.lblLinentgOthers7)
        Me.gbOthers.Controls.Add(Me.lblLinentgOthers6)
        Me.gbOthers.Controls.Add(Me.lblntgOthers6)
        Me.gbOthers.Controls.Add(Me.lblntgOthers5)
        Me.gbOthers.Controls.Add(Me.lblLinentgOthers5)
        Me.gbOthers.Controls.Add(Me.lblLinentgOthers1)
        Me.gbOthers.Controls.Add(Me.lblntgOthers3)
        Me.gbOthers.Controls.Add(Me.lblntgOthers1)
        Me.gbOthers.Controls.Add(Me.lblLinentgOthers2)
        Me.gbOthers.Controls.Add(Me.lblntgOthers2)
        Me.gbOthers.Controls.Add(Me.lblLinentgOthers3)
        Me.gbOthers.Controls.Add(Me.lblntgOthers4)
        Me.gbOthers.Controls.Add(Me.lblLinentgOthers4)
        Me.gbOthers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOthers.Location = New System.Drawing.Point(381, 172)
        Me.gbOthers.Name = "gbOthers"
        Me.gbOthers.Size = New System.Drawing.Size(400, 166)
        Me.gbOthers.TabIndex = 17
        Me.gbOthers.TabStop = False
        Me.gbOthers.Text = "OTHERS"
        '
        'ntgOthers
        '
        Me.ntgOthers.Location = New System.Drawing.Point(6, 20)
        Me.ntgOthers.Name = "ntgOthers"
        Me.ntgOthers.OcxState = CType(resources.GetObject("ntgOthers.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ntgOthers.Size = New System.Drawing.Size(388, 110)
        Me.ntgOthers.TabIndex = 251
        '
        'lblntgOthers8
        '
        Me.lblntgOthers8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgOthers8.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgOthers8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgOthers8.Location = New System.Drawing.Point(334, 150)
        Me.lblntgOthers8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgOthers8.Name = "lblntgOthers8"
        Me.lblntgOthers8.Size = New System.Drawing.Size(60, 11)
        Me.lblntgOthers8.TabIndex = 935
        Me.lblntgOthers8.Text = "Estd SOC"
        Me.lblntgOthers8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgOthers8
        '
        Me.lblLinentgOthers8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgOthers8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgOthers8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgOthers8.Location = New System.Drawing.Point(322, 147)
        Me.lblLinentgOthers8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgOthers8.Name = "lblLinentgOthers8"
        Me.lblLinentgOthers8.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgOthers8.TabIndex = 939
        Me.lblLinentgOthers8.Text = "~"
        Me.lblLinentgOthers8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgOthers7
        '
        Me.lblntgOthers7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgOthers7.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgOthers7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgOthers7.Location = New System.Drawing.Point(236, 150)
        Me.lblntgOthers7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgOthers7.Name = "lblntgOthers7"
        Me.lblntgOthers7.Size = New System.Drawing.Size(60, 11)
        Me.lblntgOthers7.TabIndex = 934
        Me.lblntgOthers7.Text = "BV7"
        Me.lblntgOthers7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgOthers7
        '
        Me.lblLinentgOthers7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgOthers7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgOthers7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgOthers7.Location = New System.Drawing.Point(224, 147)
        Me.lblLinentgOthers7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgOthers7.Name = "lblLinentgOthers7"
        Me.lblLinentgOthers7.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgOthers7.TabIndex = 938
        Me.lblLinentgOthers7.Text = "~"
        Me.lblLinentgOthers7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLinentgOthers6
        '
        Me.lblLinentgOthers6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgOthers6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgOthers6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgOthers6.Location = New System.Drawing.Point(124, 147)
        Me.lblLinentgOthers6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgOthers6.Name = "lblLinentgOthers6"
        Me.lblLinentgOthers6.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgOthers6.TabIndex = 937
        Me.lblLinentgOthers6.Text = "~"
        Me.lblLinentgOthers6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgOthers6
        '
        Me.lblntgOthers6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgOthers6.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgOthers6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgOthers6.Location = New System.Drawing.Point(136, 150)
        Me.lblntgOthers6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgOthers6.Name = "lblntgOthers6"
        Me.lblntgOthers6.Size = New System.Drawing.Size(60, 11)
        Me.lblntgOthers6.TabIndex = 933
        Me.lblntgOthers6.Text = "Motor Power"
        Me.lblntgOthers6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblntgOthers5
        '
        Me.lblntgOthers5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgOthers5.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgOthers5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgOthers5.Location = New System.Drawing.Point(40, 150)
        Me.lblntgOthers5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgOthers5.Name = "lblntgOthers5"
        Me.lblntgOthers5.Size = New System.Drawing.Size(60, 11)
        Me.lblntgOthers5.TabIndex = 932
        Me.lblntgOthers5.Text = "BV5"
        Me.lblntgOthers5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgOthers5
        '
        Me.lblLinentgOthers5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgOthers5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgOthers5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgOthers5.Location = New System.Drawing.Point(28, 147)
        Me.lblLinentgOthers5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgOthers5.Name = "lblLinentgOthers5"
        Me.lblLinentgOthers5.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgOthers5.TabIndex = 936
        Me.lblLinentgOthers5.Text = "~"
        Me.lblLinentgOthers5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLinentgOthers1
        '
        Me.lblLinentgOthers1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgOthers1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgOthers1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgOthers1.Location = New System.Drawing.Point(28, 131)
        Me.lblLinentgOthers1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgOthers1.Name = "lblLinentgOthers1"
        Me.lblLinentgOthers1.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgOthers1.TabIndex = 928
        Me.lblLinentgOthers1.Text = "~"
        Me.lblLinentgOthers1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgOthers3
        '
        Me.lblntgOthers3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgOthers3.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgOthers3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgOthers3.Location = New System.Drawing.Point(236, 134)
        Me.lblntgOthers3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgOthers3.Name = "lblntgOthers3"
        Me.lblntgOthers3.Size = New System.Drawing.Size(60, 11)
        Me.lblntgOthers3.TabIndex = 926
        Me.lblntgOthers3.Text = "BV3"
        Me.lblntgOthers3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblntgOthers1
        '
        Me.lblntgOthers1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgOthers1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgOthers1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgOthers1.Location = New System.Drawing.Point(40, 134)
        Me.lblntgOthers1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgOthers1.Name = "lblntgOthers1"
        Me.lblntgOthers1.Size = New System.Drawing.Size(60, 11)
        Me.lblntgOthers1.TabIndex = 924
        Me.lblntgOthers1.Text = "Throttle"
        Me.lblntgOthers1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgOthers2
        '
        Me.lblLinentgOthers2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgOthers2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgOthers2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgOthers2.Location = New System.Drawing.Point(124, 131)
        Me.lblLinentgOthers2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgOthers2.Name = "lblLinentgOthers2"
        Me.lblLinentgOthers2.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgOthers2.TabIndex = 929
        Me.lblLinentgOthers2.Text = "~"
        Me.lblLinentgOthers2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgOthers2
        '
        Me.lblntgOthers2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgOthers2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgOthers2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgOthers2.Location = New System.Drawing.Point(136, 134)
        Me.lblntgOthers2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgOthers2.Name = "lblntgOthers2"
        Me.lblntgOthers2.Size = New System.Drawing.Size(60, 11)
        Me.lblntgOthers2.TabIndex = 925
        Me.lblntgOthers2.Text = "BV2"
        Me.lblntgOthers2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgOthers3
        '
        Me.lblLinentgOthers3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgOthers3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgOthers3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgOthers3.Location = New System.Drawing.Point(224, 131)
        Me.lblLinentgOthers3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgOthers3.Name = "lblLinentgOthers3"
        Me.lblLinentgOthers3.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgOthers3.TabIndex = 930
        Me.lblLinentgOthers3.Text = "~"
        Me.lblLinentgOthers3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgOthers4
        '
        Me.lblntgOthers4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgOthers4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgOthers4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgOthers4.Location = New System.Drawing.Point(334, 134)
        Me.lblntgOthers4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgOthers4.Name = "lblntgOthers4"
        Me.lblntgOthers4.Size = New System.Drawing.Size(60, 11)
        Me.lblntgOthers4.TabIndex = 927
        Me.lblntgOthers4.Text = "Estd SOC"
        Me.lblntgOthers4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgOthers4
        '
        Me.lblLinentgOthers4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgOthers4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgOthers4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgOthers4.Location = New System.Drawing.Point(322, 131)
        Me.lblLinentgOthers4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgOthers4.Name = "lblLinentgOthers4"
        Me.lblLinentgOthers4.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgOthers4.TabIndex = 931
        Me.lblLinentgOthers4.Text = "~"
        Me.lblLinentgOthers4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbBV
        '
        Me.gbBV.Controls.Add(Me.ntgBV)
        Me.gbBV.Controls.Add(Me.lblntgBV8)
        Me.gbBV.Controls.Add(Me.lblLinentgBV8)
        Me.gbBV.Controls.Add(Me.lblntgBV7)
        Me.gbBV.Controls.Add(Me.lblLinentgBV7)
        Me.gbBV.Controls.Add(Me.lblLinentgBV6)
        Me.gbBV.Controls.Add(Me.lblntgBV6)
        Me.gbBV.Controls.Add(Me.lblntgBV5)
        Me.gbBV.Controls.Add(Me.lblLinentgBV5)
        Me.gbBV.Controls.Add(Me.lblLinentgBV1)
        Me.gbBV.Controls.Add(Me.lblntgBV3)
        Me.gbBV.Controls.Add(Me.lblntgBV1)
        Me.gbBV.Controls.Add(Me.lblLinentgBV2)
        Me.gbBV.Controls.Add(Me.lblntgBV2)
        Me.gbBV.Controls.Add(Me.lblLinentgBV3)
        Me.gbBV.Controls.Add(Me.lblntgBV4)
        Me.gbBV.Controls.Add(Me.lblLinentgBV4)
        Me.gbBV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbBV.Location = New System.Drawing.Point(381, 6)
        Me.gbBV.Name = "gbBV"
        Me.gbBV.Size = New System.Drawing.Size(400, 166)
        Me.gbBV.TabIndex = 16
        Me.gbBV.TabStop = False
        Me.gbBV.Text = "BATTERY VOLTAGES"
        '
        'ntgBV
        '
        Me.ntgBV.Location = New System.Drawing.Point(6, 20)
        Me.ntgBV.Name = "ntgBV"
        Me.ntgBV.OcxState = CType(resources.GetObject("ntgBV.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ntgBV.Size = New System.Drawing.Size(388, 110)
        Me.ntgBV.TabIndex = 250
        '
        'lblntgBV8
        '
        Me.lblntgBV8.AutoSize = True
        Me.lblntgBV8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgBV8.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgBV8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgBV8.Location = New System.Drawing.Point(340, 150)
        Me.lblntgBV8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgBV8.Name = "lblntgBV8"
        Me.lblntgBV8.Size = New System.Drawing.Size(23, 11)
        Me.lblntgBV8.TabIndex = 919
        Me.lblntgBV8.Text = "BV8"
        Me.lblntgBV8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgBV8
        '
        Me.lblLinentgBV8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgBV8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgBV8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgBV8.Location = New System.Drawing.Point(327, 147)
        Me.lblLinentgBV8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgBV8.Name = "lblLinentgBV8"
        Me.lblLinentgBV8.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgBV8.TabIndex = 923
        Me.lblLinentgBV8.Text = "~"
        Me.lblLinentgBV8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgBV7
        '
        Me.lblntgBV7.AutoSize = True
        Me.lblntgBV7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgBV7.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgBV7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgBV7.Location = New System.Drawing.Point(244, 150)
        Me.lblntgBV7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgBV7.Name = "lblntgBV7"
        Me.lblntgBV7.Size = New System.Drawing.Size(23, 11)
        Me.lblntgBV7.TabIndex = 918
        Me.lblntgBV7.Text = "BV7"
        Me.lblntgBV7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgBV7
        '
        Me.lblLinentgBV7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgBV7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgBV7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgBV7.Location = New System.Drawing.Point(228, 147)
        Me.lblLinentgBV7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgBV7.Name = "lblLinentgBV7"
        Me.lblLinentgBV7.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgBV7.TabIndex = 922
        Me.lblLinentgBV7.Text = "~"
        Me.lblLinentgBV7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLinentgBV6
        '
        Me.lblLinentgBV6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgBV6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgBV6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgBV6.Location = New System.Drawing.Point(134, 147)
        Me.lblLinentgBV6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgBV6.Name = "lblLinentgBV6"
        Me.lblLinentgBV6.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgBV6.TabIndex = 921
        Me.lblLinentgBV6.Text = "~"
        Me.lblLinentgBV6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgBV6
        '
        Me.lblntgBV6.AutoSize = True
        Me.lblntgBV6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgBV6.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgBV6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgBV6.Location = New System.Drawing.Point(147, 150)
        Me.lblntgBV6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgBV6.Name = "lblntgBV6"
        Me.lblntgBV6.Size = New System.Drawing.Size(23, 11)
        Me.lblntgBV6.TabIndex = 917
        Me.lblntgBV6.Text = "BV6"
        Me.lblntgBV6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblntgBV5
        '
        Me.lblntgBV5.AutoSize = True
        Me.lblntgBV5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgBV5.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgBV5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgBV5.Location = New System.Drawing.Point(49, 150)
        Me.lblntgBV5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgBV5.Name = "lblntgBV5"
        Me.lblntgBV5.Size = New System.Drawing.Size(23, 11)
        Me.lblntgBV5.TabIndex = 916
        Me.lblntgBV5.Text = "BV5"
        Me.lblntgBV5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgBV5
        '
        Me.lblLinentgBV5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgBV5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgBV5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgBV5.Location = New System.Drawing.Point(36, 147)
        Me.lblLinentgBV5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgBV5.Name = "lblLinentgBV5"
        Me.lblLinentgBV5.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgBV5.TabIndex = 920
        Me.lblLinentgBV5.Text = "~"
        Me.lblLinentgBV5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLinentgBV1
        '
        Me.lblLinentgBV1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgBV1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgBV1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgBV1.Location = New System.Drawing.Point(36, 131)
        Me.lblLinentgBV1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgBV1.Name = "lblLinentgBV1"
        Me.lblLinentgBV1.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgBV1.TabIndex = 912
        Me.lblLinentgBV1.Text = "~"
        Me.lblLinentgBV1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgBV3
        '
        Me.lblntgBV3.AutoSize = True
        Me.lblntgBV3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgBV3.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgBV3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgBV3.Location = New System.Drawing.Point(244, 134)
        Me.lblntgBV3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgBV3.Name = "lblntgBV3"
        Me.lblntgBV3.Size = New System.Drawing.Size(23, 11)
        Me.lblntgBV3.TabIndex = 910
        Me.lblntgBV3.Text = "BV3"
        Me.lblntgBV3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblntgBV1
        '
        Me.lblntgBV1.AutoSize = True
        Me.lblntgBV1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgBV1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgBV1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgBV1.Location = New System.Drawing.Point(49, 134)
        Me.lblntgBV1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgBV1.Name = "lblntgBV1"
        Me.lblntgBV1.Size = New System.Drawing.Size(23, 11)
        Me.lblntgBV1.TabIndex = 908
        Me.lblntgBV1.Text = "BV1"
        Me.lblntgBV1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgBV2
        '
        Me.lblLinentgBV2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgBV2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgBV2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgBV2.Location = New System.Drawing.Point(134, 131)
        Me.lblLinentgBV2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgBV2.Name = "lblLinentgBV2"
        Me.lblLinentgBV2.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgBV2.TabIndex = 913
        Me.lblLinentgBV2.Text = "~"
        Me.lblLinentgBV2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgBV2
        '
        Me.lblntgBV2.AutoSize = True
        Me.lblntgBV2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgBV2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgBV2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgBV2.Location = New System.Drawing.Point(147, 134)
        Me.lblntgBV2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgBV2.Name = "lblntgBV2"
        Me.lblntgBV2.Size = New System.Drawing.Size(23, 11)
        Me.lblntgBV2.TabIndex = 909
        Me.lblntgBV2.Text = "BV2"
        Me.lblntgBV2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgBV3
        '
        Me.lblLinentgBV3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgBV3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgBV3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgBV3.Location = New System.Drawing.Point(228, 131)
        Me.lblLinentgBV3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgBV3.Name = "lblLinentgBV3"
        Me.lblLinentgBV3.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgBV3.TabIndex = 914
        Me.lblLinentgBV3.Text = "~"
        Me.lblLinentgBV3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblntgBV4
        '
        Me.lblntgBV4.AutoSize = True
        Me.lblntgBV4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblntgBV4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblntgBV4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblntgBV4.Location = New System.Drawing.Point(340, 134)
        Me.lblntgBV4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblntgBV4.Name = "lblntgBV4"
        Me.lblntgBV4.Size = New System.Drawing.Size(23, 11)
        Me.lblntgBV4.TabIndex = 911
        Me.lblntgBV4.Text = "BV4"
        Me.lblntgBV4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLinentgBV4
        '
        Me.lblLinentgBV4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinentgBV4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinentgBV4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLinentgBV4.Location = New System.Drawing.Point(327, 131)
        Me.lblLinentgBV4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLinentgBV4.Name = "lblLinentgBV4"
        Me.lblLinentgBV4.Size = New System.Drawing.Size(13, 16)
        Me.lblLinentgBV4.TabIndex = 915
        Me.lblLinentgBV4.Text = "~"
        Me.lblLinentgBV4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.tbState)
        Me.GroupBox1.Controls.Add(Me.lblDrive)
        Me.GroupBox1.Controls.Add(Me.lblIdle)
        Me.GroupBox1.Controls.Add(Me.lblCharge)
        Me.GroupBox1.Controls.Add(Me.tbMotorPower)
        Me.GroupBox1.Controls.Add(Me.tbThrottle)
        Me.GroupBox1.Controls.Add(Me.tbBrake)
        Me.GroupBox1.Controls.Add(Me.tbVarm)
        Me.GroupBox1.Controls.Add(Me.tbIarm)
        Me.GroupBox1.Controls.Add(Me.lblThrottle)
        Me.GroupBox1.Controls.Add(Me.tbVfld)
        Me.GroupBox1.Controls.Add(Me.lblMotorPower)
        Me.GroupBox1.Controls.Add(Me.tbIfld)
        Me.GroupBox1.Controls.Add(Me.lblBrake)
        Me.GroupBox1.Controls.Add(Me.tbSpeed)
        Me.GroupBox1.Controls.Add(Me.lblSpeed)
        Me.GroupBox1.Controls.Add(Me.lblVarm)
        Me.GroupBox1.Controls.Add(Me.lblIfld)
        Me.GroupBox1.Controls.Add(Me.lblIarm)
        Me.GroupBox1.Controls.Add(Me.lblVfld)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.tbBV8)
        Me.GroupBox1.Controls.Add(Me.tbBV1)
        Me.GroupBox1.Controls.Add(Me.tbBV2)
        Me.GroupBox1.Controls.Add(Me.tbBV7)
        Me.GroupBox1.Controls.Add(Me.tbBV3)
        Me.GroupBox1.Controls.Add(Me.tbBV4)
        Me.GroupBox1.Controls.Add(Me.tbBV6)
        Me.GroupBox1.Controls.Add(Me.tbBV5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tbCycle)
        Me.GroupBox1.Controls.Add(Me.tbEstdSOC)
        Me.GroupBox1.Controls.Add(Me.lblEstdSOC)
        Me.GroupBox1.Controls.Add(Me.lblFanTTL)
        Me.GroupBox1.Controls.Add(Me.lblVprog)
        Me.GroupBox1.Controls.Add(Me.lblIprog)
        Me.GroupBox1.Controls.Add(Me.lblTcont)
        Me.GroupBox1.Controls.Add(Me.lblTmot)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.tbFanTTL)
        Me.GroupBox1.Controls.Add(Me.tbVprog)
        Me.GroupBox1.Controls.Add(Me.tbIprog)
        Me.GroupBox1.Controls.Add(Me.tbTcont)
        Me.GroupBox1.Controls.Add(Me.tbTmot)
        Me.GroupBox1.Controls.Add(Me.tbTchrg)
        Me.GroupBox1.Controls.Add(Me.tbTbatt)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblDv)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tbTime)
        Me.GroupBox1.Controls.Add(Me.tbIchrg)
        Me.GroupBox1.Controls.Add(Me.tbIbatt)
        Me.GroupBox1.Controls.Add(Me.tbVpack)
        Me.GroupBox1.Controls.Add(Me.tbDv)
        Me.GroupBox1.Controls.Add(Me.tbSOC)
        Me.GroupBox1.Controls.Add(Me.tbAmpHr)
        Me.GroupBox1.Controls.Add(Me.tbKWhr)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(372, 446)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PARAMETERS"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 233
        Me.Label2.Text = "State:"
        '
        'tbState
        '
        Me.tbState.BackColor = System.Drawing.Color.White
        Me.tbState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbState.Location = New System.Drawing.Point(119, 67)
        Me.tbState.Name = "tbState"
        Me.tbState.ReadOnly = True
        Me.tbState.Size = New System.Drawing.Size(60, 21)
        Me.tbState.TabIndex = 232
        Me.tbState.TabStop = False
        '
        'lblDrive
        '
        Me.lblDrive.BackColor = System.Drawing.Color.Black
        Me.lblDrive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDrive.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrive.ForeColor = System.Drawing.Color.Honeydew
        Me.lblDrive.Location = New System.Drawing.Point(250, 22)
        Me.lblDrive.Name = "lblDrive"
        Me.lblDrive.Size = New System.Drawing.Size(117, 25)
        Me.lblDrive.TabIndex = 231
        Me.lblDrive.Text = "DRIVE"
        Me.lblDrive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIdle
        '
        Me.lblIdle.BackColor = System.Drawing.Color.Black
        Me.lblIdle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIdle.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdle.ForeColor = System.Drawing.Color.Lime
        Me.lblIdle.Location = New System.Drawing.Point(128, 22)
        Me.lblIdle.Name = "lblIdle"
        Me.lblIdle.Size = New System.Drawing.Size(117, 25)
        Me.lblIdle.TabIndex = 230
        Me.lblIdle.Text = "IDLE"
        Me.lblIdle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCharge
        '
        Me.lblCharge.BackColor = System.Drawing.Color.Black
        Me.lblCharge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCharge.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharge.ForeColor = System.Drawing.Color.Honeydew
        Me.lblCharge.Location = New System.Drawing.Point(6, 22)
        Me.lblCharge.Name = "lblCharge"
        Me.lblCharge.Size = New System.Drawing.Size(117, 25)
        Me.lblCharge.TabIndex = 229
        Me.lblCharge.Text = "CHARGE"
        Me.lblCharge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbMotorPower
        '
        Me.tbMotorPower.BackColor = System.Drawing.Color.White
        Me.tbMotorPower.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMotorPower.Location = New System.Drawing.Point(306, 419)
        Me.tbMotorPower.Name = "tbMotorPower"
        Me.tbMotorPower.ReadOnly = True
        Me.tbMotorPower.Size = New System.Drawing.Size(60, 21)
        Me.tbMotorPower.TabIndex = 218
        Me.tbMotorPower.TabStop = False
        '
        'tbThrottle
        '
        Me.tbThrottle.BackColor = System.Drawing.Color.White
        Me.tbThrottle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbThrottle.Location = New System.Drawing.Point(306, 375)
        Me.tbThrottle.Name = "tbThrottle"
        Me.tbThrottle.ReadOnly = True
        Me.tbThrottle.Size = New System.Drawing.Size(60, 21)
        Me.tbThrottle.TabIndex = 216
        Me.tbThrottle.TabStop = False
        '
        'tbBrake
        '
        Me.tbBrake.BackColor = System.Drawing.Color.White
        Me.tbBrake.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBrake.Location = New System.Drawing.Point(306, 397)
        Me.tbBrake.Name = "tbBrake"
        Me.tbBrake.ReadOnly = True
        Me.tbBrake.Size = New System.Drawing.Size(60, 21)
        Me.tbBrake.TabIndex = 217
        Me.tbBrake.TabStop = False
        '
        'tbVarm
        '
        Me.tbVarm.BackColor = System.Drawing.Color.White
        Me.tbVarm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVarm.Location = New System.Drawing.Point(306, 265)
        Me.tbVarm.Name = "tbVarm"
        Me.tbVarm.ReadOnly = True
        Me.tbVarm.Size = New System.Drawing.Size(60, 21)
        Me.tbVarm.TabIndex = 211
        Me.tbVarm.TabStop = False
        '
        'tbIarm
        '
        Me.tbIarm.BackColor = System.Drawing.Color.White
        Me.tbIarm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIarm.Location = New System.Drawing.Point(306, 287)
        Me.tbIarm.Name = "tbIarm"
        Me.tbIarm.ReadOnly = True
        Me.tbIarm.Size = New System.Drawing.Size(60, 21)
        Me.tbIarm.TabIndex = 212
        Me.tbIarm.TabStop = False
        '
        'lblThrottle
        '
        Me.lblThrottle.AutoSize = True
        Me.lblThrottle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThrottle.Location = New System.Drawing.Point(192, 378)
        Me.lblThrottle.Name = "lblThrottle"
        Me.lblThrottle.Size = New System.Drawing.Size(71, 13)
        Me.lblThrottle.TabIndex = 225
        Me.lblThrottle.Text = "Throttle (%):"
        '
        'tbVfld
        '
        Me.tbVfld.BackColor = System.Drawing.Color.White
        Me.tbVfld.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVfld.Location = New System.Drawing.Point(306, 309)
        Me.tbVfld.Name = "tbVfld"
        Me.tbVfld.ReadOnly = True
        Me.tbVfld.Size = New System.Drawing.Size(60, 21)
        Me.tbVfld.TabIndex = 213
        Me.tbVfld.TabStop = False
        '
        'lblMotorPower
        '
        Me.lblMotorPower.AutoSize = True
        Me.lblMotorPower.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotorPower.Location = New System.Drawing.Point(192, 422)
        Me.lblMotorPower.Name = "lblMotorPower"
        Me.lblMotorPower.Size = New System.Drawing.Size(99, 13)
        Me.lblMotorPower.TabIndex = 226
        Me.lblMotorPower.Text = "Motor Power (KW):"
        '
        'tbIfld
        '
        Me.tbIfld.BackColor = System.Drawing.Color.White
        Me.tbIfld.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIfld.Location = New System.Drawing.Point(306, 331)
        Me.tbIfld.Name = "tbIfld"
        Me.tbIfld.ReadOnly = True
        Me.tbIfld.Size = New System.Drawing.Size(60, 21)
        Me.tbIfld.TabIndex = 214
        Me.tbIfld.TabStop = False
        '
        'lblBrake
        '
        Me.lblBrake.AutoSize = True
        Me.lblBrake.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrake.Location = New System.Drawing.Point(192, 400)
        Me.lblBrake.Name = "lblBrake"
        Me.lblBrake.Size = New System.Drawing.Size(60, 13)
        Me.lblBrake.TabIndex = 224
        Me.lblBrake.Text = "Brake (%):"
        '
        'tbSpeed
        '
        Me.tbSpeed.BackColor = System.Drawing.Color.White
        Me.tbSpeed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSpeed.Location = New System.Drawing.Point(306, 353)
        Me.tbSpeed.Name = "tbSpeed"
        Me.tbSpeed.ReadOnly = True
        Me.tbSpeed.Size = New System.Drawing.Size(60, 21)
        Me.tbSpeed.TabIndex = 215
        Me.tbSpeed.TabStop = False
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeed.Location = New System.Drawing.Point(192, 356)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(76, 13)
        Me.lblSpeed.TabIndex = 223
        Me.lblSpeed.Text = "Speed (Km/h):"
        '
        'lblVarm
        '
        Me.lblVarm.AutoSize = True
        Me.lblVarm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVarm.Location = New System.Drawing.Point(192, 268)
        Me.lblVarm.Name = "lblVarm"
        Me.lblVarm.Size = New System.Drawing.Size(52, 13)
        Me.lblVarm.TabIndex = 219
        Me.lblVarm.Text = "Varm (V):"
        '
        'lblIfld
        '
        Me.lblIfld.AutoSize = True
        Me.lblIfld.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIfld.Location = New System.Drawing.Point(192, 334)
        Me.lblIfld.Name = "lblIfld"
        Me.lblIfld.Size = New System.Drawing.Size(45, 13)
        Me.lblIfld.TabIndex = 222
        Me.lblIfld.Text = "Ifld (A):"
        '
        'lblIarm
        '
        Me.lblIarm.AutoSize = True
        Me.lblIarm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIarm.Location = New System.Drawing.Point(192, 290)
        Me.lblIarm.Name = "lblIarm"
        Me.lblIarm.Size = New System.Drawing.Size(50, 13)
        Me.lblIarm.TabIndex = 220
        Me.lblIarm.Text = "Iarm (V):"
        '
        'lblVfld
        '
        Me.lblVfld.AutoSize = True
        Me.lblVfld.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVfld.Location = New System.Drawing.Point(192, 312)
        Me.lblVfld.Name = "lblVfld"
        Me.lblVfld.Size = New System.Drawing.Size(46, 13)
        Me.lblVfld.TabIndex = 221
        Me.lblVfld.Text = "Vfld (V):"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(192, 224)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 13)
        Me.Label18.TabIndex = 210
        Me.Label18.Text = "BV8 (V):"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(192, 202)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 209
        Me.Label17.Text = "BV7 (V):"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(192, 180)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 13)
        Me.Label16.TabIndex = 208
        Me.Label16.Text = "BV6 (V):"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(192, 158)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 13)
        Me.Label15.TabIndex = 207
        Me.Label15.Text = "BV5 (V):"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(192, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 206
        Me.Label14.Text = "BV4 (V):"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(192, 114)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 205
        Me.Label13.Text = "BV3 (V):"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(192, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 204
        Me.Label12.Text = "BV2 (V):"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(192, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 203
        Me.Label11.Text = "BV1 (V):"
        '
        'tbBV8
        '
        Me.tbBV8.BackColor = System.Drawing.Color.White
        Me.tbBV8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBV8.Location = New System.Drawing.Point(306, 221)
        Me.tbBV8.Name = "tbBV8"
        Me.tbBV8.ReadOnly = True
        Me.tbBV8.Size = New System.Drawing.Size(60, 21)
        Me.tbBV8.TabIndex = 202
        Me.tbBV8.TabStop = False
        '
        'tbBV1
        '
        Me.tbBV1.BackColor = System.Drawing.Color.White
        Me.tbBV1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBV1.Location = New System.Drawing.Point(306, 67)
        Me.tbBV1.Name = "tbBV1"
        Me.tbBV1.ReadOnly = True
        Me.tbBV1.Size = New System.Drawing.Size(60, 21)
        Me.tbBV1.TabIndex = 195
        Me.tbBV1.TabStop = False
        '
        'tbBV2
        '
        Me.tbBV2.BackColor = System.Drawing.Color.White
        Me.tbBV2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBV2.Location = New System.Drawing.Point(306, 89)
        Me.tbBV2.Name = "tbBV2"
        Me.tbBV2.ReadOnly = True
        Me.tbBV2.Size = New System.Drawing.Size(60, 21)
        Me.tbBV2.TabIndex = 196
        Me.tbBV2.TabStop = False
        '
        'tbBV7
        '
        Me.tbBV7.BackColor = System.Drawing.Color.White
        Me.tbBV7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBV7.Location = New System.Drawing.Point(306, 199)
        Me.tbBV7.Name = "tbBV7"
        Me.tbBV7.ReadOnly = True
        Me.tbBV7.Size = New System.Drawing.Size(60, 21)
        Me.tbBV7.TabIndex = 201
        Me.tbBV7.TabStop = False
        '
        'tbBV3
        '
        Me.tbBV3.BackColor = System.Drawing.Color.White
        Me.tbBV3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBV3.Location = New System.Drawing.Point(306, 111)
        Me.tbBV3.Name = "tbBV3"
        Me.tbBV3.ReadOnly = True
        Me.tbBV3.Size = New System.Drawing.Size(60, 21)
        Me.tbBV3.TabIndex = 197
        Me.tbBV3.TabStop = False
        '
        'tbBV4
        '
        Me.tbBV4.BackColor = System.Drawing.Color.White
        Me.tbBV4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBV4.Location = New System.Drawing.Point(306, 133)
        Me.tbBV4.Name = "tbBV4"
        Me.tbBV4.ReadOnly = True
        Me.tbBV4.Size = New System.Drawing.Size(60, 21)
        Me.tbBV4.TabIndex = 198
        Me.tbBV4.TabStop = False
        '
        'tbBV6
        '
        Me.tbBV6.BackColor = System.Drawing.Color.White
        Me.tbBV6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBV6.Location = New System.Drawing.Point(306, 177)
        Me.tbBV6.Name = "tbBV6"
        Me.tbBV6.ReadOnly = True
        Me.tbBV6.Size = New System.Drawing.Size(60, 21)
        Me.tbBV6.TabIndex = 200
        Me.tbBV6.TabStop = False
        '
        'tbBV5
        '
        Me.tbBV5.BackColor = System.Drawing.Color.White
        Me.tbBV5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBV5.Location = New System.Drawing.Point(306, 155)
        Me.tbBV5.Name = "tbBV5"
        Me.tbBV5.ReadOnly = True
        Me.tbBV5.Size = New System.Drawing.Size(60, 21)
        Me.tbBV5.TabIndex = 199
        Me.tbBV5.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 164
        Me.Label1.Text = "Cycle:"
        '
        'tbCycle
        '
        Me.tbCycle.BackColor = System.Drawing.Color.White
        Me.tbCycle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCycle.Location = New System.Drawing.Point(119, 111)
        Me.tbCycle.Name = "tbCycle"
        Me.tbCycle.ReadOnly = True
        Me.tbCycle.Size = New System.Drawing.Size(60, 21)
        Me.tbCycle.TabIndex = 163
        Me.tbCycle.TabStop = False
        '
        'tbEstdSOC
        '
        Me.tbEstdSOC.BackColor = System.Drawing.Color.White
        Me.tbEstdSOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbEstdSOC.Location = New System.Drawing.Point(306, 243)
        Me.tbEstdSOC.Name = "tbEstdSOC"
        Me.tbEstdSOC.ReadOnly = True
        Me.tbEstdSOC.Size = New System.Drawing.Size(60, 21)
        Me.tbEstdSOC.TabIndex = 147
        Me.tbEstdSOC.TabStop = False
        '
        'lblEstdSOC
        '
        Me.lblEstdSOC.AutoSize = True
        Me.lblEstdSOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstdSOC.Location = New System.Drawing.Point(192, 246)
        Me.lblEstdSOC.Name = "lblEstdSOC"
        Me.lblEstdSOC.Size = New System.Drawing.Size(78, 13)
        Me.lblEstdSOC.TabIndex = 162
        Me.lblEstdSOC.Text = "Estd SOC (%):"
        '
        'lblFanTTL
        '
        Me.lblFanTTL.AutoSize = True
        Me.lblFanTTL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFanTTL.Location = New System.Drawing.Point(5, 422)
        Me.lblFanTTL.Name = "lblFanTTL"
        Me.lblFanTTL.Size = New System.Drawing.Size(49, 13)
        Me.lblFanTTL.TabIndex = 161
        Me.lblFanTTL.Text = "Fan TTL:"
        '
        'lblVprog
        '
        Me.lblVprog.AutoSize = True
        Me.lblVprog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVprog.Location = New System.Drawing.Point(5, 400)
        Me.lblVprog.Name = "lblVprog"
        Me.lblVprog.Size = New System.Drawing.Size(56, 13)
        Me.lblVprog.TabIndex = 160
        Me.lblVprog.Text = "Vprog (V):"
        '
        'lblIprog
        '
        Me.lblIprog.AutoSize = True
        Me.lblIprog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIprog.Location = New System.Drawing.Point(5, 378)
        Me.lblIprog.Name = "lblIprog"
        Me.lblIprog.Size = New System.Drawing.Size(55, 13)
        Me.lblIprog.TabIndex = 159
        Me.lblIprog.Text = "Iprog (A):"
        '
        'lblTcont
        '
        Me.lblTcont.AutoSize = True
        Me.lblTcont.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTcont.Location = New System.Drawing.Point(5, 356)
        Me.lblTcont.Name = "lblTcont"
        Me.lblTcont.Size = New System.Drawing.Size(61, 13)
        Me.lblTcont.TabIndex = 158
        Me.lblTcont.Text = "Tcont (ºC):"
        '
        'lblTmot
        '
        Me.lblTmot.AutoSize = True
        Me.lblTmot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTmot.Location = New System.Drawing.Point(5, 334)
        Me.lblTmot.Name = "lblTmot"
        Me.lblTmot.Size = New System.Drawing.Size(58, 13)
        Me.lblTmot.TabIndex = 157
        Me.lblTmot.Text = "Tmot (ºC):"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(5, 312)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 13)
        Me.Label20.TabIndex = 156
        Me.Label20.Text = "Tchrg (ºC):"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(5, 290)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.TabIndex = 155
        Me.Label19.Text = "Tbatt (ºC):"
        '
        'tbFanTTL
        '
        Me.tbFanTTL.BackColor = System.Drawing.Color.White
        Me.tbFanTTL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFanTTL.Location = New System.Drawing.Point(119, 419)
        Me.tbFanTTL.Name = "tbFanTTL"
        Me.tbFanTTL.ReadOnly = True
        Me.tbFanTTL.Size = New System.Drawing.Size(60, 21)
        Me.tbFanTTL.TabIndex = 154
        Me.tbFanTTL.TabStop = False
        '
        'tbVprog
        '
        Me.tbVprog.BackColor = System.Drawing.Color.White
        Me.tbVprog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVprog.Location = New System.Drawing.Point(119, 397)
        Me.tbVprog.Name = "tbVprog"
        Me.tbVprog.ReadOnly = True
        Me.tbVprog.Size = New System.Drawing.Size(60, 21)
        Me.tbVprog.TabIndex = 153
        Me.tbVprog.TabStop = False
        '
        'tbIprog
        '
        Me.tbIprog.BackColor = System.Drawing.Color.White
        Me.tbIprog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIprog.Location = New System.Drawing.Point(119, 375)
        Me.tbIprog.Name = "tbIprog"
        Me.tbIprog.ReadOnly = True
        Me.tbIprog.Size = New System.Drawing.Size(60, 21)
        Me.tbIprog.TabIndex = 152
        Me.tbIprog.TabStop = False
        '
        'tbTcont
        '
        Me.tbTcont.BackColor = System.Drawing.Color.White
        Me.tbTcont.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTcont.Location = New System.Drawing.Point(119, 353)
        Me.tbTcont.Name = "tbTcont"
        Me.tbTcont.ReadOnly = True
        Me.tbTcont.Size = New System.Drawing.Size(60, 21)
        Me.tbTcont.TabIndex = 151
        Me.tbTcont.TabStop = False
        '
        'tbTmot
        '
        Me.tbTmot.BackColor = System.Drawing.Color.White
        Me.tbTmot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTmot.Location = New System.Drawing.Point(119, 331)
        Me.tbTmot.Name = "tbTmot"
        Me.tbTmot.ReadOnly = True
        Me.tbTmot.Size = New System.Drawing.Size(60, 21)
        Me.tbTmot.TabIndex = 150
        Me.tbTmot.TabStop = False
        '
        'tbTchrg
        '
        Me.tbTchrg.BackColor = System.Drawing.Color.White
        Me.tbTchrg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTchrg.Location = New System.Drawing.Point(119, 309)
        Me.tbTchrg.Name = "tbTchrg"
        Me.tbTchrg.ReadOnly = True
        Me.tbTchrg.Size = New System.Drawing.Size(60, 21)
        Me.tbTchrg.TabIndex = 149
        Me.tbTchrg.TabStop = False
        '
        'tbTbatt
        '
        Me.tbTbatt.BackColor = System.Drawing.Color.White
        Me.tbTbatt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTbatt.Location = New System.Drawing.Point(119, 287)
        Me.tbTbatt.Name = "tbTbatt"
        Me.tbTbatt.ReadOnly = True
        Me.tbTbatt.Size = New System.Drawing.Size(60, 21)
        Me.tbTbatt.TabIndex = 148
        Me.tbTbatt.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 268)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 130
        Me.Label10.Text = "KWhr:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 246)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "AmpHr:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 224)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 128
        Me.Label8.Text = "SOC (%):"
        '
        'lblDv
        '
        Me.lblDv.AutoSize = True
        Me.lblDv.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDv.Location = New System.Drawing.Point(5, 202)
        Me.lblDv.Name = "lblDv"
        Me.lblDv.Size = New System.Drawing.Size(24, 13)
        Me.lblDv.TabIndex = 127
        Me.lblDv.Text = "Dv:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "Vpack (V):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Ibatt (A):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 124
        Me.Label4.Text = "Ichrg (A):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "Time:"
        '
        'tbTime
        '
        Me.tbTime.BackColor = System.Drawing.Color.White
        Me.tbTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTime.Location = New System.Drawing.Point(119, 89)
        Me.tbTime.Name = "tbTime"
        Me.tbTime.ReadOnly = True
        Me.tbTime.Size = New System.Drawing.Size(60, 21)
        Me.tbTime.TabIndex = 115
        Me.tbTime.TabStop = False
        '
        'tbIchrg
        '
        Me.tbIchrg.BackColor = System.Drawing.Color.White
        Me.tbIchrg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIchrg.Location = New System.Drawing.Point(119, 133)
        Me.tbIchrg.Name = "tbIchrg"
        Me.tbIchrg.ReadOnly = True
        Me.tbIchrg.Size = New System.Drawing.Size(60, 21)
        Me.tbIchrg.TabIndex = 116
        Me.tbIchrg.TabStop = False
        '
        'tbIbatt
        '
        Me.tbIbatt.BackColor = System.Drawing.Color.White
        Me.tbIbatt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIbatt.Location = New System.Drawing.Point(119, 155)
        Me.tbIbatt.Name = "tbIbatt"
        Me.tbIbatt.ReadOnly = True
        Me.tbIbatt.Size = New System.Drawing.Size(60, 21)
        Me.tbIbatt.TabIndex = 117
        Me.tbIbatt.TabStop = False
        '
        'tbVpack
        '
        Me.tbVpack.BackColor = System.Drawing.Color.White
        Me.tbVpack.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVpack.Location = New System.Drawing.Point(119, 177)
        Me.tbVpack.Name = "tbVpack"
        Me.tbVpack.ReadOnly = True
        Me.tbVpack.Size = New System.Drawing.Size(60, 21)
        Me.tbVpack.TabIndex = 118
        Me.tbVpack.TabStop = False
        '
        'tbDv
        '
        Me.tbDv.BackColor = System.Drawing.Color.White
        Me.tbDv.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDv.Location = New System.Drawing.Point(119, 199)
        Me.tbDv.Name = "tbDv"
        Me.tbDv.ReadOnly = True
        Me.tbDv.Size = New System.Drawing.Size(60, 21)
        Me.tbDv.TabIndex = 122
        Me.tbDv.TabStop = False
        '
        'tbSOC
        '
        Me.tbSOC.BackColor = System.Drawing.Color.White
        Me.tbSOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSOC.Location = New System.Drawing.Point(119, 221)
        Me.tbSOC.Name = "tbSOC"
        Me.tbSOC.ReadOnly = True
        Me.tbSOC.Size = New System.Drawing.Size(60, 21)
        Me.tbSOC.TabIndex = 119
        Me.tbSOC.TabStop = False
        '
        'tbAmpHr
        '
        Me.tbAmpHr.BackColor = System.Drawing.Color.White
        Me.tbAmpHr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAmpHr.Location = New System.Drawing.Point(119, 243)
        Me.tbAmpHr.Name = "tbAmpHr"
        Me.tbAmpHr.ReadOnly = True
        Me.tbAmpHr.Size = New System.Drawing.Size(60, 21)
        Me.tbAmpHr.TabIndex = 120
        Me.tbAmpHr.TabStop = False
        '
        'tbKWhr
        '
        Me.tbKWhr.BackColor = System.Drawing.Color.White
        Me.tbKWhr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbKWhr.Location = New System.Drawing.Point(119, 265)
        Me.tbKWhr.Name = "tbKWhr"
        Me.tbKWhr.ReadOnly = True
        Me.tbKWhr.Size = New System.Drawing.Size(60, 21)
        Me.tbKWhr.TabIndex = 121
        Me.tbKWhr.TabStop = False
        '
        'tpCalibration
        '
        Me.tpCalibration.BackColor = System.Drawing.SystemColors.Control
        Me.tpCalibration.Controls.Add(Me.lblCal17)
        Me.tpCalibration.Controls.Add(Me.tbCalib17)
        Me.tpCalibration.Controls.Add(Me.lblCal16)
        Me.tpCalibration.Controls.Add(Me.lblCal15)
        Me.tpCalibration.Controls.Add(Me.lblCal14)
        Me.tpCalibration.Controls.Add(Me.lblCal13)
        Me.tpCalibration.Controls.Add(Me.lblCal12)
        Me.tpCalibration.Controls.Add(Me.lblCal11)
        Me.tpCalibration.Controls.Add(Me.lblCal10)
        Me.tpCalibration.Controls.Add(Me.lblCal9)
        Me.tpCalibration.Controls.Add(Me.tbCalib12)
        Me.tpCalibration.Controls.Add(Me.tbCalib16)
        Me.tpCalibration.Controls.Add(Me.tbCalib9)
        Me.tpCalibration.Controls.Add(Me.tbCalib15)
        Me.tpCalibration.Controls.Add(Me.tbCalib14)
        Me.tpCalibration.Controls.Add(Me.tbCalib13)
        Me.tpCalibration.Controls.Add(Me.tbCalib11)
        Me.tpCalibration.Controls.Add(Me.tbCalib10)
        Me.tpCalibration.Controls.Add(Me.lblCal8)
        Me.tpCalibration.Controls.Add(Me.lblCal7)
        Me.tpCalibration.Controls.Add(Me.lblCal6)
        Me.tpCalibration.Controls.Add(Me.lblCal5)
        Me.tpCalibration.Controls.Add(Me.lblCal4)
        Me.tpCalibration.Controls.Add(Me.lblCal3)
        Me.tpCalibration.Controls.Add(Me.lblCal2)
        Me.tpCalibration.Controls.Add(Me.lblCal1)
        Me.tpCalibration.Controls.Add(Me.tbCalib4)
        Me.tpCalibration.Controls.Add(Me.tbCalib8)
        Me.tpCalibration.Controls.Add(Me.tbCalib1)
        Me.tpCalibration.Controls.Add(Me.tbCalib7)
        Me.tpCalibration.Controls.Add(Me.tbCalib6)
        Me.tpCalibration.Controls.Add(Me.tbCalib5)
        Me.tpCalibration.Controls.Add(Me.tbCalib3)
        Me.tpCalibration.Controls.Add(Me.tbCalib2)
        Me.tpCalibration.Location = New System.Drawing.Point(4, 22)
        Me.tpCalibration.Name = "tpCalibration"
        Me.tpCalibration.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCalibration.Size = New System.Drawing.Size(784, 455)
        Me.tpCalibration.TabIndex = 2
        Me.tpCalibration.Text = "Calibration"
        '
        'lblCal17
        '
        Me.lblCal17.AutoSize = True
        Me.lblCal17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal17.Location = New System.Drawing.Point(332, 308)
        Me.lblCal17.Name = "lblCal17"
        Me.lblCal17.Size = New System.Drawing.Size(159, 13)
        Me.lblCal17.TabIndex = 161
        Me.lblCal17.Text = "Over Voltage Shutdown Factor:"
        '
        'tbCalib17
        '
        Me.tbCalib17.BackColor = System.Drawing.Color.White
        Me.tbCalib17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib17.Location = New System.Drawing.Point(525, 305)
        Me.tbCalib17.MaxLength = 5
        Me.tbCalib17.Name = "tbCalib17"
        Me.tbCalib17.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib17.TabIndex = 144
        '
        'lblCal16
        '
        Me.lblCal16.AutoSize = True
        Me.lblCal16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal16.Location = New System.Drawing.Point(332, 286)
        Me.lblCal16.Name = "lblCal16"
        Me.lblCal16.Size = New System.Drawing.Size(83, 13)
        Me.lblCal16.TabIndex = 160
        Me.lblCal16.Text = "Dv (Ch)  factor:"
        '
        'lblCal15
        '
        Me.lblCal15.AutoSize = True
        Me.lblCal15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal15.Location = New System.Drawing.Point(332, 264)
        Me.lblCal15.Name = "lblCal15"
        Me.lblCal15.Size = New System.Drawing.Size(78, 13)
        Me.lblCal15.TabIndex = 159
        Me.lblCal15.Text = "Dv (Dr) factor:"
        '
        'lblCal14
        '
        Me.lblCal14.AutoSize = True
        Me.lblCal14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal14.Location = New System.Drawing.Point(332, 242)
        Me.lblCal14.Name = "lblCal14"
        Me.lblCal14.Size = New System.Drawing.Size(69, 13)
        Me.lblCal14.TabIndex = 158
        Me.lblCal14.Text = "Iprog factor:"
        '
        'lblCal13
        '
        Me.lblCal13.AutoSize = True
        Me.lblCal13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal13.Location = New System.Drawing.Point(332, 220)
        Me.lblCal13.Name = "lblCal13"
        Me.lblCal13.Size = New System.Drawing.Size(67, 13)
        Me.lblCal13.TabIndex = 157
        Me.lblCal13.Text = "Tmot factor:"
        '
        'lblCal12
        '
        Me.lblCal12.AutoSize = True
        Me.lblCal12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal12.Location = New System.Drawing.Point(332, 198)
        Me.lblCal12.Name = "lblCal12"
        Me.lblCal12.Size = New System.Drawing.Size(181, 13)
        Me.lblCal12.TabIndex = 156
        Me.lblCal12.Text = "Battery Shunt Offset factor (BSOS):"
        '
        'lblCal11
        '
        Me.lblCal11.AutoSize = True
        Me.lblCal11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal11.Location = New System.Drawing.Point(332, 176)
        Me.lblCal11.Name = "lblCal11"
        Me.lblCal11.Size = New System.Drawing.Size(133, 13)
        Me.lblCal11.TabIndex = 155
        Me.lblCal11.Text = "Battery Shunt factor (BS):"
        '
        'lblCal10
        '
        Me.lblCal10.AutoSize = True
        Me.lblCal10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal10.Location = New System.Drawing.Point(332, 154)
        Me.lblCal10.Name = "lblCal10"
        Me.lblCal10.Size = New System.Drawing.Size(150, 13)
        Me.lblCal10.TabIndex = 154
        Me.lblCal10.Text = "Charger dVdT check (in mins):"
        '
        'lblCal9
        '
        Me.lblCal9.AutoSize = True
        Me.lblCal9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal9.Location = New System.Drawing.Point(332, 132)
        Me.lblCal9.Name = "lblCal9"
        Me.lblCal9.Size = New System.Drawing.Size(64, 13)
        Me.lblCal9.TabIndex = 153
        Me.lblCal9.Text = "SOC factor:"
        '
        'tbCalib12
        '
        Me.tbCalib12.BackColor = System.Drawing.Color.White
        Me.tbCalib12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib12.Location = New System.Drawing.Point(525, 195)
        Me.tbCalib12.MaxLength = 5
        Me.tbCalib12.Name = "tbCalib12"
        Me.tbCalib12.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib12.TabIndex = 139
        Me.tbCalib12.Text = "65535"
        '
        'tbCalib16
        '
        Me.tbCalib16.BackColor = System.Drawing.Color.White
        Me.tbCalib16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib16.Location = New System.Drawing.Point(525, 283)
        Me.tbCalib16.MaxLength = 5
        Me.tbCalib16.Name = "tbCalib16"
        Me.tbCalib16.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib16.TabIndex = 143
        Me.tbCalib16.Text = "65535"
        '
        'tbCalib9
        '
        Me.tbCalib9.BackColor = System.Drawing.Color.White
        Me.tbCalib9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib9.Location = New System.Drawing.Point(525, 129)
        Me.tbCalib9.MaxLength = 5
        Me.tbCalib9.Name = "tbCalib9"
        Me.tbCalib9.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib9.TabIndex = 136
        Me.tbCalib9.Text = "65535"
        '
        'tbCalib15
        '
        Me.tbCalib15.BackColor = System.Drawing.Color.White
        Me.tbCalib15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib15.Location = New System.Drawing.Point(525, 261)
        Me.tbCalib15.MaxLength = 5
        Me.tbCalib15.Name = "tbCalib15"
        Me.tbCalib15.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib15.TabIndex = 142
        Me.tbCalib15.Text = "65535"
        '
        'tbCalib14
        '
        Me.tbCalib14.BackColor = System.Drawing.Color.White
        Me.tbCalib14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib14.Location = New System.Drawing.Point(525, 239)
        Me.tbCalib14.MaxLength = 5
        Me.tbCalib14.Name = "tbCalib14"
        Me.tbCalib14.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib14.TabIndex = 141
        Me.tbCalib14.Text = "65535"
        '
        'tbCalib13
        '
        Me.tbCalib13.BackColor = System.Drawing.Color.White
        Me.tbCalib13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib13.Location = New System.Drawing.Point(525, 217)
        Me.tbCalib13.MaxLength = 5
        Me.tbCalib13.Name = "tbCalib13"
        Me.tbCalib13.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib13.TabIndex = 140
        Me.tbCalib13.Text = "65535"
        '
        'tbCalib11
        '
        Me.tbCalib11.BackColor = System.Drawing.Color.White
        Me.tbCalib11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib11.Location = New System.Drawing.Point(525, 173)
        Me.tbCalib11.MaxLength = 5
        Me.tbCalib11.Name = "tbCalib11"
        Me.tbCalib11.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib11.TabIndex = 138
        Me.tbCalib11.Text = "65535"
        '
        'tbCalib10
        '
        Me.tbCalib10.BackColor = System.Drawing.Color.White
        Me.tbCalib10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib10.Location = New System.Drawing.Point(525, 151)
        Me.tbCalib10.MaxLength = 5
        Me.tbCalib10.Name = "tbCalib10"
        Me.tbCalib10.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib10.TabIndex = 137
        Me.tbCalib10.Text = "65535"
        '
        'lblCal8
        '
        Me.lblCal8.AutoSize = True
        Me.lblCal8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal8.Location = New System.Drawing.Point(199, 286)
        Me.lblCal8.Name = "lblCal8"
        Me.lblCal8.Size = New System.Drawing.Size(61, 13)
        Me.lblCal8.TabIndex = 152
        Me.lblCal8.Text = "BV8 factor:"
        '
        'lblCal7
        '
        Me.lblCal7.AutoSize = True
        Me.lblCal7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal7.Location = New System.Drawing.Point(199, 264)
        Me.lblCal7.Name = "lblCal7"
        Me.lblCal7.Size = New System.Drawing.Size(61, 13)
        Me.lblCal7.TabIndex = 151
        Me.lblCal7.Text = "BV7 factor:"
        '
        'lblCal6
        '
        Me.lblCal6.AutoSize = True
        Me.lblCal6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal6.Location = New System.Drawing.Point(199, 242)
        Me.lblCal6.Name = "lblCal6"
        Me.lblCal6.Size = New System.Drawing.Size(61, 13)
        Me.lblCal6.TabIndex = 150
        Me.lblCal6.Text = "BV6 factor:"
        '
        'lblCal5
        '
        Me.lblCal5.AutoSize = True
        Me.lblCal5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal5.Location = New System.Drawing.Point(199, 220)
        Me.lblCal5.Name = "lblCal5"
        Me.lblCal5.Size = New System.Drawing.Size(61, 13)
        Me.lblCal5.TabIndex = 149
        Me.lblCal5.Text = "BV5 factor:"
        '
        'lblCal4
        '
        Me.lblCal4.AutoSize = True
        Me.lblCal4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal4.Location = New System.Drawing.Point(199, 198)
        Me.lblCal4.Name = "lblCal4"
        Me.lblCal4.Size = New System.Drawing.Size(61, 13)
        Me.lblCal4.TabIndex = 148
        Me.lblCal4.Text = "BV4 factor:"
        '
        'lblCal3
        '
        Me.lblCal3.AutoSize = True
        Me.lblCal3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal3.Location = New System.Drawing.Point(199, 176)
        Me.lblCal3.Name = "lblCal3"
        Me.lblCal3.Size = New System.Drawing.Size(61, 13)
        Me.lblCal3.TabIndex = 147
        Me.lblCal3.Text = "BV3 factor:"
        '
        'lblCal2
        '
        Me.lblCal2.AutoSize = True
        Me.lblCal2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal2.Location = New System.Drawing.Point(199, 154)
        Me.lblCal2.Name = "lblCal2"
        Me.lblCal2.Size = New System.Drawing.Size(61, 13)
        Me.lblCal2.TabIndex = 146
        Me.lblCal2.Text = "BV2 factor:"
        '
        'lblCal1
        '
        Me.lblCal1.AutoSize = True
        Me.lblCal1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCal1.Location = New System.Drawing.Point(199, 132)
        Me.lblCal1.Name = "lblCal1"
        Me.lblCal1.Size = New System.Drawing.Size(61, 13)
        Me.lblCal1.TabIndex = 145
        Me.lblCal1.Text = "BV1 factor:"
        '
        'tbCalib4
        '
        Me.tbCalib4.BackColor = System.Drawing.Color.White
        Me.tbCalib4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib4.Location = New System.Drawing.Point(266, 195)
        Me.tbCalib4.MaxLength = 5
        Me.tbCalib4.Name = "tbCalib4"
        Me.tbCalib4.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib4.TabIndex = 131
        '
        'tbCalib8
        '
        Me.tbCalib8.BackColor = System.Drawing.Color.White
        Me.tbCalib8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib8.Location = New System.Drawing.Point(266, 283)
        Me.tbCalib8.MaxLength = 5
        Me.tbCalib8.Name = "tbCalib8"
        Me.tbCalib8.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib8.TabIndex = 135
        '
        'tbCalib1
        '
        Me.tbCalib1.BackColor = System.Drawing.Color.White
        Me.tbCalib1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib1.Location = New System.Drawing.Point(266, 129)
        Me.tbCalib1.MaxLength = 5
        Me.tbCalib1.Name = "tbCalib1"
        Me.tbCalib1.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib1.TabIndex = 128
        Me.tbCalib1.Text = "5555"
        '
        'tbCalib7
        '
        Me.tbCalib7.BackColor = System.Drawing.Color.White
        Me.tbCalib7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib7.Location = New System.Drawing.Point(266, 261)
        Me.tbCalib7.MaxLength = 5
        Me.tbCalib7.Name = "tbCalib7"
        Me.tbCalib7.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib7.TabIndex = 134
        '
        'tbCalib6
        '
        Me.tbCalib6.BackColor = System.Drawing.Color.White
        Me.tbCalib6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib6.Location = New System.Drawing.Point(266, 239)
        Me.tbCalib6.MaxLength = 5
        Me.tbCalib6.Name = "tbCalib6"
        Me.tbCalib6.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib6.TabIndex = 133
        '
        'tbCalib5
        '
        Me.tbCalib5.BackColor = System.Drawing.Color.White
        Me.tbCalib5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib5.Location = New System.Drawing.Point(266, 217)
        Me.tbCalib5.MaxLength = 5
        Me.tbCalib5.Name = "tbCalib5"
        Me.tbCalib5.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib5.TabIndex = 132
        '
        'tbCalib3
        '
        Me.tbCalib3.BackColor = System.Drawing.Color.White
        Me.tbCalib3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib3.Location = New System.Drawing.Point(266, 173)
        Me.tbCalib3.MaxLength = 5
        Me.tbCalib3.Name = "tbCalib3"
        Me.tbCalib3.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib3.TabIndex = 130
        '
        'tbCalib2
        '
        Me.tbCalib2.BackColor = System.Drawing.Color.White
        Me.tbCalib2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCalib2.Location = New System.Drawing.Point(266, 151)
        Me.tbCalib2.MaxLength = 5
        Me.tbCalib2.Name = "tbCalib2"
        Me.tbCalib2.Size = New System.Drawing.Size(60, 21)
        Me.tbCalib2.TabIndex = 129
        '
        'tpVehicleInformation
        '
        Me.tpVehicleInformation.BackColor = System.Drawing.SystemColors.Control
        Me.tpVehicleInformation.Controls.Add(Me.Label101)
        Me.tpVehicleInformation.Controls.Add(Me.tbSWVersion_Controller)
        Me.tpVehicleInformation.Controls.Add(Me.tbKms_LastService)
        Me.tpVehicleInformation.Controls.Add(Me.tbKms_BatteryPack4)
        Me.tpVehicleInformation.Controls.Add(Me.Label102)
        Me.tpVehicleInformation.Controls.Add(Me.Label104)
        Me.tpVehicleInformation.Controls.Add(Me.Label107)
        Me.tpVehicleInformation.Controls.Add(Me.tbKms_BatteryPack3)
        Me.tpVehicleInformation.Controls.Add(Me.Label110)
        Me.tpVehicleInformation.Controls.Add(Me.tbKms_BatteryPack2)
        Me.tpVehicleInformation.Controls.Add(Me.Label113)
        Me.tpVehicleInformation.Controls.Add(Me.tbKms_BatteryPack1)
        Me.tpVehicleInformation.Controls.Add(Me.Label115)
        Me.tpVehicleInformation.Controls.Add(Me.tbSWVersion_EMS)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_Charger)
        Me.tpVehicleInformation.Controls.Add(Me.Label100)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_LastService)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_BatteryPack4)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_BatteryPack1)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_BatteryPack3)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_BatteryPack2)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_EMS)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_Vehicle)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_Controller)
        Me.tpVehicleInformation.Controls.Add(Me.dtpDate_Motor)
        Me.tpVehicleInformation.Controls.Add(Me.Label103)
        Me.tpVehicleInformation.Controls.Add(Me.Label105)
        Me.tpVehicleInformation.Controls.Add(Me.Label108)
        Me.tpVehicleInformation.Controls.Add(Me.Label111)
        Me.tpVehicleInformation.Controls.Add(Me.Label114)
        Me.tpVehicleInformation.Controls.Add(Me.Label116)
        Me.tpVehicleInformation.Controls.Add(Me.Label117)
        Me.tpVehicleInformation.Controls.Add(Me.Label118)
        Me.tpVehicleInformation.Controls.Add(Me.Label119)
        Me.tpVehicleInformation.Controls.Add(Me.Label106)
        Me.tpVehicleInformation.Controls.Add(Me.Label109)
        Me.tpVehicleInformation.Controls.Add(Me.Label112)
        Me.tpVehicleInformation.Controls.Add(Me.Label120)
        Me.tpVehicleInformation.Controls.Add(Me.Label121)
        Me.tpVehicleInformation.Controls.Add(Me.Label122)
        Me.tpVehicleInformation.Controls.Add(Me.Label123)
        Me.tpVehicleInformation.Controls.Add(Me.Label128)
        Me.tpVehicleInformation.Controls.Add(Me.Label129)
        Me.tpVehicleInformation.Controls.Add(Me.tbBatteryPack4SerialNumber)
        Me.tpVehicleInformation.Controls.Add(Me.tbBatteryPack3SerialNumber)
        Me.tpVehicleInformation.Controls.Add(Me.tbBatteryPack2SerialNumber)
        Me.tpVehicleInformation.Controls.Add(Me.tbBatteryPack1SerialNumber)
        Me.tpVehicleInformation.Controls.Add(Me.tbChargerSerialNumber)
        Me.tpVehicleInformation.Controls.Add(Me.tbEMSSerialNumber)
        Me.tpVehicleInformation.Controls.Add(Me.tbControllerSerialNumber)
        Me.tpVehicleInformation.Controls.Add(Me.tbMotorSerialNumber)
        Me.tpVehicleInformation.Controls.Add(Me.tbVehicleSerialNumber)
        Me.tpVehicleInformation.Location = New System.Drawing.Point(4, 22)
        Me.tpVehicleInformation.Name = "tpVehicleInformation"
        Me.tpVehicleInformation.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVehicleInformation.Size = New System.Drawing.Size(784, 455)
        Me.tpVehicleInformation.TabIndex = 3
        Me.tpVehicleInformation.Text = "Vehicle Information"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(555, 165)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(65, 13)
        Me.Label101.TabIndex = 788
        Me.Label101.Text = "SW Version:"
        '
        'tbSWVersion_Controller
        '
        Me.tbSWVersion_Controller.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSWVersion_Controller.Location = New System.Drawing.Point(715, 163)
        Me.tbSWVersion_Controller.MaxLength = 6
        Me.tbSWVersion_Controller.Name = "tbSWVersion_Controller"
        Me.tbSWVersion_Controller.Size = New System.Drawing.Size(50, 21)
        Me.tbSWVersion_Controller.TabIndex = 743
        '
        'tbKms_LastService
        '
        Me.tbKms_LastService.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbKms_LastService.Location = New System.Drawing.Point(715, 317)
        Me.tbKms_LastService.MaxLength = 5
        Me.tbKms_LastService.Name = "tbKms_LastService"
        Me.tbKms_LastService.Size = New System.Drawing.Size(50, 21)
        Me.tbKms_LastService.TabIndex = 762
        Me.tbKms_LastService.Text = "65535"
        '
        'tbKms_BatteryPack4
        '
        Me.tbKms_BatteryPack4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbKms_BatteryPack4.Location = New System.Drawing.Point(715, 295)
        Me.tbKms_BatteryPack4.MaxLength = 5
        Me.tbKms_BatteryPack4.Name = "tbKms_BatteryPack4"
        Me.tbKms_BatteryPack4.Size = New System.Drawing.Size(50, 21)
        Me.tbKms_BatteryPack4.TabIndex = 760
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(555, 319)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(154, 13)
        Me.Label102.TabIndex = 787
        Me.Label102.Text = "Odometer (Km) at last service:"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(555, 298)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(122, 13)
        Me.Label104.TabIndex = 786
        Me.Label104.Text = "Km of Pack #4 installed:"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(555, 276)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(122, 13)
        Me.Label107.TabIndex = 785
        Me.Label107.Text = "Km of Pack #3 installed:"
        '
        'tbKms_BatteryPack3
        '
        Me.tbKms_BatteryPack3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbKms_BatteryPack3.Location = New System.Drawing.Point(715, 273)
        Me.tbKms_BatteryPack3.MaxLength = 5
        Me.tbKms_BatteryPack3.Name = "tbKms_BatteryPack3"
        Me.tbKms_BatteryPack3.Size = New System.Drawing.Size(50, 21)
        Me.tbKms_BatteryPack3.TabIndex = 757
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(555, 254)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(122, 13)
        Me.Label110.TabIndex = 784
        Me.Label110.Text = "Km of Pack #2 installed:"
        '
        'tbKms_BatteryPack2
        '
        Me.tbKms_BatteryPack2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbKms_BatteryPack2.Location = New System.Drawing.Point(715, 251)
        Me.tbKms_BatteryPack2.MaxLength = 5
        Me.tbKms_BatteryPack2.Name = "tbKms_BatteryPack2"
        Me.tbKms_BatteryPack2.Size = New System.Drawing.Size(50, 21)
        Me.tbKms_BatteryPack2.TabIndex = 754
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(555, 232)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(122, 13)
        Me.Label113.TabIndex = 783
        Me.Label113.Text = "Km of Pack #1 installed:"
        '
        'tbKms_BatteryPack1
        '
        Me.tbKms_BatteryPack1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbKms_BatteryPack1.Location = New System.Drawing.Point(715, 229)
        Me.tbKms_BatteryPack1.MaxLength = 5
        Me.tbKms_BatteryPack1.Name = "tbKms_BatteryPack1"
        Me.tbKms_BatteryPack1.Size = New System.Drawing.Size(50, 21)
        Me.tbKms_BatteryPack1.TabIndex = 751
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(555, 188)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(65, 13)
        Me.Label115.TabIndex = 782
        Me.Label115.Text = "SW Version:"
        '
        'tbSWVersion_EMS
        '
        Me.tbSWVersion_EMS.BackColor = System.Drawing.Color.White
        Me.tbSWVersion_EMS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSWVersion_EMS.Location = New System.Drawing.Point(715, 185)
        Me.tbSWVersion_EMS.MaxLength = 6
        Me.tbSWVersion_EMS.Name = "tbSWVersion_EMS"
        Me.tbSWVersion_EMS.Size = New System.Drawing.Size(50, 21)
        Me.tbSWVersion_EMS.TabIndex = 746
        '
        'dtpDate_Charger
        '
        Me.dtpDate_Charger.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_Charger.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_Charger.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_Charger.Location = New System.Drawing.Point(458, 205)
        Me.dtpDate_Charger.Name = "dtpDate_Charger"
        Me.dtpDate_Charger.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_Charger.TabIndex = 748
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(319, 209)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(109, 13)
        Me.Label100.TabIndex = 781
        Me.Label100.Text = "Date When Installed:"
        '
        'dtpDate_LastService
        '
        Me.dtpDate_LastService.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_LastService.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_LastService.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_LastService.Location = New System.Drawing.Point(458, 315)
        Me.dtpDate_LastService.Name = "dtpDate_LastService"
        Me.dtpDate_LastService.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_LastService.TabIndex = 761
        Me.dtpDate_LastService.Value = New Date(2009, 1, 11, 0, 0, 0, 0)
        '
        'dtpDate_BatteryPack4
        '
        Me.dtpDate_BatteryPack4.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_BatteryPack4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_BatteryPack4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_BatteryPack4.Location = New System.Drawing.Point(458, 293)
        Me.dtpDate_BatteryPack4.Name = "dtpDate_BatteryPack4"
        Me.dtpDate_BatteryPack4.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_BatteryPack4.TabIndex = 759
        '
        'dtpDate_BatteryPack1
        '
        Me.dtpDate_BatteryPack1.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_BatteryPack1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_BatteryPack1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_BatteryPack1.Location = New System.Drawing.Point(458, 227)
        Me.dtpDate_BatteryPack1.Name = "dtpDate_BatteryPack1"
        Me.dtpDate_BatteryPack1.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_BatteryPack1.TabIndex = 750
        '
        'dtpDate_BatteryPack3
        '
        Me.dtpDate_BatteryPack3.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_BatteryPack3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_BatteryPack3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_BatteryPack3.Location = New System.Drawing.Point(458, 271)
        Me.dtpDate_BatteryPack3.Name = "dtpDate_BatteryPack3"
        Me.dtpDate_BatteryPack3.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_BatteryPack3.TabIndex = 756
        '
        'dtpDate_BatteryPack2
        '
        Me.dtpDate_BatteryPack2.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_BatteryPack2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_BatteryPack2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_BatteryPack2.Location = New System.Drawing.Point(458, 249)
        Me.dtpDate_BatteryPack2.Name = "dtpDate_BatteryPack2"
        Me.dtpDate_BatteryPack2.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_BatteryPack2.TabIndex = 753
        '
        'dtpDate_EMS
        '
        Me.dtpDate_EMS.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_EMS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_EMS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_EMS.Location = New System.Drawing.Point(458, 183)
        Me.dtpDate_EMS.Name = "dtpDate_EMS"
        Me.dtpDate_EMS.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_EMS.TabIndex = 745
        '
        'dtpDate_Vehicle
        '
        Me.dtpDate_Vehicle.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_Vehicle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_Vehicle.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_Vehicle.Location = New System.Drawing.Point(458, 117)
        Me.dtpDate_Vehicle.Name = "dtpDate_Vehicle"
        Me.dtpDate_Vehicle.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_Vehicle.TabIndex = 738
        '
        'dtpDate_Controller
        '
        Me.dtpDate_Controller.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_Controller.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_Controller.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_Controller.Location = New System.Drawing.Point(458, 161)
        Me.dtpDate_Controller.Name = "dtpDate_Controller"
        Me.dtpDate_Controller.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_Controller.TabIndex = 742
        '
        'dtpDate_Motor
        '
        Me.dtpDate_Motor.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate_Motor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate_Motor.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate_Motor.Location = New System.Drawing.Point(458, 139)
        Me.dtpDate_Motor.Name = "dtpDate_Motor"
        Me.dtpDate_Motor.Size = New System.Drawing.Size(91, 21)
        Me.dtpDate_Motor.TabIndex = 740
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(319, 319)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(95, 13)
        Me.Label103.TabIndex = 780
        Me.Label103.Text = "Last Service Date:"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(319, 297)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(133, 13)
        Me.Label105.TabIndex = 779
        Me.Label105.Text = "Date of Pack #4 Installed:"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(319, 275)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(133, 13)
        Me.Label108.TabIndex = 778
        Me.Label108.Text = "Date of Pack #3 Installed:"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(319, 253)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(133, 13)
        Me.Label111.TabIndex = 777
        Me.Label111.Text = "Date of Pack #2 Installed:"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(319, 231)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(133, 13)
        Me.Label114.TabIndex = 776
        Me.Label114.Text = "Date of Pack #1 Installed:"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(319, 187)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(109, 13)
        Me.Label116.TabIndex = 775
        Me.Label116.Text = "Date When Installed:"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(319, 165)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(109, 13)
        Me.Label117.TabIndex = 774
        Me.Label117.Text = "Date When Installed:"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(319, 143)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(109, 13)
        Me.Label118.TabIndex = 773
        Me.Label118.Text = "Date When Installed:"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(319, 121)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(59, 13)
        Me.Label119.TabIndex = 772
        Me.Label119.Text = "Build Date:"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(19, 297)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(158, 13)
        Me.Label106.TabIndex = 771
        Me.Label106.Text = "Battery Pack #4 Serial Number:"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(19, 275)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(158, 13)
        Me.Label109.TabIndex = 770
        Me.Label109.Text = "Battery Pack #3 Serial Number:"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(19, 253)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(158, 13)
        Me.Label112.TabIndex = 769
        Me.Label112.Text = "Battery Pack #2 Serial Number:"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(19, 231)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(158, 13)
        Me.Label120.TabIndex = 768
        Me.Label120.Text = "Battery Pack #1 Serial Number:"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(19, 209)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(119, 13)
        Me.Label121.TabIndex = 767
        Me.Label121.Text = "Charger Serial Number:"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(19, 187)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(100, 13)
        Me.Label122.TabIndex = 766
        Me.Label122.Text = "EMS Serial Number:"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(19, 165)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(127, 13)
        Me.Label123.TabIndex = 765
        Me.Label123.Text = "Controller Serial Number:"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(19, 143)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(108, 13)
        Me.Label128.TabIndex = 764
        Me.Label128.Text = "Motor Serial Number:"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(19, 121)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(113, 13)
        Me.Label129.TabIndex = 763
        Me.Label129.Text = "Vehicle Serial Number:"
        '
        'tbBatteryPack4SerialNumber
        '
        Me.tbBatteryPack4SerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBatteryPack4SerialNumber.Location = New System.Drawing.Point(183, 294)
        Me.tbBatteryPack4SerialNumber.MaxLength = 12
        Me.tbBatteryPack4SerialNumber.Name = "tbBatteryPack4SerialNumber"
        Me.tbBatteryPack4SerialNumber.Size = New System.Drawing.Size(130, 21)
        Me.tbBatteryPack4SerialNumber.TabIndex = 758
        '
        'tbBatteryPack3SerialNumber
        '
        Me.tbBatteryPack3SerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBatteryPack3SerialNumber.Location = New System.Drawing.Point(183, 272)
        Me.tbBatteryPack3SerialNumber.MaxLength = 12
        Me.tbBatteryPack3SerialNumber.Name = "tbBatteryPack3SerialNumber"
        Me.tbBatteryPack3SerialNumber.Size = New System.Drawing.Size(130, 21)
        Me.tbBatteryPack3SerialNumber.TabIndex = 755
        '
        'tbBatteryPack2SerialNumber
        '
        Me.tbBatteryPack2SerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBatteryPack2SerialNumber.Location = New System.Drawing.Point(183, 250)
        Me.tbBatteryPack2SerialNumber.MaxLength = 12
        Me.tbBatteryPack2SerialNumber.Name = "tbBatteryPack2SerialNumber"
        Me.tbBatteryPack2SerialNumber.Size = New System.Drawing.Size(130, 21)
        Me.tbBatteryPack2SerialNumber.TabIndex = 752
        '
        'tbBatteryPack1SerialNumber
        '
        Me.tbBatteryPack1SerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBatteryPack1SerialNumber.Location = New System.Drawing.Point(183, 228)
        Me.tbBatteryPack1SerialNumber.MaxLength = 12
        Me.tbBatteryPack1SerialNumber.Name = "tbBatteryPack1SerialNumber"
        Me.tbBatteryPack1SerialNumber.Size = New System.Drawing.Size(130, 21)
        Me.tbBatteryPack1SerialNumber.TabIndex = 749
        '
        'tbChargerSerialNumber
        '
        Me.tbChargerSerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbChargerSerialNumber.Location = New System.Drawing.Point(183, 206)
        Me.tbChargerSerialNumber.MaxLength = 12
        Me.tbChargerSerialNumber.Name = "tbChargerSerialNumber"
        Me.tbChargerSerialNumber.Size = New System.Drawing.Size(130, 21)
        Me.tbChargerSerialNumber.TabIndex = 747
        '
        'tbEMSSerialNumber
        '
        Me.tbEMSSerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbEMSSerialNumber.Location = New System.Drawing.Point(183, 184)
        Me.tbEMSSerialNumber.MaxLength = 12
        Me.tbEMSSerialNumber.Name = "tbEMSSerialNumber"
        Me.tbEMSSerialNumber.Size = New System.Drawing.Size(130, 21)
        Me.tbEMSSerialNumber.TabIndex = 744
        '
        'tbControllerSerialNumber
        '
        Me.tbControllerSerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbControllerSerialNumber.Location = New System.Drawing.Point(183, 162)
        Me.tbControllerSerialNumber.MaxLength = 12
        Me.tbControllerSerialNumber.Name = "tbControllerSerialNumber"
        Me.tbControllerSerialNumber.Size = New System.Drawing.Size(130, 21)
        Me.tbControllerSerialNumber.TabIndex = 741
        '
        'tbMotorSerialNumber
        '
        Me.tbMotorSerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMotorSerialNumber.Location = New System.Drawing.Point(183, 140)
        Me.tbMotorSerialNumber.MaxLength = 12
        Me.tbMotorSerialNumber.Name = "tbMotorSerialNumber"
        Me.tbMotorSerialNumber.Size = New System.Drawing.Size(130, 21)
        Me.tbMotorSerialNumber.TabIndex = 739
        '
        'tbVehicleSerialNumber
        '
        Me.tbVehicleSerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVehicleSerialNumber.Location = New System.Drawing.Point(183, 118)
        Me.tbVehicleSerialNumber.MaxLength = 12
        Me.tbVehicleSerialNumber.Name = "tbVehicleSerialNumber"
        Me.tbVehicleSerialNumber.Size = New System.Drawing.Size(130, 21)
        Me.tbVehicleSerialNumber.TabIndex = 737
        '
        'tpSummaryAndError
        '
        Me.tpSummaryAndError.BackColor = System.Drawing.SystemColors.Control
        Me.tpSummaryAndError.Controls.Add(Me.rbSummaryandError)
        Me.tpSummaryAndError.Controls.Add(Me.rbError)
        Me.tpSummaryAndError.Controls.Add(Me.rbSummary)
        Me.tpSummaryAndError.Controls.Add(Me.Label7)
        Me.tpSummaryAndError.Controls.Add(Me.tbEngineerTechnician)
        Me.tpSummaryAndError.Controls.Add(Me.lblOdometerReading)
        Me.tpSummaryAndError.Controls.Add(Me.tbOdometerReading)
        Me.tpSummaryAndError.Location = New System.Drawing.Point(4, 22)
        Me.tpSummaryAndError.Name = "tpSummaryAndError"
        Me.tpSummaryAndError.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSummaryAndError.Size = New System.Drawing.Size(784, 455)
        Me.tpSummaryAndError.TabIndex = 4
        Me.tpSummaryAndError.Text = "Summary and Error"
        '
        'rbSummaryandError
        '
        Me.rbSummaryandError.AutoSize = True
        Me.rbSummaryandError.Checked = True
        Me.rbSummaryandError.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSummaryandError.Location = New System.Drawing.Point(484, 102)
        Me.rbSummaryandError.Name = "rbSummaryandError"
        Me.rbSummaryandError.Size = New System.Drawing.Size(117, 17)
        Me.rbSummaryandError.TabIndex = 19
        Me.rbSummaryandError.TabStop = True
        Me.rbSummaryandError.Text = "Summary and Error"
        Me.rbSummaryandError.UseVisualStyleBackColor = True
        '
        'rbError
        '
        Me.rbError.AutoSize = True
        Me.rbError.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbError.Location = New System.Drawing.Point(334, 102)
        Me.rbError.Name = "rbError"
        Me.rbError.Size = New System.Drawing.Size(49, 17)
        Me.rbError.TabIndex = 18
        Me.rbError.Text = "Error"
        Me.rbError.UseVisualStyleBackColor = True
        '
        'rbSummary
        '
        Me.rbSummary.AutoSize = True
        Me.rbSummary.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSummary.Location = New System.Drawing.Point(184, 102)
        Me.rbSummary.Name = "rbSummary"
        Me.rbSummary.Size = New System.Drawing.Size(69, 17)
        Me.rbSummary.TabIndex = 17
        Me.rbSummary.Text = "Summary"
        Me.rbSummary.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(247, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Engineer/Technician Name:"
        '
        'tbEngineerTechnician
        '
        Me.tbEngineerTechnician.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbEngineerTechnician.Location = New System.Drawing.Point(399, 186)
        Me.tbEngineerTechnician.MaxLength = 25
        Me.tbEngineerTechnician.Name = "tbEngineerTechnician"
        Me.tbEngineerTechnician.Size = New System.Drawing.Size(138, 21)
        Me.tbEngineerTechnician.TabIndex = 10
        '
        'lblOdometerReading
        '
        Me.lblOdometerReading.AutoSize = True
        Me.lblOdometerReading.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOdometerReading.Location = New System.Drawing.Point(247, 211)
        Me.lblOdometerReading.Name = "lblOdometerReading"
        Me.lblOdometerReading.Size = New System.Drawing.Size(146, 13)
        Me.lblOdometerReading.TabIndex = 12
        Me.lblOdometerReading.Text = "Odometer Reading (in Miles):"
        '
        'tbOdometerReading
        '
        Me.tbOdometerReading.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOdometerReading.Location = New System.Drawing.Point(399, 208)
        Me.tbOdometerReading.MaxLength = 10
        Me.tbOdometerReading.Name = "tbOdometerReading"
        Me.tbOdometerReading.Size = New System.Drawing.Size(138, 21)
        Me.tbOdometerReading.TabIndex = 11
        '
        'tpExtraSettings
        '
        Me.tpExtraSettings.BackColor = System.Drawing.SystemColors.Control
        Me.tpExtraSettings.Controls.Add(Me.lbltrb2)
        Me.tpExtraSettings.Controls.Add(Me.lbltrb1)
        Me.tpExtraSettings.Controls.Add(Me.rbClearSummaryLog)
        Me.tpExtraSettings.Controls.Add(Me.lblSetSOC)
        Me.tpExtraSettings.Controls.Add(Me.trbSetSOC)
        Me.tpExtraSettings.Controls.Add(Me.rbClearErrorLog)
        Me.tpExtraSettings.Controls.Add(Me.rbSetSOC)
        Me.tpExtraSettings.Controls.Add(Me.rbStartEqualization)
        Me.tpExtraSettings.Controls.Add(Me.rbResetServiceLight)
        Me.tpExtraSettings.Location = New System.Drawing.Point(4, 22)
        Me.tpExtraSettings.Name = "tpExtraSettings"
        Me.tpExtraSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tpExtraSettings.Size = New System.Drawing.Size(784, 455)
        Me.tpExtraSettings.TabIndex = 5
        Me.tpExtraSettings.Text = "Extra Settings"
        '
        'lbltrb2
        '
        Me.lbltrb2.AutoSize = True
        Me.lbltrb2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltrb2.Location = New System.Drawing.Point(592, 223)
        Me.lbltrb2.Name = "lbltrb2"
        Me.lbltrb2.Size = New System.Drawing.Size(20, 11)
        Me.lbltrb2.TabIndex = 36
        Me.lbltrb2.Text = "100"
        '
        'lbltrb1
        '
        Me.lbltrb1.AutoSize = True
        Me.lbltrb1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltrb1.Location = New System.Drawing.Point(396, 223)
        Me.lbltrb1.Name = "lbltrb1"
        Me.lbltrb1.Size = New System.Drawing.Size(10, 11)
        Me.lbltrb1.TabIndex = 35
        Me.lbltrb1.Text = "0"
        '
        'rbClearSummaryLog
        '
        Me.rbClearSummaryLog.AutoSize = True
        Me.rbClearSummaryLog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbClearSummaryLog.Location = New System.Drawing.Point(323, 320)
        Me.rbClearSummaryLog.Name = "rbClearSummaryLog"
        Me.rbClearSummaryLog.Size = New System.Drawing.Size(117, 17)
        Me.rbClearSummaryLog.TabIndex = 3
        Me.rbClearSummaryLog.TabStop = True
        Me.rbClearSummaryLog.Text = "Clear Summary Log"
        Me.rbClearSummaryLog.UseVisualStyleBackColor = True
        '
        'lblSetSOC
        '
        Me.lblSetSOC.AutoSize = True
        Me.lblSetSOC.Location = New System.Drawing.Point(611, 200)
        Me.lblSetSOC.Name = "lblSetSOC"
        Me.lblSetSOC.Size = New System.Drawing.Size(24, 13)
        Me.lblSetSOC.TabIndex = 34
        Me.lblSetSOC.Text = "0%"
        '
        'trbSetSOC
        '
        Me.trbSetSOC.Location = New System.Drawing.Point(387, 186)
        Me.trbSetSOC.Maximum = 1000
        Me.trbSetSOC.Name = "trbSetSOC"
        Me.trbSetSOC.Size = New System.Drawing.Size(227, 45)
        Me.trbSetSOC.TabIndex = 33
        Me.trbSetSOC.TickFrequency = 100
        Me.trbSetSOC.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'rbClearErrorLog
        '
        Me.rbClearErrorLog.AutoSize = True
        Me.rbClearErrorLog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbClearErrorLog.Location = New System.Drawing.Point(323, 233)
        Me.rbClearErrorLog.Name = "rbClearErrorLog"
        Me.rbClearErrorLog.Size = New System.Drawing.Size(97, 17)
        Me.rbClearErrorLog.TabIndex = 4
        Me.rbClearErrorLog.TabStop = True
        Me.rbClearErrorLog.Text = "Clear Error Log"
        Me.rbClearErrorLog.UseVisualStyleBackColor = True
        '
        'rbSetSOC
        '
        Me.rbSetSOC.AutoSize = True
        Me.rbSetSOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSetSOC.Location = New System.Drawing.Point(323, 198)
        Me.rbSetSOC.Name = "rbSetSOC"
        Me.rbSetSOC.Size = New System.Drawing.Size(65, 17)
        Me.rbSetSOC.TabIndex = 2
        Me.rbSetSOC.TabStop = True
        Me.rbSetSOC.Text = "Set SOC"
        Me.rbSetSOC.UseVisualStyleBackColor = True
        '
        'rbStartEqualization
        '
        Me.rbStartEqualization.AutoSize = True
        Me.rbStartEqualization.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStartEqualization.Location = New System.Drawing.Point(323, 163)
        Me.rbStartEqualization.Name = "rbStartEqualization"
        Me.rbStartEqualization.Size = New System.Drawing.Size(109, 17)
        Me.rbStartEqualization.TabIndex = 1
        Me.rbStartEqualization.TabStop = True
        Me.rbStartEqualization.Text = "Start Equalization"
        Me.rbStartEqualization.UseVisualStyleBackColor = True
        '
        'rbResetServiceLight
        '
        Me.rbResetServiceLight.AutoSize = True
        Me.rbResetServiceLight.Checked = True
        Me.rbResetServiceLight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbResetServiceLight.Location = New System.Drawing.Point(323, 128)
        Me.rbResetServiceLight.Name = "rbResetServiceLight"
        Me.rbResetServiceLight.Size = New System.Drawing.Size(117, 17)
        Me.rbResetServiceLight.TabIndex = 0
        Me.rbResetServiceLight.TabStop = True
        Me.rbResetServiceLight.Text = "Reset Service Light"
        Me.rbResetServiceLight.UseVisualStyleBackColor = True
        '
        'ofdAnalysis
        '
        Me.ofdAnalysis.FileName = "OpenFileDialog1"
        '
        'tmrMode
        '
        Me.tmrMode.Interval = 1000
        '
        'tmrStatus
        '
        Me.tmrStatus.Interval = 500
        '
        'tmrAnStatus
        '
        Me.tmrAnStatus.Interval = 500
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.msMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmMain"
        Me.Text = "EMS Analyzer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.tcMain.ResumeLayout(False)
        Me.tpMonitor.ResumeLayout(False)
        Me.gbFaults.ResumeLayout(False)
        Me.gbOthers.ResumeLayout(False)
        CType(Me.ntgOthers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBV.ResumeLayout(False)
        Me.gbBV.PerformLayout()
        CType(Me.ntgBV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpCalibration.ResumeLayout(False)
        Me.tpCalibration.PerformLayout()
        Me.tpVehicleInformation.ResumeLayout(False)
        Me.tpVehicleInformation.PerformLayout()
        Me.tpSummaryAndError.ResumeLayout(False)
        Me.tpSummaryAndError.PerformLayout()
        Me.tpExtraSettings.ResumeLayout(False)
        Me.tpExtraSettings.PerformLayout()
        CType(Me.trbSetSOC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
