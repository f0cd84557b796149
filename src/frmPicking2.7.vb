Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

End Class
