' Gives the main menu form the fixed name other code finds it by.
Option Strict On
Public Class frmMainMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmMainMenu"
    End Sub
End Class
