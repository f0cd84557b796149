Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary


Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm
#Region " Windows Form Designer generated code "

#End Region

End Class
