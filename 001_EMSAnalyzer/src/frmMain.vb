' Declares the designer-managed controls, components and shared status fields of the application's
' main window, as one half of a partial form class. A menu strip and a tool strip expose many
' commands twice: each toolbar button has a menu item with a matching name. A tab control, text
' boxes, labels, a track bar and radio buttons make up the visible page. Five background workers,
' three UI timers and an open-file dialog carry the non-visual work. Four public strings hold
' status text under the regular and "_An" names.
Imports Microsoft.Office.Interop
Imports adodb
Imports System.Threading

Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every field declared WithEvents lets handlers with a Handles clause attach to it; assigning
    ''' a new control to the field moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents msMain_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_File_Connect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_File_Disconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents msMain_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Actions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Actions_Read As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Actions_Write As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents msMain_Actions_Download As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Actions_Stop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Tools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents msMain_Tools_Analysis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Window As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Window_Monitor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Window_Calibration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Window_VehicleInformation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Window_SummaryandError As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Window_ExtraSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Help_HelpTopics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents msMain_Help_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Toolbar buttons and their same-named menu items are separate objects, so setting Enabled or
    ''' Checked on one leaves the other unchanged.
    ''' </summary>
    Friend WithEvents tsMain_Connect As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain_Disconnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMain_Read As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain_Write As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMain_Download As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain_Stop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain_Upload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Clicking a ToolStripDropDownButton only opens its DropDownItems; each item beneath it raises
    ''' its own Click event.
    ''' </summary>
    Friend WithEvents tsMain_ZoomGraph As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsMain_ZoomGraph_BatteryVoltages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain_ZoomGraph_Others As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMain_ZoomGraph_Reset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' The selected page is read through SelectedIndex or SelectedTab; SelectedIndex is -1 only
    ''' when the control holds no pages.
    ''' </summary>
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents tpMonitor As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents msMain_Actions_Upload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Tools_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Text is always a string, so any numeric use of the estimated state of charge needs parsing,
    ''' and empty or non-numeric text must be handled by the caller.
    ''' </summary>
    Friend WithEvents tbEstdSOC As System.Windows.Forms.TextBox
    Friend WithEvents lblEstdSOC As System.Windows.Forms.Label
    Friend WithEvents lblFanTTL As System.Windows.Forms.Label
    Friend WithEvents lblVprog As System.Windows.Forms.Label
    Friend WithEvents lblIprog As System.Windows.Forms.Label
    ''' <summary>
    ''' DoWork runs on a thread-pool thread and must not touch controls; ProgressChanged and
    ''' RunWorkerCompleted return on the context that called RunWorkerAsync. Calling RunWorkerAsync
    ''' again while IsBusy is True throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents bgwVehicleInformation As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwCalibration As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwSumErrAnalysis As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwAnalysis As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when a file is chosen; on Cancel, FileName keeps its
    ''' earlier value, so it should be read only after an OK result.
    ''' </summary>
    Friend WithEvents ofdAnalysis As System.Windows.Forms.OpenFileDialog
    Friend WithEvents msMain_Tools_Graph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Tools_Graph_Zoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Tools_Graph_Zoom_BatteryVoltages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Tools_Graph_Zoom_Others As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents msMain_Tools_Graph_Zoom_Reset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents msMain_Tools_Graph_Settings As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread and stays stopped until Enabled is set or
    ''' Start is called; a slow handler freezes the window for as long as it runs.
    ''' </summary>
    Friend WithEvents tmrMode As System.Windows.Forms.Timer
    ''' <summary>
    ''' Value must lie between Minimum and Maximum; setting it outside that range in code throws
    ''' ArgumentOutOfRangeException, while user dragging is always clamped.
    ''' </summary>
    Friend WithEvents trbSetSOC As System.Windows.Forms.TrackBar
    Friend WithEvents lblSetSOC As System.Windows.Forms.Label
    Friend WithEvents lbltrb2 As System.Windows.Forms.Label
    Friend WithEvents lbltrb1 As System.Windows.Forms.Label
    ''' <summary>
    ''' With AutoCheck on, radio buttons that share a parent container clear each other, so at most
    ''' one of the three reads Checked at a time.
    ''' </summary>
    Friend WithEvents rbSummaryandError As System.Windows.Forms.RadioButton
    Friend WithEvents rbError As System.Windows.Forms.RadioButton
    Friend WithEvents rbSummary As System.Windows.Forms.RadioButton
    Friend WithEvents tsMain_Analysis As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsMain_Analysis_TxtToXls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain_Analysis_BatteryWarranty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain_Tools_Analysis_TxttoXls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents msMain_Tools_Analysis_BatteryWarranty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' An exception thrown in DoWork does not escape; it arrives in RunWorkerCompleted through
    ''' e.Error, and reading e.Result then throws.
    ''' </summary>
    Friend WithEvents bgwBatteryWarranty As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' This is a UI-thread timer. Ticks do not overlap, because the next Tick waits for the message
    ''' loop.
    ''' </summary>
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    ''' <summary>
    ''' Because both status timers tick on the UI thread, a tmrAnStatus Tick never runs at the same
    ''' time as a tmrStatus Tick.
    ''' </summary>
    Friend WithEvents tmrAnStatus As System.Windows.Forms.Timer
 #Region " VARIABLE DECLARATION "
     ' CONNECTION Variables
    Public lsStatus As String
    ''' <summary>
    ''' Both fields start as Nothing until assigned; string concatenation treats Nothing as empty,
    ''' but calling a method on it throws NullReferenceException.
    ''' </summary>
    Public lsStatusDisplay As String

    ''' <summary>
    ''' These fields mirror the pair above under a separate name, so writing one pair leaves the
    ''' other unchanged.
    ''' </summary>
    Public lsStatus_An As String
    Public lsStatusDisplay_An As String

  #End Region

End Class
