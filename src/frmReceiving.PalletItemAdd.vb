' Validates the receiving form's header, quantity, grade and product-attribute inputs, checks any
' excess over the expected ASN quantity, and then posts one item line onto the current receiving
' pallet. Control runs down a chain of guard checks; each failing check sounds an error, shows a
' message, moves the user to the tab and field at fault, and returns its own negative code.
' Attribute checks for a page are skipped with GoTo when that page's acknowledge box is visible
' and ticked. After posting, a positive result is decoded into completion flags kept on the form,
' a putaway location may be suggested, the item inputs are cleared and a completion message may be
' shown. The function reads and writes form state such as m_ProductInfo, m_ClientInfo,
' m_ReceiptHeader, CurrentPalletNo and CurrentPalletItemCount.
Option Explicit On
Imports System.Data.SqlClient
Imports WMS_RF3.modSQL2K
Imports WMS_RF3.modUI
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modSound
Imports WMS_RF3.clsGradeList
Imports WMS_RF3.modPrint
Imports System.Text
Imports NetworkPrintingHelper

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Add Item to pallet"
    ''' <summary>
    ''' Returns 0 on success, a distinct negative code for each failed input check, or the negative
    ''' result of RF3A_RECEIPT_ADD_ITEM_TO_PALLET unchanged; a positive posting result is reduced to
    ''' 0 after its completion digits are stored.
    ''' </summary>
    Private Function AddItemToPallet() As Integer
        ' ASNCompleted is local and comes from the units digit of the posting result, while
        ' m_bASNCompleted is a form field taken from the tens digit.
        Dim ASNCompleted As Boolean
        Dim iReturnVal As Integer
        Dim dItemQty, dConvItemQty, dASNQty As Double
        Dim sItemUOM, sASNUOM As String

        ' Moving to the quantity page first, and recording the page being left, puts the fields
        ' checked below on screen; header and attribute failures switch pages again.
        If m_CurrentTabControlPage <> TabNum.T_Qty Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabNum.T_Qty, True)
        End If

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabNum.H, True)
            SetFocusTextbox(txtH_Client, False)
            Return -1
        ElseIf m_ClientInfo.StkcountStocktakeFlag = "Y" Then
            Sound_Error()
            ErrorMsgBox(m_ClientInfo.Client & " is currently doing a STOCKTAKE evercise. No receiving is allowed.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabNum.H, True)
            SetFocusTextbox(txtH_Client, False)
            Return -9
        ElseIf txtH_ReceiptNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Receipt No must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabNum.H, True)
            SetFocusTextbox(txtH_ReceiptNo, False)
            Return -2
        ElseIf cboTQ_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboTQ_PalletNo.Focus()
            Return -4
        ElseIf txtTQ_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            Return -5
        ElseIf txtTQ_UOM.Text = "" Then
            Sound_Error()
            ErrorMsgBox("UOM must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_UOM, False)
            Return -6
        ElseIf txtTQ_Qty.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Qty must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Qty, False)
            Return -7
        Else
            ' A quantity of zero or less is refused with -73, a code the outstanding-ASN check
            ' below also returns.
            dItemQty = CDbl2(txtTQ_Qty.Text)
            If dItemQty <= 0 Then
                Sound_Error()
                ErrorMsgBox("Qty must be greater than ZERO!", Me.Text)
                SetFocusTextbox(txtTQ_Qty, False)
                Return -73
            End If

            If txtTQ_Grade.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Grade must be specified.", Me.Text)
                SetFocusTextbox(txtTQ_Grade, False)
                Return -80
            ElseIf GradeList.ContainsKey(txtTQ_Grade.Text) = False Then
                Sound_Error()
                ErrorMsgBox(txtTQ_Grade.Text & " is an invalid grade.", Me.Text)
                txtTQ_Grade.Text = ""
                SetFocusTextbox(txtTQ_Grade, False)
                Return -81
            Else
                ' A bonded item needs a custom lot number; this check sits before the acknowledge
                ' skip, so ticking acknowledge does not bypass it.
                If chkTQ_BondedStatus.Checked = True Then
                    If txtA1_CustomLotNo.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("Custom Lot No must be specified.", Me.Text)
                        m_PreviousTabControlPage = m_CurrentTabControlPage
                        SwitchTabPage(TabNum.A1, True)
                        SetFocusTextbox(txtA1_CustomLotNo, False)
                        Return -10
                    End If
                End If

                ' When the first attribute page's acknowledge box is shown and ticked, every
                ' required-field check for that page is skipped; And evaluates both sides here.
                If chkA1_Acknowledge.Visible = True And chkA1_Acknowledge.Checked = True Then
                    GoTo Skip_Attr1
                End If
                ' Each product flag equal to "Y" makes its field mandatory; checks run in a fixed
                ' order, so only the first empty field is reported, with codes -9010 to -9080 in
                ' steps of 10.
                If m_ProductInfo.BatchNoFlag = "Y" And txtA1_BatchNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Batch No must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A1, True)
                    SetFocusTextbox(txtA1_BatchNo, False)
                    Return -9010
                End If
                If m_ProductInfo.LotNoFlag = "Y" And txtA1_LotNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Lot No must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A1, True)
                    SetFocusTextbox(txtA1_LotNo, False)
                    Return -9020
                End If
                If m_ProductInfo.ExpiryDateFlag = "Y" And txtA1_ExpiryDate.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Expiry Date must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A1, True)
                    SetFocusTextbox(txtA1_ExpiryDate, False)
                    Return -9030
                End If
                If m_ProductInfo.MfgDateFlag = "Y" And txtA1_MfgDate.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Manufacturing Date must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A1, True)
                    SetFocusTextbox(txtA1_MfgDate, False)
                    Return -9040
                End If
                If m_ProductInfo.ItemClassFlag = "Y" And txtA1_ItemClass.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Item Class must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A1, True)
                    SetFocusTextbox(txtA1_ItemClass, False)
                    Return -9050
                End If
                If m_ProductInfo.ItemColorFlag = "Y" And txtA1_ItemColor.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Item Color must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A1, True)
                    SetFocusTextbox(txtA1_ItemColor, False)
                    Return -9060
                End If
                If m_ProductInfo.ItemSizeFlag = "Y" And txtA1_ItemSize.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Item Size must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A1, True)
                    SetFocusTextbox(txtA1_ItemSize, False)
                    Return -9070
                End If
                If m_ProductInfo.CountryOriginFlag = "Y" And txtA1_CountryOrigin.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Country of Origin must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A1, True)
                    SetFocusTextbox(txtA1_CountryOrigin, False)
                    Return -9080
                End If
Skip_Attr1:
                ' The second attribute page has its own acknowledge skip, covering catch weight
                ' through owner, with codes -9090 to -9170.
                If chkA2_Acknowledge.Visible = True And chkA2_Acknowledge.Checked = True Then
                    GoTo Skip_Attr2
                End If
                If m_ProductInfo.CatchWeightFlag = "Y" And txtA2_CatchWeight.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Catch Weight must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A2, True)
                    SetFocusTextbox(txtA2_CatchWeight, False)
                    Return -9090
                End If
                ' Dimensions count as one requirement but need height, width and depth, and the
                ' first blank one is reported.
                If m_ProductInfo.DimensionsFlag = "Y" Then
                    If txtA2_ItemHeight.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("Item Height must be specified.", Me.Text)
                        m_PreviousTabControlPage = m_CurrentTabControlPage
                        SwitchTabPage(TabNum.A2, True)
                        SetFocusTextbox(txtA2_ItemHeight, False)
                        Return -9100
                    ElseIf txtA2_ItemWidth.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("Item Width must be specified.", Me.Text)
                        m_PreviousTabControlPage = m_CurrentTabControlPage
                        SwitchTabPage(TabNum.A2, True)
                        SetFocusTextbox(txtA2_ItemWidth, False)
                        Return -9110
                    ElseIf txtA2_ItemDepth.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("Item Depth must be specified.", Me.Text)
                        m_PreviousTabControlPage = m_CurrentTabControlPage
                        SwitchTabPage(TabNum.A2, True)
                        SetFocusTextbox(txtA2_ItemDepth, False)
                        Return -9120
                    End If
                End If
                If m_ProductInfo.WeightRequiredFlag = "Y" And txtA2_ItemWeight.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Item Weight must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A2, True)
                    SetFocusTextbox(txtA2_ItemWeight, False)
                    Return -9130
                End If
                ' A non-standard pack needs both the PPQ packing and the PPQ quantity.
                If m_ProductInfo.NonStandardPackFlag = "Y" Then
                    If txtA2_PPQPacking.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("PPQ Packing must be specified.", Me.Text)
                        m_PreviousTabControlPage = m_CurrentTabControlPage
                        SwitchTabPage(TabNum.A2, True)
                        SetFocusTextbox(txtA2_PPQPacking, False)
                        Return -9140
                    ElseIf txtA2_PPQQty.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("PPQ Qty must be specified.", Me.Text)
                        m_PreviousTabControlPage = m_CurrentTabControlPage
                        SwitchTabPage(TabNum.A2, True)
                        SetFocusTextbox(txtA2_PPQQty, False)
                        Return -9150
                    End If
                End If
                ' A blank item supplier is filled from the header supplier, so the header value is
                ' the one posted; the error is raised only when both are empty.
                If m_ProductInfo.SupplierFlag = "Y" Then
                    If txtA2_Supplier.Text = "" Then
                        If txtH_Supplier.Text = "" Then
                            Sound_Error()
                            ErrorMsgBox("Supplier must be specified.", Me.Text)
                            m_PreviousTabControlPage = m_CurrentTabControlPage
                            SwitchTabPage(TabNum.A2, True)
                            SetFocusTextbox(txtA2_Supplier, False)
                            Return -9160
                        Else
                            txtA2_Supplier.Text = txtH_Supplier.Text
                        End If
                    End If
                End If
                If m_ProductInfo.OwnerFlag = "Y" And txtA2_Owner.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Customer/Owner must be specified.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TabNum.A2, True)
                    SetFocusTextbox(txtA2_Owner, False)
                    Return -9170
                End If
Skip_Attr2:
                ' CurrentPalletNo is brought in line with the pallet combo before posting.
                If CurrentPalletNo <> cboTQ_PalletNo.Text Then
                    CurrentPalletNo = cboTQ_PalletNo.Text
                End If

                Dim m_MixItemOnReceiptPallet As Boolean
                ' The receipt type picks which client flag allows mixed items on a pallet; RETURNS
                ' uses the returns flag and every other type uses the receipt flag.
                If cboH_ReceiptType.Text = "RETURNS" Then
                    m_MixItemOnReceiptPallet = IIf(m_ClientInfo.ReturnsPalletAllowMixItemFlag = "Y", True, False)
                Else
                    m_MixItemOnReceiptPallet = IIf(m_ClientInfo.ReceiptPalletAllowMixItemFlag = "Y", True, False)
                End If

                Dim m_bValidateScannedBarcode As Boolean
                m_bValidateScannedBarcode = False
                ' Scanned-barcode validation is requested from the posting call only for these two
                ' customisation codes.
                If m_ClientInfo.CustomisationCode = "TOSHIBA" Or m_ClientInfo.CustomisationCode = "1" Then
                    m_bValidateScannedBarcode = True
                End If

                Dim sTempUOM, sTemp, sExpectedASNUOM As String
                sItemUOM = txtTQ_UOM.Text
                ' The converted quantity starts equal to the entered one, so when the item UOM
                ' matches the ASN UOM the excess check compares them directly.
                dConvItemQty = dItemQty
                sTempUOM = sItemUOM
                dASNQty = CDbl2(txtTQ_ASNQty.Text)
                sASNUOM = lblTQ_ASNUOM.Text

                ' The excess-quantity limit is applied here only on ASN receipts for clients that
                ' allow excess receipts; in other cases this block is skipped entirely.
                If m_ReceiptHeader.ASNFlag = "Y" And m_ClientInfo.ReceiptAllowExcessReceiptFlag = "Y" Then
                    ' With nothing outstanding, the item is refused unless the client allows
                    ' unlisted items, in which case the jump also avoids the percentage formula,
                    ' which divides by dASNQty.
                    If dASNQty = 0 Then
                        If m_ClientInfo.ReceiptAllowUnlistedItemFlag <> "Y" Then
                            Sound_Error()
                            ErrorMsgBox("There is no outstanding ASN qty for Item " & vbNewLine & vbNewLine & ErrorItemAttributesText() & vbNewLine & vbNewLine & " in ASN receipt " & txtH_ReceiptNo.Text & "!", Me.Text)
                            SetFocusTextbox(txtTQ_Qty, False)
                            Return -73
                        Else
                            GoTo Skip_CheckExcessReceipt
                        End If
                    End If
                    ' When the UOMs differ, SP_RF3_CALC_WHOLE_LOOSE fills dConvItemQty, which the
                    ' code then treats as the quantity in the ASN UOM (the message below labels it
                    ' with sASNUOM); its other outputs are not used here.
                    If sItemUOM <> sASNUOM Then
                        sTemp = ""
                        Dim wQty As Decimal = 0
                        sTempUOM = ""
                        Dim lQty As Decimal = 0
                        sExpectedASNUOM = ""
                        SP_RF3_CALC_WHOLE_LOOSE(txtH_Client.Text, m_ProductInfo.ItemNo, sItemUOM, dItemQty, sTemp, wQty, sTempUOM, lQty, sExpectedASNUOM, dConvItemQty)
                    End If
                    Dim iDiffQty As Double
                    ' Example: ASN 100, converted 108 gives a difference of 8, which is 8% and is
                    ' refused with -71 if the limit is 5. ASN 10, received 11 gives 10%, but a
                    ' difference of 1 or less is never refused here.
                    iDiffQty = dConvItemQty - dASNQty
                    If dConvItemQty > dASNQty Then
                        If iDiffQty * 100 / dASNQty > m_ClientInfo.ReceiptASNExcessQtyPercent Then
                            If iDiffQty > 1 Then
                                Sound_Error()
                                ' The message shows the entered quantity and UOM and, when the
                                ' UOMs differ, its converted quantity in the ASN UOM next to it.
                                Dim sMsg As New StringBuilder
                                sMsg.Append("Receipt Qty (" & dItemQty & " " & sItemUOM)
                                If sItemUOM <> sASNUOM Then
                                    sMsg.Append(" = " & dConvItemQty & " " & sASNUOM)
                                End If
                                sMsg.Append(") cannot exceed expected ASN qty (" & dASNQty & " " & sASNUOM & ") by " & m_ClientInfo.ReceiptASNExcessQtyPercent.ToString & "% !")
                                ErrorMsgBox(sMsg.ToString, Me.Text)
                                SetFocusTextbox(txtTQ_Qty, False)
                                Return -71
                            End If
                        End If
                    End If
                End If
Skip_CheckExcessReceipt:
                ' The posting call takes the record number, a literal True, the mix-item policy
                ' and the barcode-validation choice, and returns the result code handled below.
                iReturnVal = RF3A_RECEIPT_ADD_ITEM_TO_PALLET(m_RecNum, True, m_MixItemOnReceiptPallet, m_bValidateScannedBarcode)
                ' On -26, focus returns to the pallet combo and no field is cleared.
                If iReturnVal = -26 Then
                    cboTQ_PalletNo.Focus()
                    Return iReturnVal
                End If

                ' For every other result the item field gets focus with its text selected, so the
                ' next scan overwrites it.
                SetFocusTextbox(txtTQ_ItemNo, False)
                txtTQ_ItemNo.SelectAll()
                If iReturnVal < 0 Then
                    ' The global g_ClearTextboxAfterErrorTrx setting decides whether the quantity
                    ' page is cleared after a failed post.
                    If g_ClearTextboxAfterErrorTrx = True Then
                        ClearTrxQtyPage(False)
                    End If
                    Return iReturnVal
                Else
                    ' On ASN receipts, m_ASNLastUpdate stores the value SP_RF3_GET_LAST_UPDATE
                    ' returns for this client's receipt under "RECEIPT_ASN".
                    If m_ReceiptHeader.ASNFlag = "Y" Then m_ASNLastUpdate = SP_RF3_GET_LAST_UPDATE("RECEIPT_ASN", txtH_Client.Text, txtH_ReceiptNo.Text, "", "")
                    ' Positive results carry completion flags as decimal digits: units ASN line,
                    ' tens ASN, hundreds PO line, thousands PO.
                    ASNCompleted = IIf((iReturnVal And 1) = 1, True, False)
                    ' Example: 1011 gives units 1 (ASN line), (1011\10) Mod 10 = 1 (ASN),
                    ' (1011\100) Mod 10 = 0 (PO line), and (1011\1000) Mod 10 = 1 (PO). The units
                    ' flag is read with And 1, which tests for an odd value and matches the digit
                    ' when digits are 0 or 1.
                    m_bASNCompleted = IIf(((iReturnVal \ 10) Mod 10) = 1, True, False)
                    m_bPOLineCompleted = IIf(((iReturnVal \ 100) Mod 10) = 1, True, False)
                    m_bPOCompleted = IIf(((iReturnVal \ 1000) Mod 10) = 1, True, False)

                    ' With location-at-start enabled, a location is suggested when the ASN line is
                    ' not complete or no location has been entered: crossdock receipts get
                    ' "CROSSDOCK", and all others get the current bin from the putaway lookup.
                    If m_ClientInfo.ReceiptPalletFindLocationAtStartFlag = "Y" Then
                        If ASNCompleted = False Or txtTQ_Location.Text = "" Then
                            If m_ReceiptHeader.CrossdockFlag = True Then
                                txtTQ_Location.Text = "CROSSDOCK"
                            Else
                                Dim sPrevLocation, sCurBin As String
                                sPrevLocation = ""
                                sCurBin = ""
                                Dim sZoneType As String
                                sZoneType = ""
                                txtTQ_Location.Text = ""
                                ' Of this lookup's outputs, only sCurBin is shown; the previous
                                ' location and zone type stay local.
                                SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(txtH_Client.Text, txtTQ_ItemNo.Text, chkTQ_BondedStatus.Checked, sPrevLocation, sCurBin, sZoneType)
                                txtTQ_Location.Text = sCurBin
                            End If
                        End If
                    End If

                    ' The ASN view is refreshed only on ASN receipts, after the post has changed
                    ' the outstanding quantities.
                    If m_ReceiptHeader.ASNFlag = "Y" Then D_Refresh_ASN()

                    ' The pallet item count is raised only when the result is exactly 0, not when
                    ' any completion digit is set.
                    If iReturnVal = 0 Then CurrentPalletItemCount = CurrentPalletItemCount + 1

                    ' A pallet number not yet in the combo is inserted at the top, and the list of
                    ' unclosed pallets is reloaded.
                    If cboTQ_PalletNo.Items.Contains(cboTQ_PalletNo.Text) = False Then
                        cboTQ_PalletNo.Items.Insert(0, cboTQ_PalletNo.Text)
                        TQ_RefreshUnclosePallets()
                    End If

                    '#### Clear Item Input
                    txtTQ_ItemNo.Text = ""
                    ' On ASN receipts the grade and bonded status are also reset, and the custom
                    ' lot field is disabled to match the cleared box; on other receipts these
                    ' values carry over to the next item.
                    btnTQ_Serial.Visible = False
                    txtTQ_ItemDescription.Text = ""
                    lblTQ_ASNUOM.Text = ""
                    txtTQ_ASNQty.Text = ""
                    If m_ReceiptHeader.ASNFlag = "Y" Then
                        txtTQ_Grade.Text = ""
                        chkTQ_BondedStatus.Checked = False
                        EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)
                    End If
                    txtTQ_UOM.Text = ""
                    txtTQ_Qty.Text = ""

                    ' All four attribute pages are cleared, so the acknowledge boxes and the
                    ' values for the next item start afresh.
                    ClearAttr1Page()
                    ClearAttr2Page()
                    ClearAttr3Page()
                    ClearAttr4Page()

                    '#### Show ASN / PO Completed message here
                    If m_bASNCompleted = True Or m_bPOLineCompleted = True Or m_bPOCompleted = True Then
                        ' Only one message is shown, in order of precedence: PO completion, then
                        ' PO line, then ASN. Only the ASN case uses the receipt-completed sound.
                        If m_bPOCompleted = True Then
                            Sound_OK()
                            InfoMsgBox("PO order completed! Please Close Pallet.", Me.Text)
                        ElseIf m_bPOLineCompleted = True Then
                            Sound_OK()
                            InfoMsgBox("PO line completed! Please Close Pallet.", Me.Text)
                        Else
                            Sound_ReceiptCompleted()
                            InfoMsgBox("ASN completed! Please Close Pallet.", Me.Text)
                        End If
                    End If

                    ' The caller sees 0 for every successful post; the completion state stays in
                    ' the m_b flags for the rest of the form to read.
                    Return 0				'#### Operation success!
                End If
            End If
        End If
    End Function
#End Region

End Class
