' Creates the form's controls first, then assigns Name so that assignment is the one that stays.
Option Strict On
Public Class frmQueryMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmQueryMenu"
    End Sub
End Class
