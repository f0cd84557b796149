Partial Public Class frmPicking : Inherits WMS_RF3_ControlLibrary.CSForm


#Region " Windows Form Designer generated code "

#End Region

End Class
