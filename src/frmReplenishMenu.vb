' Builds the form's controls, then sets its Name afterward so that value overrides any earlier
' one.
Option Strict On
Public Class frmReplenishMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmReplenishMenu"
    End Sub
End Class
