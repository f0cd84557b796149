Imports WMS_RF3_ControlLibrary

Partial Public Class frmReceivingPallet
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Makes line InIndex of the pallet's receipt lines current: it is selected in the list, and
    ''' its values fill the transaction, detail, header and attribute fields by the D_LV_ columns.
    ''' </summary>
    Private Sub SelectLvwdLine(ByVal InIndex As Integer)
        ' An index below zero or past the last item, which includes any index on an empty list,
        ' returns at once and leaves m_lvwDPtr and every field unchanged.
        If InIndex < 0 Or InIndex >= lvwD_Listview.Items.Count Then Exit Sub

        ' m_lvwDPtr is set before the item is selected. Selecting it can raise
        ' SelectedIndexChanged, and the handler then finds the index equal to m_lvwDPtr and does
        ' not call back into this method.
        m_lvwDPtr = InIndex
        With lvwD_Listview.Items(InIndex)
            lvwD_Listview.Items(InIndex).Selected = True
            lvwD_Listview.Items(InIndex).EnsureVisible()

            ' The item's own text, its first column, is the line's sequence number. The other
            ' values come from sub-items by their D_LV_ column indexes.
            txtT_LvwdSeqNo.Text = .Text
            txtT_ItemNo.Text = .SubItems(D_LV_ITEM_NO).Text
            txtT_ItemDescription.Text = .SubItems(D_LV_ITEM_DESCRIPTION).Text
            txtT_Grade.Text = .SubItems(D_LV_GRADE).Text
            ' On the transaction page, txtT_QtyRD takes the D_LV_QTY_RD column and the editable
            ' txtT_Qty takes D_LV_QTY_ACTUAL. The detail page below repeats this split with
            ' txtD_Qty and txtD_QtyActual.
            txtT_QtyRD.Text = .SubItems(D_LV_QTY_RD).Text
            txtT_Qty.Text = .SubItems(D_LV_QTY_ACTUAL).Text
            lblT_UOM.Text = .SubItems(D_LV_UOM).Text

            txtD_ItemNo.Text = .SubItems(D_LV_ITEM_NO).Text
            txtD_ItemDescription.Text = .SubItems(D_LV_ITEM_DESCRIPTION).Text
            txtD_Grade.Text = .SubItems(D_LV_GRADE).Text
            txtD_Qty.Text = .SubItems(D_LV_QTY_RD).Text
            txtD_QtyActual.Text = .SubItems(D_LV_QTY_ACTUAL).Text
            lblD_UOM.Text = .SubItems(D_LV_UOM).Text

            txtH_ReceiptNo.Text = .SubItems(D_LV_RECEIPT_NO).Text
            txtH_POLineNo.Text = .SubItems(D_LV_PO_LINE_NO).Text

            txtA1_CustomLotNo.Text = .SubItems(D_LV_CUSTOM_LOT_NO).Text
            txtA1_LotNo.Text = .SubItems(D_LV_LOT_NO).Text
            txtA1_BatchNo.Text = .SubItems(D_LV_BATCH_NO).Text
            txtA1_ItemSize.Text = .SubItems(D_LV_ITEM_SIZE).Text
            txtA1_ItemColor.Text = .SubItems(D_LV_ITEM_COLOR).Text
            txtA1_ItemClass.Text = .SubItems(D_LV_ITEM_CLASS).Text
            txtA1_CountryOrigin.Text = .SubItems(D_LV_COUNTRY_ORIGIN).Text
            ' Only the two date columns go through TextDate with the user's date format. Every
            ' other column is copied as stored in the list.
            txtA1_ExpiryDate.Text = TextDate(.SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat)
            txtA1_MfgDate.Text = TextDate(.SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat)
            txtA2_Supplier.Text = .SubItems(D_LV_SUPPLIER).Text
            txtA2_Owner.Text = .SubItems(D_LV_OWNER).Text
            txtA2_PPQPacking.Text = .SubItems(D_LV_PPQ_PACKING).Text
            txtA2_PPQQty.Text = .SubItems(D_LV_PPQ_QTY).Text
            txtA2_CatchWeight.Text = .SubItems(D_LV_CATCH_WEIGHT).Text
            txtA2_ItemHeight.Text = .SubItems(D_LV_ITEM_HEIGHT).Text
            txtA2_ItemWidth.Text = .SubItems(D_LV_ITEM_WIDTH).Text
            txtA2_ItemDepth.Text = .SubItems(D_LV_ITEM_DEPTH).Text
            txtA2_ItemWeight.Text = .SubItems(D_LV_ITEM_WEIGHT).Text
            txtA3_UDF1.Text = .SubItems(D_LV_UDF1).Text
            txtA3_UDF2.Text = .SubItems(D_LV_UDF2).Text
            txtA3_UDF3.Text = .SubItems(D_LV_UDF3).Text
            txtA3_UDF4.Text = .SubItems(D_LV_UDF4).Text
            txtA3_UDF5.Text = .SubItems(D_LV_UDF5).Text
        End With
    End Sub

    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        ' When the selection is cleared the count is zero and nothing happens, so the fields keep
        ' showing the last current line.
        If lvwD_Listview.SelectedIndices.Count > 0 Then
            ' A line that is already current is not reloaded. This also stops the event raised
            ' from inside SelectLvwdLine from reloading the same line.
            If lvwD_Listview.SelectedIndices(0) <> m_lvwDPtr Then SelectLvwdLine(lvwD_Listview.SelectedIndices(0))
        End If
    End Sub

    Private Sub btnD_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Select.Click
        ' With nothing selected the button does nothing and the user stays on the list.
        If lvwD_Listview.SelectedIndices.Count = 0 Then Exit Sub
        SelectLvwdLine(lvwD_Listview.SelectedIndices(0))
        ' The transaction page is shown before the quantity box is focused, so focus lands on a
        ' visible control.
        SwitchTabPage(TAB_TRX, True)
        SetFocusTextbox(txtT_Qty, False)
    End Sub

    Private Sub btnT_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Get.Click
        GetPalletDetails()
    End Sub

    Private Sub btnT_ConfirmQty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_ConfirmQty.Click
        ConfirmQty()
    End Sub

    ''' <summary>
    ''' Moves the current line to a new pallet and loads that pallet.
    ''' </summary>
    Private Sub btnT_DupNewPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_DupNewPallet.Click
        Dim strNewPalletNo As String = ""
        ' Both a pallet number and a current item are needed. An empty item number means no line
        ' has been selected yet.
        If txtT_PalletNo.Text = "" Or txtT_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please select an item from the [Plt Items] tab.", Me.Text)
            Exit Sub
        End If
        ' Success needs both a non-negative return and a non-empty new pallet number through the
        ' ByRef argument. Otherwise the form is left as it was, with no message from this handler.
        If RF3_RECEIPT_DUPLICATE_CHECKIN_PALLET(strNewPalletNo) >= 0 And strNewPalletNo <> "" Then
            Sound_OK()
            InfoMsgBox("New pallet " & strNewPalletNo & " created.", Me.Text)
            ' The pallet number is replaced before GetPalletDetails runs, so the reload reads the
            ' new pallet.
            txtT_PalletNo.Text = strNewPalletNo
            GetPalletDetails()
        End If
    End Sub

    Private Sub btnT_PalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_PalletNo.Click
        ' If client validation fails, the popup is never opened and m_LastActiveControlName is not
        ' changed.
        If Not Process_btn_Click_ClientInfoValidation(txtT_Client, m_ClientInfo, Me) Then Exit Sub
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupPalletNos(Me, txtT_PalletNo, txtT_Client.Text, g_UserProfile.UserID)
    End Sub

    Private Sub btnA1_CustomLotNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_CustomLotNo.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupReceiptCustomLotNos(Me, txtA1_CustomLotNo, txtT_Client.Text, txtH_ReceiptNo.Text)
    End Sub

    Private Sub txtT_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_Client.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' The client text goes through ProcessText2 before the client handler reads it, and
            ' the pallet number box is passed to that handler.
            ProcessText2(txtT_Client)
            Process_txtClient_KeyUp_Event(txtT_Client, txtT_PalletNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtH_ReceiptNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_ReceiptNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter here only runs ProcessText2. No lookup or focus move follows.
            ProcessText2(txtH_ReceiptNo)
        End If
    End Sub

    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        ' Resizing happens only off WINCE and when YScaling is below 2.5, and otherwise the height
        ' is left alone. For example, at a YScaling of 2.0 the height is 370 while SIP is enabled
        ' and 530 while it is disabled, a difference of 80 scaled units.
        If g_Platform <> "WINCE" Then
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    TabControl1.Height = CInt(185 * g_DeviceInfo.YScaling)
                Else
                    TabControl1.Height = CInt(265 * g_DeviceInfo.YScaling)
                End If
            End If
        End If
    End Sub

End Class
