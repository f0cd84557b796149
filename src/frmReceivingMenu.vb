' Builds the form's controls, then sets its Name afterward so that value overrides any earlier
' one.
Option Strict On
Public Class frmReceivingMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmReceivingMenu"
    End Sub
End Class
