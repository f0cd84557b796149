' Creates the form's controls first, then assigns Name so that assignment is the one that stays.
Option Strict On
Public Class frmPickingMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmPickingMenu"
    End Sub
End Class
