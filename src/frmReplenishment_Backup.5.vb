Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary

Partial Public Class frmReplenishment_Backup
    Inherits CSForm

#Region " Windows Form Designer generated code "

#End Region

End Class
