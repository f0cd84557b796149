' Builds the form's controls, then sets its Name afterward so that value overrides any earlier
' one.
Option Strict On
Public Class frmPutawayMenu
    Public Sub New()
        InitializeComponent()
        Me.Name = "frmPutawayMenu"
    End Sub
End Class
