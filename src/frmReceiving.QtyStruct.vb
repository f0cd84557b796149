' Declares a private structure, nested in the receiving form, that carries two Double quantities
' together.
Option Strict Off
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.ClassLibrary

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Structures "

    Private Structure QtyStruct
        ''' <summary>
        ''' Both fields start at zero in a new instance until assigned.
        ''' </summary>
        Dim CheckInQty As Double
        Dim ASNQty As Double
    End Structure

#End Region

End Class
