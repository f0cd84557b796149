Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

End Class
