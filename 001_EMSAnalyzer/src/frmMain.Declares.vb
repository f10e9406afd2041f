Imports AxNTGRAPHLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Declares "

#End Region

End Class
