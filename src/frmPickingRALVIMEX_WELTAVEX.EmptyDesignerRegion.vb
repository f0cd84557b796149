Option Explicit On

Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports WMS_RF3_ClassLibrary

Imports WMS_RF3_ClassLibrary.clsCorrugatedCartonLabel

Partial Public Class frmPickingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
