Imports System.Drawing.Color
Imports WMS_RF3_ClassLibrary.clsGeneral
Imports WMS_RF3_ClassLibrary.clsUtility
Imports System.Data.SqlServerCe
Imports WMS_RF3_ControlLibrary

Partial Public Class frmStockCount : Inherits System.Windows.Forms.Form
End Class
