' Switches the form's menus and toolbar into their connected state. spEMSConnected runs each
' area's routine in turn. The menu and toolbar routines queue their enable or disable changes to
' the UI thread through BeginInvoke, so they can be called from a worker thread and return before
' the items change.
#Region "Import"
Imports System.Threading
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Delegate Functions"
    Public Sub spEMSConnected()
        'Returns all the UI controls that pertain to a connected state

        'enabled
        msMain_spEmsConnected()
        ' The toolbar's Connect button is disabled and its Disconnect button enabled, matching the
        ' menu items set just above.
        tsMain_spEmsConnected()
        msMain_tsMain_spEMSConnected()
        Monitor_spEmsConnected()
        Calibration_Load()
        ssMain_spEmsConnected()
    End Sub


    Sub msMain_spEmsConnected()
        'disable
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_File_Connect, False)

        'enable
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_File_Disconnect, True)
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), msMain_Tools_Options, False)
    End Sub

    Sub tsMain_spEmsConnected()
        'disable
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Connect, False)

        'enable
        Me.BeginInvoke(New DelegateForEnableOrDisableToolStripItem(AddressOf DelegateFunctionForEnableOrDisableToolStripItem), tsMain_Disconnect, True)
    End Sub
#End Region
End Class
