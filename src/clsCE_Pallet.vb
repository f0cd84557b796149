''' <summary>
''' Pallet lookup settings shared by the pallet screens. enumProcessMode_PalletRelocate is the
''' clsPalletInfo.ListProcessingMode for relocating a whole pallet: only its stock lines are read.
''' </summary>
Public Class clsCE_Pallet

    Public Const enumProcessMode_PalletRelocate As Integer = clsPalletInfo.ListProcessingModes.StdItemList

End Class
