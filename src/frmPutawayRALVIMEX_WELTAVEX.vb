''' <summary>
''' The putaway screen of frmPutaway, opened under the Solvimex menu name.
''' </summary>
Public Class frmPutawayRALVIMEX_WELTAVEX
    Inherits frmPutaway

    Public Sub New()
        MyBase.New()
        ' OpenForm finds the form again under this name.
        Me.Name = "frmPutawayRALVIMEX_WELTAVEX"
    End Sub
End Class
