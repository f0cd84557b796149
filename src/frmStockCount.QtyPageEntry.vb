' When an item number is entered on the stock count quantity page, the form loads the client and
' item into the shared m_ProductInfo object. It then reads the description, unit of measure, grade
' and per-attribute flags back from that object to fill the page and to switch attribute boxes on
' or off. Both the Update button and the Enter key in the quantity box lead to
' StockCountQty_Update.
Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    Private Sub EnableTextBoxesFromProductAttr(ByRef InItemNo_TEXTBOX As TextBox)
        Dim sItemNoTextBox As String

        sItemNoTextBox = InItemNo_TEXTBOX.Name

        ' The client and item are written only when either one differs, so re-entering the same
        ' pair leaves m_ProductInfo as it was.
        If m_ProductInfo.Client <> txtN_Client.Text Or m_ProductInfo.ItemNo <> InItemNo_TEXTBOX.Text Then

            m_ProductInfo.Client = txtN_Client.Text
            m_ProductInfo.ItemNo = InItemNo_TEXTBOX.Text 'Set the new item to the product class

        End If

        ' The match is on the control's Name string, so renaming txtTQ_ItemNo silently skips this
        ' block. Any other box goes straight to the flag-based enabling below.
        Select Case sItemNoTextBox
            Case "txtTQ_ItemNo"
                txtTQ_ItemDescription.Text = m_ProductInfo.ItemDescription
                txtTQ_UOM.Text = m_ProductInfo.LowestUOM
                txtTQ_Grade.Text = m_ProductInfo.DefaultGrade

                ' A grade of "B2" checks bonded status and enables the custom lot box, while "A1"
                ' or an empty grade unchecks it and disables the box.
                If Mid(m_ProductInfo.DefaultGrade, 1, 1) = "B" Then
                    chkTQ_BondedStatus.Checked = True
                Else
                    chkTQ_BondedStatus.Checked = False
                End If
                EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)
            Case Else
                'Do nothing, invalid TextBox supplied.
        End Select

        'Enable the other items
        EnableTextbox(txtA1_BatchNo, IIf(m_ProductInfo.BatchNoFlag = "Y", True, False))
        EnableTextbox(txtA1_LotNo, IIf(m_ProductInfo.LotNoFlag = "Y", True, False))
        EnableTextbox(txtA1_ExpiryDate, IIf(m_ProductInfo.ExpiryDateFlag = "Y", True, False))
        EnableTextbox(txtA1_MfgDate, IIf(m_ProductInfo.MfgDateFlag = "Y", True, False))
        EnableTextbox(txtA1_ItemSize, IIf(m_ProductInfo.ItemSizeFlag = "Y", True, False))
        EnableTextbox(txtA1_ItemColor, IIf(m_ProductInfo.ItemColorFlag = "Y", True, False))
        EnableTextbox(txtA1_ItemClass, IIf(m_ProductInfo.ItemClassFlag = "Y", True, False))
        EnableTextbox(txtA1_CountryOrigin, IIf(m_ProductInfo.CountryOriginFlag = "Y", True, False))
        EnableTextbox(txtA2_Supplier, IIf(m_ProductInfo.SupplierFlag = "Y", True, False))
        EnableTextbox(txtA2_Owner, IIf(m_ProductInfo.OwnerFlag = "Y", True, False))
        EnableTextbox(txtA2_CatchWeight, IIf(m_ProductInfo.CatchWeightFlag = "Y", True, False))
        ' Height, width and depth share the single DimensionsFlag. Only an exact "Y" enables them,
        ' so "y" or "" disables them.
        If m_ProductInfo.DimensionsFlag = "Y" Then
            EnableTextbox(txtA2_ItemHeight, True)
            EnableTextbox(txtA2_ItemWidth, True)
            EnableTextbox(txtA2_ItemDepth, True)
        Else
            EnableTextbox(txtA2_ItemHeight, False)
            EnableTextbox(txtA2_ItemWidth, False)
            EnableTextbox(txtA2_ItemDepth, False)
        End If
        EnableTextbox(txtA2_ItemWeight, IIf(m_ProductInfo.WeightRequiredFlag = "Y", True, False))
        ' The packing and quantity boxes both follow NonStandardPackFlag.
        If m_ProductInfo.NonStandardPackFlag = "Y" Then
            EnableTextbox(txtA2_PPQPacking, True)
            EnableTextbox(txtA2_PPQQty, True)
        Else
            EnableTextbox(txtA2_PPQPacking, False)
            EnableTextbox(txtA2_PPQQty, False)
        End If
        ' An empty Status is taken to mean the item is undefined for this client. The warning is
        ' shown after the boxes have already been enabled or disabled.
        If m_ProductInfo.Status = "" Then
            Sound_Error()
            ErrorMsgBox("Warning: Item " + InItemNo_TEXTBOX.Text + " is not defined for client " + txtN_Client.Text + " and cannot be transacted.", Me.Text)
        End If
    End Sub

    Private Sub btnTQ_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Update.Click
        StockCountQty_Update()
    End Sub

    Private Sub txtTQ_Qty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Qty.KeyUp
        ' Only Enter submits the quantity, and every other key is ignored.
        If e.KeyCode = Keys.Enter Then
            StockCountQty_Update()
        End If
    End Sub

End Class
