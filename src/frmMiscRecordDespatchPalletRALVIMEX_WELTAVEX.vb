''' <summary>
''' The despatch pallet screen of frmDespatchSOPallet, opened from the Misc menu.
''' </summary>
Public Class frmMiscRecordDespatchPalletRALVIMEX_WELTAVEX
    Inherits frmDespatchSOPallet

    Public Sub New()
        MyBase.New()
        ' OpenForm finds the form again under this name.
        Me.Name = "frmMiscRecordDespatchPalletRALVIMEX_WELTAVEX"
    End Sub
End Class
