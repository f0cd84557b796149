''' <summary>
''' The stock add/delete screen of frmStockAddDeleteRALVIMEX_WELTAVEX, opened as Stock Delete.
''' </summary>
Public Class frmStockDeleteRALVIMEX_WELTAVEX
    Inherits frmStockAddDeleteRALVIMEX_WELTAVEX

    Public Sub New()
        MyBase.New()
        ' OpenForm finds the form again under this name.
        Me.Name = "frmStockDeleteRALVIMEX_WELTAVEX"
    End Sub
End Class
