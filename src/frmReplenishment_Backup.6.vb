Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

End Class
