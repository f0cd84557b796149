' Gives the menu form the fixed name other code finds it by.
Option Strict On
Public Class frmDespatchMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmDespatchMenu"
    End Sub
End Class
