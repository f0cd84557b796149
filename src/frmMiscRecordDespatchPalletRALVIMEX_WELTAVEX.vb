''' <summary>
''' The despatch pallet screen of frmDespatchSOPallet, opened from the Misc menu: it puts packed pallets waiting at
''' despatch on the load as DESPATCH_PALLET, for Truck Loading to load.
''' </summary>
Public Class frmMiscRecordDespatchPalletRALVIMEX_WELTAVEX
    Inherits frmDespatchSOPallet

    Public Sub New()
        MyBase.New()
        ' OpenForm finds the form again under this name.
        Me.Name = "frmMiscRecordDespatchPalletRALVIMEX_WELTAVEX"
        m_PalletType = "DESPATCH_PALLET"
    End Sub
End Class
