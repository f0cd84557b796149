' Builds the form's controls, then sets its Name afterward so that value overrides any earlier
' one.
Option Strict On
Public Class frmMiscMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmMiscMenu"
    End Sub
End Class
