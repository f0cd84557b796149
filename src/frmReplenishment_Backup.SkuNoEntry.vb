' Handles the SKU scanning step of a replenishment pick on this form. Each Enter in the SKU box
' adds or removes one scan on lvwTSK_Listview, and the Clear button steps back through the entry
' fields. A scanned SKU is validated through m_SkuInfo and matched to a worksheet row in
' m_lvwD_ListviewPrivate, whose index and quantity are copied onto the scanned line. Totals are
' kept per line and in txtTSK_ScanQtyTotal, and btnTSK_PostTrx is enabled or disabled after each
' add by comparing extended and required quantity. When both location and pallet are filled in,
' adds also require pallet inventory and, for pick by WO, a worksheet row at m_Location.
Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

    '** LISTVIEW CONSTANTS
    '** PRIVATE CLASS-LEVEL (FORM) VARIABLES


    Private Sub btnTSK_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_Clear.Click
        ' Clears one level per click, most recent first. While the SKU panel is enabled, it
        ' empties the SKU box and the scanned lines. Otherwise it clears the pallet, then on later
        ' clicks the location with its WO zone, then the pack pallet combo.
        If Panel_TSK.Enabled = True Then
            txtTSK_SkuNo.Text = ""
            lvwTSK_Listview.Items.Clear()
        ElseIf txtTSK_PalletNo.Text <> "" Then
            txtTSK_PalletNo.Text = ""
            SetFocusTextbox(txtTSK_PalletNo, False)
        ElseIf txtTSK_Location.Text <> "" Then
            txtTSK_Location.Text = ""
            txtTSK_WOZoneFrom.Text = ""
            SetFocusTextbox(txtTSK_Location, False)
        ElseIf cboTSK_PackPalletNo.Text <> "" Then
            cboTSK_PackPalletNo.Text = ""
            cboTSK_PackPalletNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Processes an Enter in the SKU box: action mode index 0 adds one scan and any other index
    ''' removes one. Scanned-list columns used are 1 SKU, 2 scan count, 3 extended qty, 9 qty per
    ''' scan, 10 worksheet row index and 11 required qty. The first set of branches runs when
    ''' location or pallet is blank, the second when both are present.
    ''' </summary>
    Private Sub txtTSK_SkuNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_SkuNo.KeyUp
        Dim FOUND_SKU_IN_LIST As Boolean = False
        Dim WILL_EXCEED_REQ_QTY As Boolean = False
        Dim WILL_WORK_FOR_REQ_QTY As Boolean = False
        Dim ParentCount As Integer
        Dim qty_picked As Double
        Dim card_scan_qty As Double
        Dim card_extend_qty As Double
        Dim qty_to_pick As Double
        Dim card_req_qty As Double
        Dim list_qty As Integer
        Dim main_qty_picked As Integer
        Dim sku_text As String
        Dim pick_ok As Boolean
        Dim VALID_DOUBLE_CHECK As Boolean
        Dim my_ndx As Integer
        Dim pick_ws_ndx As Integer
        Dim my_lvi As ListViewItem
        Dim msg As String
        Dim main_pick_ok As Boolean
        Dim VALID_SKU_NO As Boolean
        Dim main_ndx As Integer
        Dim main_ws_ndx As Integer
        Dim main_lvi As ListViewItem
        Dim recnum_list As System.Collections.ArrayList
        Dim main_msg As String

        ' Only Enter triggers processing; other keys leave the text as typed.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtTSK_SkuNo)
        sku_text = txtTSK_SkuNo.Text
        '*** BLANK CHECK
        If sku_text = "" Then Exit Sub

        '*** NO LOCATION OR PALLET ENTERED
        If txtTSK_Location.Text = "" Or txtTSK_PalletNo.Text = "" Then
            ' With location or pallet blank, lines are matched by SKU alone and no pallet
            ' inventory is checked.
            If cboTSK_ActionMode.SelectedIndex = 0 Then
                '****************************
                '*** ADD ITEM TO LIST
                '****************************
                ParentCount = -1
                ' card_scan_qty and card_req_qty accumulate over every matching line visited, so a
                ' SKU split across several lines is judged against the combined required qty.
                card_scan_qty = 0
                card_req_qty = 0
                For Each lvi As ListViewItem In lvwTSK_Listview.Items
                    '*** INCREMENT PARENT COUNT
                    ParentCount += 1
                    '*** CHECK FOR SKU MATCH
                    If lvi.SubItems(1).Text = sku_text Then
                        '*** GET QTY ON LINE
                        list_qty = Val(lvi.SubItems(2).Text)
                        card_extend_qty = Val(lvi.SubItems(9).Text)
                        qty_picked = Val(lvi.SubItems(3).Text)
                        qty_to_pick = Val(lvi.SubItems(11).Text)
                        '*** DO ANY TOTALS
                        card_scan_qty += qty_picked
                        card_req_qty += qty_to_pick
                        '*** CHECK TO SEE IF EXTEND QTY WILL EXCEED REQ QTY BY TRYING TO ADD ANOTHER TO CURRENT QTY
                        If qty_picked + card_extend_qty <= qty_to_pick Then
                            ' A scan is absorbed by the first matching line with room for one more
                            ' per-scan qty. Example: picked 6, per scan 6 and required 12 gives 12
                            ' <= 12, so the count rises by one and picked becomes 12. With picked
                            ' 10 the line is skipped and the search goes on.
                            list_qty += 1 '*** STAYING WITHIN RANGE - INCREMENT QTY
                            qty_picked += card_extend_qty
                            ' card_scan_qty already holds this line's old picked qty, so adding
                            ' the per-scan qty makes the total include the new scan.
                            card_scan_qty += card_extend_qty
                            lvi.SubItems(2).Text = list_qty
                            lvi.SubItems(3).Text = qty_picked
                            '*** SET WS SELECTED IF VISIBLE
                            lvi.Selected = True
                            ' ParentCount tracks the item index because For Each supplies none for
                            ' EnsureVisible.
                            lvwTSK_Listview.EnsureVisible(ParentCount)
                            '*** SET DONE FLAG - FINITO
                            FOUND_SKU_IN_LIST = True
                            '*** SET EXTEND QTY TOTAL - INCR BY 1
                            txtTSK_ScanQtyTotal.Text = Val(txtTSK_ScanQtyTotal.Text) + 1
                            Exit For
                        End If
                    End If
                Next
                '*** CHECK SCAN VS REQ QTY
                If card_scan_qty > card_req_qty Then
                    ' These flags are only consulted when no line could take the scan; they pick
                    ' the refusal message for a new line.
                    WILL_EXCEED_REQ_QTY = True
                End If
                ' The req > 0 test keeps an empty match (both totals zero) from being reported as
                ' already fully scanned.
                If card_scan_qty = card_req_qty And card_req_qty > 0 Then
                    WILL_WORK_FOR_REQ_QTY = True
                End If
                '*** DOUBLE CHECK IF ADDING AN ITEM
                If Not FOUND_SKU_IN_LIST Then
                    '*** INIT
                    VALID_DOUBLE_CHECK = False
                    pick_ws_ndx = -1
                    '* CHECK SKU DATA OBJECT FOR STANDARD/LTV INFO
                    m_SkuInfo.Client = txtH_Client.Text
                    ' Client and SkuNo are assigned before any item property of m_SkuInfo is read
                    ' below.
                    m_SkuInfo.SkuNo = sku_text
                    msg = ""
                    ' Message priority is exceeded total, then exactly reached total, then
                    ' inactive or unknown SKU. The worksheet is searched only when none of these
                    ' applies.
                    If WILL_EXCEED_REQ_QTY Then
                        msg = "Required Qty for " & sku_text & " (" & CStr(card_req_qty) & " " & m_SkuInfo.LowestUOM & ") has been exceeded."
                    ElseIf WILL_WORK_FOR_REQ_QTY Then
                        msg = "Required Qty for " & sku_text & " (" & CStr(card_req_qty) & " " & m_SkuInfo.LowestUOM & ") has already been scanned."
                    ElseIf m_SkuInfo.ItemStatus <> "ACTIVE" Then
                        '* SKU NUMBER + STATUS ERROR
                        If m_SkuInfo.ItemStatus = "" Then
                            ' A blank status is reported as an SKU or barcode not defined for the
                            ' client.
                            msg = sku_text & " is not a defined SKU/Barcode No for client " & txtH_Client.Text & "."
                        Else
                            msg = sku_text & " is an SKU number for the " & m_SkuInfo.ItemNo & " item which is currently in " & m_SkuInfo.ItemStatus & " status. Only items with ACTIVE status can be transacted."
                        End If
                    Else
                        '*** SCROLL THROUGH THE WS LIST - CHECK FOR MATCH ON:
                        '* SKU,SIZE,COLOR,CLASS,QTY>0
                        pick_ok = False
                        ' The first worksheet row that passes every test wins, and its index is
                        ' kept in pick_ws_ndx for the new line.
                        For my_ndx = 0 To (m_lvwD_ListviewPrivate.Items.Count - 1)
                            If m_lvwD_ListviewPrivate.Items(my_ndx).SubItems(1).Text <> m_SkuInfo.ItemNo Then Continue For
                            ' A blank size, color or class on the worksheet row accepts any value.
                            ' A non-blank one must equal the SKU's value, ignoring case.
                            If m_lvwD_ListviewPrivate.Items(my_ndx).SubItems(17).Text <> "" And _
                                (m_lvwD_ListviewPrivate.Items(my_ndx).SubItems(17).Text.ToUpper <> m_SkuInfo.ItemSize.ToUpper) Then Continue For
                            If m_lvwD_ListviewPrivate.Items(my_ndx).SubItems(D_LV_ITEM_COLOR).Text <> "" And _
                                m_lvwD_ListviewPrivate.Items(my_ndx).SubItems(D_LV_ITEM_COLOR).Text.ToUpper <> m_SkuInfo.ItemColor.ToUpper Then Continue For
                            If m_lvwD_ListviewPrivate.Items(my_ndx).SubItems(D_LV_ITEM_CLASS).Text <> "" And _
                                m_lvwD_ListviewPrivate.Items(my_ndx).SubItems(D_LV_ITEM_CLASS).Text.ToUpper <> m_SkuInfo.ItemClass.ToUpper Then Continue For
                            ' Rows with less than one unit left to pick are skipped, so exhausted
                            ' worksheet lines cannot take new scans.
                            If Val(m_lvwD_ListviewPrivate.Items(my_ndx).SubItems(4).Text) < 1 Then Continue For
                            '*** DONE - NO ERRORS
                            pick_ws_ndx = my_ndx
                            pick_ok = True
                            Exit For
                        Next
                        If Not pick_ok Then
                            msg = "SKU number " & sku_text & " is not a required item."
                        Else
                            VALID_DOUBLE_CHECK = True
                        End If
                    End If
                    ' On any refusal the error is sounded and shown, and the SKU box is emptied
                    ' and refocused for the next scan.
                    If Not VALID_DOUBLE_CHECK Then
                        Sound_Error()
                        ErrorMsgBox(msg, Me.Text)
                        txtTSK_SkuNo.Text = ""
                        SetFocusTextbox(txtTSK_SkuNo, False)
                        Exit Sub
                    End If

                    '********************************
                    '* ADD SKU TO LIST - NEW LINE ITEM
                    '********************************
                    my_lvi = New ListViewItem
                    With my_lvi
                        ' Column 0 is a 1-based line number. The per-scan qty goes into both
                        ' column 3 and column 9 because a new line starts at one scan, so extended
                        ' equals per-scan.
                        .Text = lvwTSK_Listview.Items.Count + 1
                        .SubItems.Add(sku_text)
                        .SubItems.Add(CStr(1))
                        .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                        .SubItems.Add(m_SkuInfo.ItemNo)
                        .SubItems.Add(m_SkuInfo.ItemSize)
                        .SubItems.Add(m_SkuInfo.ItemColor)
                        .SubItems.Add(m_SkuInfo.ItemClass)
                        .SubItems.Add(m_SkuInfo.ItemDescription)
                        .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                        '*** GET MATCH FOR PARENT ITEM - ON SELECTED WS LINE ITEM
                        .SubItems.Add(CStr(pick_ws_ndx))
                        ' Column 11 stores the worksheet row's required qty as text. Later scans
                        ' of this line compare against this stored value.
                        .SubItems.Add(m_lvwD_ListviewPrivate.Items(pick_ws_ndx).SubItems(4).Text)
                    End With
                    lvwTSK_Listview.Items.Add(my_lvi)
                    '*** SET WS SELECTED IF VISIBLE
                    lvwTSK_Listview.Items(lvwTSK_Listview.Items.Count - 1).Selected = True
                    lvwTSK_Listview.EnsureVisible(lvwTSK_Listview.Items.Count - 1)
                    '*** SET EXTEND QTY TOTAL - INCR BY 1
                    txtTSK_ScanQtyTotal.Text = Val(txtTSK_ScanQtyTotal.Text) + 1
                    '** SET SOH VALUES
                    qty_picked = m_SkuInfo.LUOMQty
                    qty_to_pick = Val(m_lvwD_ListviewPrivate.Items(pick_ws_ndx).SubItems(4).Text)
                    '** MONITOR TOTALS ACCUMULATOR
                    card_scan_qty = qty_picked
                    card_req_qty = qty_to_pick
                End If
                ' Posting is blocked whenever the totals exceed the requirement and re-enabled
                ' otherwise, so the button follows the latest add.
                If card_scan_qty > card_req_qty Then
                    Sound_Error()
                    ErrorMsgBox("SKU """ & sku_text & """ extended qty (" & card_scan_qty & " " & m_SkuInfo.LowestUOM & ") exceeds required qty (" & CStr(card_req_qty) & " " & m_SkuInfo.LowestUOM & "). Posting not allowed until excess qty is removed.", Me.Text)
                    btnTSK_PostTrx.Enabled = False
                Else
                    btnTSK_PostTrx.Enabled = True
                End If
                ' Reaching the requirement exactly is announced but still leaves posting enabled.
                If card_scan_qty = card_req_qty Then
                    Sound_Attention()
                    InfoMsgBox("The required qty for SKU """ & sku_text & """ (" & CStr(card_req_qty) & " " & m_SkuInfo.LowestUOM & ") has been reached.", Me.Text)
                End If
            Else
                '****************************
                '*** REMOVE ITEM FROM LIST
                '****************************
                ParentCount = -1
                ' Removal undoes one scan from the first matching line whose count is not zero.
                For Each lvi As ListViewItem In lvwTSK_Listview.Items
                    '*** INCREMENT PARENT COUNT
                    ParentCount += 1
                    '*** CHECK FOR SKU MATCH
                    If lvi.SubItems(1).Text = sku_text Then
                        '*** GET QTY ON LINE
                        list_qty = Val(lvi.SubItems(2).Text)
                        ' Lines already at zero are passed over, so a later line with the same SKU
                        ' can be decremented.
                        If list_qty = 0 Then Continue For '*** NOTHING TO REMOVE SINCE QTY IS ZERO
                        card_extend_qty = Val(lvi.SubItems(9).Text)
                        qty_picked = Val(lvi.SubItems(3).Text)
                        '*** SUB BY DEFAULT OF ONE
                        lvi.SubItems(2).Text = list_qty - 1
                        ' The extended qty drops by the line's per-scan qty, mirroring the add.
                        ' Example: count 2, picked 12 and per scan 6 become count 1 and picked 6.
                        lvi.SubItems(3).Text = qty_picked - card_extend_qty
                        '*** SET EXTEND QTY TOTAL - DECR BY ONE
                        main_qty_picked = Val(txtTSK_ScanQtyTotal.Text)
                        ' The line counts as found, and the loop stops, only while the screen
                        ' total is above zero. This also keeps the total from going negative.
                        If main_qty_picked > 0 Then
                            main_qty_picked = main_qty_picked - 1
                            txtTSK_ScanQtyTotal.Text = main_qty_picked
                            '*** SET WS SELECTED IF VISIBLE
                            lvi.Selected = True
                            lvwTSK_Listview.EnsureVisible(ParentCount)
                            '*** SET DONE FLAG - FINITO
                            FOUND_SKU_IN_LIST = True
                            Exit For
                        End If
                    End If
                Next
                If Not FOUND_SKU_IN_LIST Then
                    Sound_Error()
                    ErrorMsgBox("SKU """ & txtTSK_SkuNo.Text & """ has not been added to the list." & vbNewLine & vbNewLine & "Nothing to remove.", Me.Text)
                End If
            End If

            ' Both first-mode branches end here, clearing the SKU box so the next scan starts
            ' empty.
            txtTSK_SkuNo.Text = ""
            SetFocusTextbox(txtTSK_SkuNo, False)
            Exit Sub
        End If

        ' Location and pallet are both present. Adds also check pallet inventory and, when picking
        ' by WO, the worksheet row's location.
        If cboTSK_ActionMode.SelectedIndex = 0 Then
            '****************************
            '*** ADD ITEM TO LIST
            '****************************
            ParentCount = -1
            ' Only the first line with the scanned SKU is considered, because every path through
            ' the body exits the loop.
            For Each lvi As ListViewItem In lvwTSK_Listview.Items
                '*** INCREMENT PARENT COUNT
                ParentCount += 1
                '*** CHECK FOR SKU MATCH
                If lvi.SubItems(1).Text = sku_text Then
                    '*** GET QTY ON LINE
                    list_qty = Val(lvi.SubItems(2).Text)
                    card_extend_qty = Val(lvi.SubItems(9).Text)
                    qty_picked = Val(lvi.SubItems(3).Text)
                    qty_to_pick = Val(lvi.SubItems(11).Text)
                    '*** CHECK TO SEE IF EXTEND QTY WILL EXCEED REQ QTY
                    If qty_picked + card_extend_qty > qty_to_pick Then
                        ' Unlike the first mode, an add that would pass the line's required qty is
                        ' refused outright instead of opening a new line. Example: picked 10, per
                        ' scan 6 and required 12 gives 16 > 12.
                        WILL_EXCEED_REQ_QTY = True
                        Exit For
                    End If
                    ' The line is written only after the exceed test passes, so a refused scan
                    ' leaves it unchanged.
                    list_qty += 1
                    qty_picked += card_extend_qty
                    lvi.SubItems(2).Text = list_qty
                    lvi.SubItems(3).Text = qty_picked
                    '*** SET WS SELECTED IF VISIBLE
                    lvi.Selected = True
                    lvwTSK_Listview.EnsureVisible(ParentCount)
                    '*** SET DONE FLAG - FINITO
                    FOUND_SKU_IN_LIST = True
                    '*** SET EXTEND QTY TOTAL - INCR BY 1
                    txtTSK_ScanQtyTotal.Text = Val(txtTSK_ScanQtyTotal.Text) + 1
                    ' Both exits leave the updated qty_picked and qty_to_pick for the comparisons
                    ' after the block.
                    If qty_picked = qty_to_pick Then
                        WILL_WORK_FOR_REQ_QTY = True
                        Exit For
                    End If
                    Exit For
                End If
            Next
            If WILL_EXCEED_REQ_QTY Then
                Sound_Error()
                ErrorMsgBox("Required Qty for " & sku_text & " (" & CStr(qty_to_pick) & ") has already been scanned.", Me.Text)
                txtTSK_SkuNo.Text = ""
                SetFocusTextbox(txtTSK_SkuNo, False)
                Exit Sub
            End If
            ' Only a SKU absent from the list goes through status, worksheet and inventory
            ' validation.
            If Not FOUND_SKU_IN_LIST Then
                '*** INIT
                VALID_SKU_NO = False
                main_ws_ndx = -1
                '* CHECK SKU DATA OBJECT FOR STANDARD/LTV INFO
                m_SkuInfo.Client = txtH_Client.Text
                m_SkuInfo.SkuNo = sku_text
                main_msg = ""
                If m_SkuInfo.ItemStatus <> "ACTIVE" Then
                    '* SKU NUMBER + STATUS ERROR
                    If m_SkuInfo.ItemStatus = "" Then
                        main_msg = sku_text & " is not a defined SKU/Barcode No for client " & txtH_Client.Text & "."
                    Else
                        main_msg = sku_text & " is an SKU number for the " & m_SkuInfo.ItemNo & " item which is currently in " & m_SkuInfo.ItemStatus & " status. Only items with ACTIVE status can be transacted."
                    End If
                Else
                    '*** SCROLL THROUGH THE WS LIST - CHECK FOR MATCH ON:
                    '* SKU,SIZE,COLOR,CLASS,QTY>0,LOCATION (PICK BY WO)
                    main_pick_ok = False
                    For main_ndx = 0 To (m_lvwD_ListviewPrivate.Items.Count - 1)
                        If m_lvwD_ListviewPrivate.Items(main_ndx).SubItems(1).Text <> m_SkuInfo.ItemNo Then Continue For
                        If m_lvwD_ListviewPrivate.Items(main_ndx).SubItems(17).Text <> "" And _
                            (m_lvwD_ListviewPrivate.Items(main_ndx).SubItems(17).Text.ToUpper <> m_SkuInfo.ItemSize.ToUpper) Then Continue For
                        If m_lvwD_ListviewPrivate.Items(main_ndx).SubItems(D_LV_ITEM_COLOR).Text <> "" And _
                            m_lvwD_ListviewPrivate.Items(main_ndx).SubItems(D_LV_ITEM_COLOR).Text.ToUpper <> m_SkuInfo.ItemColor.ToUpper Then Continue For
                        If m_lvwD_ListviewPrivate.Items(main_ndx).SubItems(D_LV_ITEM_CLASS).Text <> "" And _
                            m_lvwD_ListviewPrivate.Items(main_ndx).SubItems(D_LV_ITEM_CLASS).Text.ToUpper <> m_SkuInfo.ItemClass.ToUpper Then Continue For
                        If Val(m_lvwD_ListviewPrivate.Items(main_ndx).SubItems(4).Text) < 1 Then Continue For
                        ' When picking by WO, the worksheet row's column 12 must equal m_Location.
                        ' Otherwise location plays no part in matching.
                        If rbH_PickByWO.Checked AndAlso m_lvwD_ListviewPrivate.Items(main_ndx).SubItems(12).Text <> m_Location Then Continue For
                        '*** DONE - NO ERRORS
                        main_ws_ndx = main_ndx
                        main_pick_ok = True
                        Exit For
                    Next
                    If Not main_pick_ok Then
                        ' The message names the location only when picking by WO, since only then
                        ' was location part of the match.
                        If rbH_PickByWO.Checked Then
                            main_msg = "SKU number " & sku_text & " is not a pick item for location " & m_Location & "."
                        Else
                            main_msg = "SKU number " & sku_text & " is not a required item."
                        End If
                    Else
                        VALID_SKU_NO = True
                    End If
                End If
                If Not VALID_SKU_NO Then
                    Sound_Error()
                    ErrorMsgBox(main_msg, Me.Text)
                    txtTSK_SkuNo.Text = ""
                    SetFocusTextbox(txtTSK_SkuNo, False)
                    Exit Sub
                End If
                '*** CHECK INVENTORY ON PALLET
                recnum_list = RF3_PICK_FIND_RECNUM_MATCHING_SKU()
                ' An empty list from RF3_PICK_FIND_RECNUM_MATCHING_SKU is reported as no inventory
                ' for the SKU on the entered pallet, and no line is added.
                If recnum_list.Count = 0 Then
                    Sound_Error()
                    ErrorMsgBox("There is no inventory for SKU " & txtTSK_SkuNo.Text & " on pallet " & txtTSK_PalletNo.Text & ".", Me.Text)
                    txtTSK_SkuNo.Text = ""
                    SetFocusTextbox(txtTSK_SkuNo, False)
                    Exit Sub
                End If

                '********************************
                '* ADD SKU TO LIST - NEW LINE ITEM
                '********************************
                main_lvi = New ListViewItem
                ' The new line uses the same column layout as in the first mode.
                With main_lvi
                    .Text = lvwTSK_Listview.Items.Count + 1
                    .SubItems.Add(sku_text)
                    .SubItems.Add(CStr(1))
                    .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                    .SubItems.Add(m_SkuInfo.ItemNo)
                    .SubItems.Add(m_SkuInfo.ItemSize)
                    .SubItems.Add(m_SkuInfo.ItemColor)
                    .SubItems.Add(m_SkuInfo.ItemClass)
                    .SubItems.Add(m_SkuInfo.ItemDescription)
                    .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                    '*** GET MATCH FOR PARENT ITEM - ON SELECTED WS LINE ITEM
                    .SubItems.Add(CStr(main_ws_ndx))
                    .SubItems.Add(m_lvwD_ListviewPrivate.Items(main_ws_ndx).SubItems(4).Text)
                End With
                lvwTSK_Listview.Items.Add(main_lvi)
                '*** SET WS SELECTED IF VISIBLE
                lvwTSK_Listview.Items(lvwTSK_Listview.Items.Count - 1).Selected = True
                lvwTSK_Listview.EnsureVisible(lvwTSK_Listview.Items.Count - 1)
                '*** SET EXTEND QTY TOTAL - INCR BY 1
                txtTSK_ScanQtyTotal.Text = Val(txtTSK_ScanQtyTotal.Text) + 1
                '** SET SOH VALUES
                qty_picked = m_SkuInfo.LUOMQty
                ' For a new line, qty_picked and qty_to_pick are the per-scan qty and the
                ' worksheet row's remaining qty. They feed the same comparisons as an updated
                ' line.
                qty_to_pick = Val(m_lvwD_ListviewPrivate.Items(main_ws_ndx).SubItems(4).Text)
            End If
            ' Only this one line is compared, not a sum across lines. The wording differs between
            ' pick by SO and other modes, but posting is disabled in either case.
            If qty_picked > qty_to_pick Then
                If rbH_PickBySO.Checked Then
                    Sound_Error()
                    ErrorMsgBox("SKU """ & txtTSK_SkuNo.Text & """ extended qty (" & qty_picked & ") exceeds required qty (" & qty_to_pick & "). Posting not allowed until excess qty is removed.", Me.Text)
                Else
                    Sound_Error()
                    ErrorMsgBox("SKU """ & txtTSK_SkuNo.Text & """ extended qty (" & qty_picked & ") exceeds qty (" & qty_to_pick & ") to pick from location " & m_Location & ". Posting not allowed until excess qty is removed.", Me.Text)
                End If
                btnTSK_PostTrx.Enabled = False
            Else
                btnTSK_PostTrx.Enabled = True
            End If
            ' This is the same exact-fill announcement as the first mode, reworded for location
            ' picks.
            If qty_picked = qty_to_pick Then
                Sound_Attention()
                If rbH_PickBySO.Checked Then
                    InfoMsgBox("The required qty for SKU """ & txtTSK_SkuNo.Text & """ (" & qty_to_pick & ") has been reached.", Me.Text)
                Else
                    InfoMsgBox("The required qty for SKU """ & txtTSK_SkuNo.Text & """ to be picked from location " & m_Location & " (" & qty_to_pick & ") has been reached.", Me.Text)
                End If
            End If
        Else
            '****************************
            '*** REMOVE ITEM FROM LIST
            '****************************
            ParentCount = -1
            ' In this mode, removal targets the first matching line even when its count is zero.
            ' Such a line is still selected and counts as found, so no error is shown.
            For Each lvi As ListViewItem In lvwTSK_Listview.Items
                '*** INCREMENT PARENT COUNT
                ParentCount += 1
                '*** CHECK FOR SKU MATCH
                If lvi.SubItems(1).Text = sku_text Then
                    '*** GET QTY ON LINE
                    list_qty = Val(lvi.SubItems(2).Text)
                    card_extend_qty = Val(lvi.SubItems(9).Text)
                    qty_picked = Val(lvi.SubItems(3).Text)
                    ' A zero count is left alone, so neither the line nor the screen total is
                    ' decremented.
                    If list_qty > 0 Then
                        '*** SUB BY DEFAULT OF ONE
                        lvi.SubItems(2).Text = list_qty - 1
                        lvi.SubItems(3).Text = qty_picked - card_extend_qty
                        '*** SET EXTEND QTY TOTAL - DECR BY ONE
                        main_qty_picked = Val(txtTSK_ScanQtyTotal.Text)
                        ' The screen total is decremented only while positive, keeping it from
                        ' going negative.
                        If main_qty_picked > 0 Then
                            main_qty_picked = main_qty_picked - 1
                            txtTSK_ScanQtyTotal.Text = main_qty_picked
                        End If
                    End If
                    '*** SET WS SELECTED IF VISIBLE
                    lvi.Selected = True
                    lvwTSK_Listview.EnsureVisible(ParentCount)
                    '*** SET DONE FLAG - FINITO
                    FOUND_SKU_IN_LIST = True
                    Exit For
                End If
            Next
            ' The error appears only when no line carries the SKU at all.
            If Not FOUND_SKU_IN_LIST Then
                Sound_Error()
                ErrorMsgBox("SKU """ & txtTSK_SkuNo.Text & """ has not been added to the list." & vbNewLine & vbNewLine & "Nothing to remove.", Me.Text)
            End If
        End If

        ' Every path that reaches the end clears and refocuses the SKU box for the next scan.
        txtTSK_SkuNo.Text = ""
        SetFocusTextbox(txtTSK_SkuNo, False)

    End Sub


End Class
