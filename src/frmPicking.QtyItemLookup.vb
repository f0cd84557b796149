' Matches the item scanned on the quantity tab against the outstanding pick lines held in the
' private detail list view. It copies the first matching line into m_PickLine and into the form's
' detail, quantity, attribute and UDF fields. It also sets the serial-number, quantity and UOM
' editing mode from m_ProductInfo. TQ_GetItemRecord drives the lookup, calls MatchLvwDSkuItem once
' per row and relies on m_ProductInfo already holding the scanned item and on the list view
' already being filled. A carton-number key handler fetches a carton record and either picks it at
' once or moves focus to the quantity box.
Imports WMS_RF3.modFunctions

Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3.modGlobalVariables

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Returns 0 on success and a distinct negative code for each failure, so callers can tell them
    ''' apart: -1 no client (also switches to tab page 0), -2 no item, -9 item not ACTIVE, -6 no
    ''' outstanding lines, -7 no line for this item. Every failure sounds an error, shows a message
    ''' and sets focus before returning.
    ''' </summary>
    Private Function TQ_GetItemRecord() As Integer
        Dim NextLvwDIndex As Integer
        Dim SkuItemFound As Boolean

        ' The client is checked before the item, so a missing client sends the user back to the
        ' first tab. The current page is saved in m_PreviousTabControlPage before the switch,
        ' keeping a record of where the user was.
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_Client, False)
            Return -1
        ElseIf txtTQ_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            Return -2
        End If

        ' Check status
        ShowWaitCursor()
        ' The status is read from m_ProductInfo and is not fetched here, so that object must
        ' already describe the scanned item. The wait cursor is hidden on both the failure path
        ' and the normal path.
        If m_ProductInfo.Status <> "ACTIVE" Then
            Sound_Error()
            ErrorMsgBox("Item " & txtTQ_ItemNo.Text & " is currently in " & m_ProductInfo.Status & " status. Only items with ACTIVE status can be transacted.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            HideWaitCursor()
            Return -9
        End If

        HideWaitCursor()

        ' This description comes from the product master; it is overwritten from the matched pick
        ' line further down.
        txtTQ_ItemDescription.Text = m_ProductInfo.ItemNo & " - " & m_ProductInfo.ItemDescription
        txtTQ_ItemDescription.Tag = m_ProductInfo.ItemNo

        ' The wording of the empty-list message depends on whether picking is by Sales Order or by
        ' Work Order, as set by the header radio button.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            If rbH_PickBySO.Checked = True Then
                Sound_Error()
                ErrorMsgBox("There are no outstanding items in the Sales Order!", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox("There are no outstanding items in the Picking Work Order!", Me.Text)
            End If
            SetFocusTextbox(txtTQ_ItemNo, False)
            Return -6
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Use Attributes to query to match the exact item
        ''''''''''''''''''''''''''''''''''''''''''''''''''''

        ClearAttr1Page()
        ' The attribute pages, the UDF pages and m_PickLine are all cleared before the search, so
        ' a failed match (-7) leaves no values from a previous item behind.
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()
        ClearSOUDFPage()
        ClearSDUDFPage()

        m_PickLine.Clear()

        ' Flags Y, T and R show the serial button and lock quantity and UOM; these two branches
        ' currently set identical values. Flag O shows the button but leaves quantity editable.
        ' Any other value, including empty, hides the button, unlocks quantity and UOM, and shows
        ' "-" as the serial item label.
        If m_ProductInfo.SerialNoFlag = "Y" Or m_ProductInfo.SerialNoFlag = "T" Then
            btnTQ_Serial.Visible = True
            txtTQ_Qty.ReadOnly = True
            lblTS_ItemNo.Text = txtTQ_ItemNo.Text
            txtTQ_UOM.ReadOnly = True
        ElseIf m_ProductInfo.SerialNoFlag = "R" Then
            btnTQ_Serial.Visible = True
            txtTQ_Qty.ReadOnly = True
            lblTS_ItemNo.Text = txtTQ_ItemNo.Text
            txtTQ_UOM.ReadOnly = True
        ElseIf m_ProductInfo.SerialNoFlag = "O" Then
            btnTQ_Serial.Visible = True
            txtTQ_Qty.ReadOnly = False
            lblTS_ItemNo.Text = txtTQ_ItemNo.Text
            txtTQ_UOM.ReadOnly = True
        Else
            btnTQ_Serial.Visible = False
            txtTQ_Qty.ReadOnly = False
            lblTS_ItemNo.Text = "-"
            txtTQ_UOM.ReadOnly = False
        End If

        SkuItemFound = False

        ' The scan stops at the first match (Exit For), so when the item appears on several lines
        ' the earliest row in list order is used. Passing an empty SKU makes MatchLvwDSkuItem
        ' compare only the item-number column.
        For NextLvwDIndex = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
            SkuItemFound = MatchLvwDSkuItem(NextLvwDIndex, txtTQ_ItemNo.Text, "")

            If SkuItemFound = True Then
                ' Extract information to m_PickLine object
                With m_PickLine
                    ' Columns are read partly by hard-coded index (1 item, 2 required, 3 picked, 5
                    ' UOM, 6-9 grade/lot/batch/custom lot, 10-12 source pallet/zone/location,
                    ' 17-19 size/colour/class) and partly by D_LV_ constants. Both must match the
                    ' order in which the list view columns are filled.
                    .ItemNo = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(1).Text
                    .ItemDescription = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(13).Text
                    ' Pass the TaskActivityNo to backend so we are able to save rec in WM_TASK_ACTIVITY_DETAIL
                    .TaskActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(32).Text)

                    .TaskNo = CInt2(m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_TASK_NO).Text)
                    .ActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_ACTIVITY_NO).Text)

                    ' To check whether the unit has changed
                    m_Previous_TaskActivityNo = .TaskActivityNo

                    .PalletNoFrom = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(10).Text
                    .ZoneFrom = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(11).Text
                    .LocationFrom = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(12).Text
                    .QtyReq = CDbl2(m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(2).Text)
                    .QtyPicked = CDbl2(m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(3).Text)
                    ' The balance is derived rather than read from a column. For example, required
                    ' 10 and picked 4 give a balance of 6, which is shown both as the detail
                    ' balance and as the open quantity on the quantity tab.
                    .QtyBal = .QtyReq - .QtyPicked
                    .UOM = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(5).Text
                    .PalletNoTo = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(16).Text
                    .DespatchStation = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(15).Text
                    .Grade = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(6).Text)
                    .LotNo = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(7).Text)
                    .BatchNo = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(8).Text)
                    .CustomLotNo = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(9).Text)
                    .RecNum = CInt2(m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(14).Text)
                    .ItemSize = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(17).Text
                    .ItemColor = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(18).Text
                    .ItemClass = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(19).Text
                    .Supplier = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SUPPLIER).Text)
                    .Owner = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_OWNER).Text)
                    .CountryOrigin = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_COUNTRY_ORIGIN).Text)
                    .PPQPacking = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_PPQ_PACKING).Text)
                    .PPQQty = CDbl2(m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_PPQ_QTY).Text)

                    .PH_UDF1 = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_PH_UDF1).Text)
                    .PH_UDF2 = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_PH_UDF2).Text)
                    .PH_UDF3 = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_PH_UDF3).Text)
                    .PH_UDF4 = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_PH_UDF4).Text)
                    .PH_UDF5 = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_PH_UDF5).Text)

                    .Remark = (m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_REMARK).Text)
                    ' Expiry and manufacturing dates are parsed from the list view text using the
                    ' logged-in user's date format, so they depend on the same format having been
                    ' used when the list was filled.
                    .ExpiryDate = DBDateFromText((m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_EXPIRY_DATE).Text), g_UserProfile.DateFormat)
                    .MfgDate = DBDateFromText((m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_MFG_DATE).Text), g_UserProfile.DateFormat)
                    .SONo = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_NO).Text
                    .SOLineNo = CInt2(m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_WO_SO_LINE_NO).Text)
                    .SO_UDF1 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF1).Text
                    .SO_UDF2 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF2).Text
                    .SO_UDF3 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF3).Text
                    .SO_UDF4 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF4).Text
                    .SO_UDF5 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF5).Text
                    .SO_UDF6 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF6).Text
                    .SO_UDF7 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF7).Text
                    .SO_UDF8 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF8).Text
                    .SO_UDF9 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF9).Text
                    .SO_UDF10 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SO_UDF10).Text

                    .SD_UDF1 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF1).Text
                    .SD_UDF2 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF2).Text
                    .SD_UDF3 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF3).Text
                    .SD_UDF4 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF4).Text
                    .SD_UDF5 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF5).Text
                    .SD_UDF6 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF6).Text
                    .SD_UDF7 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF7).Text
                    .SD_UDF8 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF8).Text
                    .SD_UDF9 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF9).Text
                    .SD_UDF10 = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SD_UDF10).Text
                    .ReceiptNo = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_RECEIPT_NO).Text

                    .SerialNoFlag = m_lvwD_ListviewPrivate.Items(NextLvwDIndex).SubItems(D_LV_SERIAL_NO_FLAG).Text

                    ' The matched line is mirrored into the detail tab display as well as into the
                    ' quantity tab's read-only work-order fields.
                    txtD_PalletNo.Text = .PalletNoFrom
                    txtD_Zone.Text = .ZoneFrom
                    txtD_Location.Text = .LocationFrom
                    txtD_QtyReq.Text = .QtyReq
                    txtD_QtyPicked.Text = .QtyPicked
                    txtD_QtyBal.Text = .QtyBal
                    lblD_UOM.Text = .UOM
                    txtTQ_ItemDescription.Text = .ItemNo & " - " & .ItemDescription
                    txtTQ_ItemDescription.Tag = .ItemNo
                    txtTQ_WOQtyOpen.Text = .QtyBal
                    lblTQ_WOUOM.Text = .UOM

                    ' Check UOM from so and from sku master must tally
                    ' if m_ProductInfo.SerialNoFlag = "Y" then UOM is fixed as what is found in SO or WO
                    ' Allow different UOM if the item is non serial
                    If Not txtTQ_UOM.Text = .UOM Then
                        ' An empty UOM box takes the line's UOM. For a non-serial item, a UOM
                        ' already typed is kept only if UOMListIndexOf finds it among the
                        ' product's units (index 0 or above). For example, if the line UOM is CTN
                        ' and the user typed PCS, and PCS is in the list, PCS stays.
                        If txtTQ_UOM.Text = "" Then
                            txtTQ_UOM.Text = .UOM
                        Else
                            ' The non-empty check is needed because InStr with an empty search
                            ' string returns a position greater than zero, which would wrongly
                            ' treat a blank flag as serial.
                            If m_ProductInfo.SerialNoFlag <> "" AndAlso InStr("YTRO", m_ProductInfo.SerialNoFlag) > 0 Then
                                ' If the Serial number flag is "Y" Or T, R or O pre-fill the UOM from SO. User cannot change UOM
                                txtTQ_UOM.Text = .UOM
                            Else
                                ' The item is non serial we can load default UOM from Sales Order
                                Dim iIndex As Integer
                                iIndex = m_ProductInfo.UOMListIndexOf(txtTQ_UOM.Text)

                                If iIndex < 0 Then
                                    txtTQ_UOM.Text = .UOM
                                End If
                            End If
                        End If
                    End If

                    txtTQ_Grade.Text = .Grade

                    ' Only the first character of the grade is tested. For example, grade "BA"
                    ' ticks the bonded box, while "AB" or an empty grade clears it.
                    If Mid(txtTQ_Grade.Text, 1, 1) = "B" Then
                        chkTQ_BondedStatus.Checked = True
                    Else
                        chkTQ_BondedStatus.Checked = False
                    End If

                    txtTQ_WOPalletFrom.Text = .PalletNoFrom
                    txtTQ_WOLocationFrom.Text = .LocationFrom
                    txtTQ_WOZoneFrom.Text = .ZoneFrom

                    txtA1_LotNo.Text = .LotNo
                    txtA1_BatchNo.Text = .BatchNo
                    txtA1_ExpiryDate.DateValue = .ExpiryDate
                    txtA1_MfgDate.DateValue = .MfgDate
                    txtA1_ItemClass.Text = .ItemClass
                    txtA1_ItemColor.Text = .ItemColor
                    txtA1_ItemSize.Text = .ItemSize
                    txtA1_CountryOrigin.Text = .CountryOrigin
                    txtA2_Owner.Text = .Owner
                    txtA1_CustomLotNo.Text = .CustomLotNo

                    txtA3_UDF1.Text = .PH_UDF1
                    txtA3_UDF2.Text = .PH_UDF2
                    txtA3_UDF3.Text = .PH_UDF3
                    txtA3_UDF4.Text = .PH_UDF4
                    txtA3_UDF5.Text = .PH_UDF5
                    txtA4_LineRemark.Text = .Remark

                    txtSO_UDF1.Text = .SO_UDF1
                    txtSO_UDF2.Text = .SO_UDF2
                    txtSO_UDF3.Text = .SO_UDF3
                    txtSO_UDF4.Text = .SO_UDF4
                    txtSO_UDF5.Text = .SO_UDF5
                    txtSO_UDF6.Text = .SO_UDF6
                    txtSO_UDF7.Text = .SO_UDF7
                    txtSO_UDF8.Text = .SO_UDF8
                    txtSO_UDF9.Text = .SO_UDF9
                    txtSO_UDF10.Text = .SO_UDF10

                    txtSD_UDF1.Text = .SD_UDF1
                    txtSD_UDF2.Text = .SD_UDF2
                    txtSD_UDF3.Text = .SD_UDF3
                    txtSD_UDF4.Text = .SD_UDF4
                    txtSD_UDF5.Text = .SD_UDF5
                    txtSD_UDF6.Text = .SD_UDF6
                    txtSD_UDF7.Text = .SD_UDF7
                    txtSD_UDF8.Text = .SD_UDF8
                    txtSD_UDF9.Text = .SD_UDF9
                    txtSD_UDF10.Text = .SD_UDF10

                    ' The pack-to pallet is filled from the line only when it is blank, so a
                    ' pallet the user has already entered is kept across items.
                    If cboTQ_PackPalletNo.Text = "" Then
                        cboTQ_PackPalletNo.Text = .PalletNoTo
                    End If

                End With

                ' When picking by Sales Order, GetSOLineMatchingPallet is called only if the
                ' matched line carries neither a source location nor a source pallet.
                If rbH_PickBySO.Checked = True And txtTQ_WOLocationFrom.Text = "" And txtTQ_WOPalletFrom.Text = "" Then
                    GetSOLineMatchingPallet()
                End If

                Exit For
            End If
        Next

        If SkuItemFound = False Then
            If rbH_PickBySO.Checked = True Then
                Sound_Error()
                ErrorMsgBox("There is no outstanding pick qty for this item " & txtTQ_ItemNo.Text & " in the Sales Order " & (txtH_SONo.Text) & "!", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox("There is no outstanding pick qty for this item " & (txtTQ_ItemNo.Text) & " in the Picking Work Order " & (txtH_WONo.Text) & "!", Me.Text)
            End If
            SetFocusTextbox(txtTQ_ItemNo, False)
            Return -7
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Reset the attribute pages
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        If m_ProductInfo.BatchNoFlag = "Y" _
            Or m_ProductInfo.LotNoFlag = "Y" _
            Or m_ProductInfo.ExpiryDateFlag = "Y" _
            Or m_ProductInfo.MfgDateFlag = "Y" _
            Or m_ProductInfo.ItemSizeFlag = "Y" _
            Or m_ProductInfo.ItemColorFlag = "Y" _
            Or m_ProductInfo.ItemClassFlag = "Y" _
            Or m_ProductInfo.CountryOriginFlag = "Y" Then

            ' The page 1 acknowledge box is shown only when the item has at least one of these
            ' attribute flags and m_CheckAttrPage1 is set. If the flags are present but the check
            ' is off, the box's visibility is left as it was.
            If m_CheckAttrPage1 = True Then
                ShowAcknowledgeCheckbox(chkA1_Acknowledge)
            End If
        Else
            chkA1_Acknowledge.Visible = False
        End If

        ' Page 2 follows the same rule, using the catch-weight, dimension, non-standard-pack,
        ' supplier and owner flags with m_CheckAttrPage2.
        If m_ProductInfo.CatchWeightFlag = "Y" _
            Or m_ProductInfo.DimensionsFlag = "Y" _
            Or m_ProductInfo.NonStandardPackFlag = "Y" _
            Or m_ProductInfo.SupplierFlag = "Y" _
            Or m_ProductInfo.OwnerFlag = "Y" Then

            If m_CheckAttrPage2 = True Then
                ShowAcknowledgeCheckbox(chkA2_Acknowledge)
            End If
        Else
            chkA2_Acknowledge.Visible = False
        End If

        ' Pages 3 and 4 depend on the values just copied from the matched line, not on product
        ' flags. A line with all UDFs blank, or a blank remark, hides the corresponding box.
        If txtA3_UDF1.Text <> "" Or _
        txtA3_UDF2.Text <> "" Or _
        txtA3_UDF3.Text <> "" Or _
        txtA3_UDF4.Text <> "" Or _
        txtA3_UDF5.Text <> "" Then

            If m_CheckAttrPage3 = True Then
                ShowAcknowledgeCheckbox(chkA3_Acknowledge)
            End If
        Else
            chkA3_Acknowledge.Visible = False
        End If

        If txtA4_LineRemark.Text <> "" Then
            If m_CheckAttrPage4 = True Then
                ShowAcknowledgeCheckbox(chkA4_Acknowledge)
            End If
        Else
            chkA4_Acknowledge.Visible = False
        End If

        ' Set focus
        If txtTQ_Location.Text = "" Then
            ' Focus goes to the first empty field among location, pallet and quantity. If all
            ' three are filled, it goes to UOM.
            SetFocusTextbox(txtTQ_Location, False)
        ElseIf txtTQ_PalletNo.Text = "" Then
            SetFocusTextbox(txtTQ_PalletNo, False)
        ElseIf txtTQ_Qty.Text = "" Then
            SetFocusTextbox(txtTQ_Qty, False)
        Else
            SetFocusTextbox(txtTQ_UOM, False)
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Tests a single list view row by index and returns True only if no check rejects it; the
    ''' result starts as False so every early exit reports no match. With an empty InSkuNo, only
    ''' column 1 is compared to InItemNo. Otherwise InItemNo is ignored and column 1 is compared to
    ''' m_SkuInfo.ItemNo.
    ''' </summary>
    Private Function MatchLvwDSkuItem(ByVal InPtr As Integer, ByVal InItemNo As String, Optional ByVal InSkuNo As String = "") As Boolean
        Dim objCurrLvwItem As ListViewItem

        objCurrLvwItem = m_lvwD_ListviewPrivate.Items(InPtr)

        MatchLvwDSkuItem = False

        If InSkuNo = "" Then
            If objCurrLvwItem.SubItems(1).Text <> InItemNo Then
                Exit Function
            End If
        Else
            If objCurrLvwItem.SubItems(1).Text <> m_SkuInfo.ItemNo Then
                Exit Function
            ElseIf m_ProductInfo.ItemSizeFlag = "Y" And objCurrLvwItem.SubItems(17).Text <> "" And objCurrLvwItem.SubItems(17).Text <> m_SkuInfo.ItemSize Then
                Exit Function
            ElseIf m_ProductInfo.ItemColorFlag = "Y" And objCurrLvwItem.SubItems(18).Text <> "" And objCurrLvwItem.SubItems(18).Text <> m_SkuInfo.ItemColor Then
                Exit Function
            ElseIf m_ProductInfo.ItemClassFlag = "Y" And objCurrLvwItem.SubItems(19).Text <> "" And objCurrLvwItem.SubItems(19).Text <> m_SkuInfo.ItemClass Then
                Exit Function
            End If
        End If

        MatchLvwDSkuItem = True

    End Function


#Region "Carton Picking CR"
    ''' <summary>
    ''' Every key release passes the text through ProcessText2, but only Enter triggers a lookup,
    ''' and an empty carton number does nothing.
    ''' </summary>
    Private Sub txtTHB_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTHB_CartonNo.KeyUp
        Dim intRtnCode As Integer
        ProcessText2(txtTHB_CartonNo)
        If e.KeyCode = Keys.Enter Then
            If txtTHB_CartonNo.Text = "" Then Exit Sub

            ' Only a zero return together with an item number of "CTN" picks the carton
            ' immediately. Any other outcome, including a failed lookup, moves focus to the
            ' quantity box for manual entry.
            intRtnCode = GetCartonRecord_BELDAVIK()

            If intRtnCode = 0 And txtTHB_ItemNo.Text = "CTN" Then
                PickItem_BELDAVIK()
            Else
                SetFocusTextbox(txtTHB_Qty, False)
            End If

        End If

    End Sub

#End Region

End Class
