' Drives the two soft menu buttons of the pallet receiving form and resets or locks the fields on
' its tabs. What each button does depends on TabControl1.SelectedIndex. On tab 0 MenuItem1 wipes
' every tab through ClearAll and returns focus to the pallet number, while MenuItem2 calls
' GetPalletDetails. On tabs 3 to 5 MenuItem1 jumps to tab 2, while MenuItem2 returns to
' PreviousTabControlPage. EnableTextBoxesFromProductAttr reads m_ProductInfo, so it must run after
' that object holds the current item.
Option Explicit On
Imports System.Math
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary
Imports System.Data.SqlServerCe

Partial Public Class frmReceivingPallet
    Inherits CSForm

#Region " Windows Form Designer generated code "

#End Region

#Region " Local Variables and Procedures "

Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
    Select Case TabControl1.SelectedIndex
        Case 0
            ClearAll()
            modUI.SetFocusTextbox(txtT_PalletNo, False)
        ' On tabs 1 and 2 this button does nothing, since the Select has no Case Else.
        Case 1, 2
        Case 3, 4, 5
            SwitchTabPage(2, True)
    End Select
End Sub

Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
    Select Case TabControl1.SelectedIndex
        Case 0
            GetPalletDetails()
        Case 2

        Case 1

        Case 3, 4, 5
            ' Goes back to whichever page PreviousTabControlPage holds, unlike MenuItem1, which
            ' always goes to tab 2.
            SwitchTabPage(PreviousTabControlPage, True)
    End Select
End Sub

Private Sub ClearAll()
    ' Passing True also empties the pallet number and disables check-in.
    ClearTrxPage(True)
    ClearHeaderPage()
    ClearAttr1Page()
    ClearAttr2Page()
    ClearAttr3Page()
    ClearDetailPage()
    ClearShipmentPage()
    ClearShipment2Page()
    ClearPOPage()
End Sub

Private Sub ClearDetailPage()
    txtD_ItemNo.Text = ""
    txtD_ItemDescription.Text = ""
    lblD_UOM.Text = ""
    txtD_Qty.Text = ""
    txtD_QtyActual.Text = ""
    txtD_Grade.Text = ""

    ' Removes the listed detail rows as well as the single-line fields.
    lvwD_Listview.Items.Clear()
End Sub

Private Sub ClearHeaderPage()
    ' ** Header Tab **
    txtH_ReceiptNo.Text = ""
    ' A Trx-tab field is reset here, so it follows the header rather than ClearTrxPage.
    txtT_LvwdSeqNo.Text = ""
    txtH_DocRefNo.Text = ""
    txtH_PONo.Text = ""
    txtH_POLineNo.Text = ""
    txtH_Status.Text = ""
    txtH_Supplier.Text = ""
    txtH_ReceiptType.Text = ""
    ' A DateTimePicker always holds a value, so the expected date is reset to the current time
    ' instead of blank.
    dtpH_ExpReceiptDate.Value = Now
    txtH_Remark.Text = ""
End Sub

''' <summary>
''' The location test runs before the pallet number is cleared. With pallet P1 and location L1, a
''' call with True keeps L1 and then blanks P1, so the location survives ClearAll. It is emptied
''' only when the pallet box was already empty.
''' </summary>
Private Sub ClearTrxPage(Optional ByVal ClearPalletNoFlag As Boolean = False)
    ' ** Trx Tab **
    If txtT_PalletNo.Text = "" Then
        txtT_Location.Text = ""
    End If
    If ClearPalletNoFlag = True Then
        txtT_PalletNo.Text = ""
        EnableDisableCheckIn(False)
    End If
    txtT_ItemNo.Text = ""
    txtT_ItemDescription.Text = ""
    txtT_Grade.Text = ""
    chkT_BondedStatus.Checked = False
    txtT_QtyRD.Text = ""
    txtT_Qty.Text = ""
    lblT_UOM.Text = ""
End Sub

''' <summary>
''' Also empties the owner field, which ClearAttr2Page leaves alone.
''' </summary>
Private Sub ClearAttr1Page()
    ' ** Attr1 Tab **
    txtA1_BatchNo.Text = ""
    txtA1_LotNo.Text = ""
    txtA1_ExpiryDate.Text = ""
    txtA1_MfgDate.Text = ""
    txtA1_ItemClass.Text = ""
    txtA1_ItemColor.Text = ""
    txtA1_ItemSize.Text = ""
    txtA1_CountryOrigin.Text = ""
    ' ** Attr2 Tab **
    txtA2_Owner.Text = ""

End Sub

''' <summary>
''' Locks the same fields ClearAttr1Page empties, owner included; EnableTextBoxesFromProductAttr is
''' the routine that can unlock them.
''' </summary>
Private Sub DisableAttr1Page()
    modUI.EnableTextbox(txtA1_BatchNo, False)
    modUI.EnableTextbox(txtA1_LotNo, False)
    modUI.EnableTextbox(txtA1_ExpiryDate, False)
    modUI.EnableTextbox(txtA1_MfgDate, False)
    modUI.EnableTextbox(txtA1_ItemClass, False)
    modUI.EnableTextbox(txtA1_ItemColor, False)
    modUI.EnableTextbox(txtA1_ItemSize, False)
    modUI.EnableTextbox(txtA1_CountryOrigin, False)
    ' ** Attr2 Tab **
    modUI.EnableTextbox(txtA2_Owner, False)
End Sub

Private Sub ClearAttr2Page()
    ' ** Attr2 Tab **
    txtA2_CatchWeight.Text = ""
    txtA2_ItemHeight.Text = ""
    txtA2_ItemWidth.Text = ""
    txtA2_ItemDepth.Text = ""
    txtA2_ItemWeight.Text = ""
    txtA2_PPQPacking.Text = ""
    txtA2_PPQQty.Text = ""
    txtA2_Supplier.Text = ""

End Sub

Private Sub DisableAttr2Page()
    ' ** Attr2 Tab **
    modUI.EnableTextbox(txtA2_CatchWeight, False)
    modUI.EnableTextbox(txtA2_ItemHeight, False)
    modUI.EnableTextbox(txtA2_ItemWidth, False)
    modUI.EnableTextbox(txtA2_ItemDepth, False)
    modUI.EnableTextbox(txtA2_ItemWeight, False)
    modUI.EnableTextbox(txtA2_PPQPacking, False)
    modUI.EnableTextbox(txtA2_PPQQty, False)
    modUI.EnableTextbox(txtA2_Supplier, False)

End Sub

''' <summary>
''' Each field is enabled only when its flag equals exactly "Y". Any other value, including empty or
''' lowercase "y", locks it. The custom lot box copies the bonded check box as it stands at call
''' time, so a later tick takes effect only if this routine runs again.
''' </summary>
Private Sub EnableTextBoxesFromProductAttr()
    ' ** Attr1 Tab for Custom Lot No and Bonded Status **
    modUI.EnableTextbox(txtA1_CustomLotNo, chkT_BondedStatus.Checked)

    ' ** Attr1 Tab **
    modUI.EnableTextbox(txtA1_BatchNo, IIf(m_ProductInfo.BatchNoFlag = "Y", True, False))
    modUI.EnableTextbox(txtA1_LotNo, IIf(m_ProductInfo.LotNoFlag = "Y", True, False))
    modUI.EnableTextbox(txtA1_ExpiryDate, IIf(m_ProductInfo.ExpiryDateFlag = "Y", True, False))
    modUI.EnableTextbox(txtA1_MfgDate, IIf(m_ProductInfo.MfgDateFlag = "Y", True, False))
    modUI.EnableTextbox(txtA1_ItemClass, IIf(m_ProductInfo.ItemClassFlag = "Y", True, False))
    modUI.EnableTextbox(txtA1_ItemColor, IIf(m_ProductInfo.ItemColorFlag = "Y", True, False))
    modUI.EnableTextbox(txtA1_ItemSize, IIf(m_ProductInfo.ItemSizeFlag = "Y", True, False))
    modUI.EnableTextbox(txtA1_CountryOrigin, IIf(m_ProductInfo.CountryOriginFlag = "Y", True, False))

    modUI.EnableTextbox(txtA2_Supplier, IIf(m_ProductInfo.SupplierFlag = "Y", True, False))
    modUI.EnableTextbox(txtA2_Owner, IIf(m_ProductInfo.OwnerFlag = "Y", True, False))

    ' ** Attr2 Tab **
    modUI.EnableTextbox(txtA2_CatchWeight, IIf(m_ProductInfo.CatchWeightFlag = "Y", True, False))
    ' Height, width and depth share the single DimensionsFlag, so all three open or close
    ' together.
    If m_ProductInfo.DimensionsFlag = "Y" Then
        modUI.EnableTextbox(txtA2_ItemHeight, True)
        modUI.EnableTextbox(txtA2_ItemWidth, True)
        modUI.EnableTextbox(txtA2_ItemDepth, True)
    Else
        modUI.EnableTextbox(txtA2_ItemHeight, False)
        modUI.EnableTextbox(txtA2_ItemWidth, False)
        modUI.EnableTextbox(txtA2_ItemDepth, False)
    End If
    modUI.EnableTextbox(txtA2_ItemWeight, IIf(m_ProductInfo.WeightRequiredFlag = "Y", True, False))
    ' Packing and its quantity share NonStandardPackFlag, so neither can be open without the
    ' other.
    If m_ProductInfo.NonStandardPackFlag = "Y" Then
        modUI.EnableTextbox(txtA2_PPQPacking, True)
        modUI.EnableTextbox(txtA2_PPQQty, True)
    Else
        modUI.EnableTextbox(txtA2_PPQPacking, False)
        modUI.EnableTextbox(txtA2_PPQQty, False)
    End If

End Sub

#End Region

End Class
