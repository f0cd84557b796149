Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm


#Region "Controls & Variables Declaration"

#End Region

End Class
