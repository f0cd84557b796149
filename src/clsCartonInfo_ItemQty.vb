''' <summary>
''' Reuses clsPalletInfo_ItemQty unchanged, adding no members of its own.
''' </summary>
Public Class clsCartonInfo_ItemQty
    Inherits clsPalletInfo_ItemQty

End Class
