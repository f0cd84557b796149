' Creates the form's controls first, then assigns Name so that assignment is the one that stays.
Option Strict On
Public Class frmStockCountMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmStockCountMenu"
    End Sub
End Class
