''' <summary>
''' The stock add/delete screen of frmStockAddDeleteRALVIMEX_WELTAVEX, opened as Stock Adjustment.
''' </summary>
Public Class frmStockAdjustmentRALVIMEX_WELTAVEX
    Inherits frmStockAddDeleteRALVIMEX_WELTAVEX

    Public Sub New()
        MyBase.New()
        ' OpenForm finds the form again under this name.
        Me.Name = "frmStockAdjustmentRALVIMEX_WELTAVEX"
    End Sub
End Class
