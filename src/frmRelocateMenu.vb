' Creates the form's controls first, then assigns Name so that assignment is the one that stays.
Option Strict On
Public Class frmRelocateMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmRelocateMenu"
    End Sub
End Class
