' Handles an Enter on the SKU box of the picking form by scanning one unit of a SKU into, or out
' of, the task list lvwTSK_Listview. The scanned text is cleaned up first: escape codes, then data
' identifiers, then the optional checkdigit, then optional GS1-128 parsing. The handler then takes
' one of two paths. If location or pallet is blank, it checks the scan against the required lines
' in m_lvwD_ListviewPrivate. If both are filled, it also filters by location under pick-by-WO and
' checks inventory on the pallet. Each path adds to or takes from a row's count, keeps the running
' total in txtTSK_ScanQtyTotal, and turns the post button on or off depending on whether the
' extended qty is over the required qty.
Option Explicit On

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Acts only on Enter, and the steps run in a fixed order. Each cleanup step may rewrite
    ''' txtTSK_SkuNo, so strSKUText is read again from the box after each one.
    ''' </summary>
    Private Sub txtTSK_SkuNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_SkuNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            'Standard Text Processing (ESC Codes) ------------------------------------------
            modUI_EscCode.ProcessText2(txtTSK_SkuNo)
            Dim strSKUText As String
            Dim strScannedText As String = ""
            Dim intDIResult As Integer = 0
            Dim intResult As Integer
            ' In task rows, column 2 is the scan count, column 3 the extended qty, column 9 the
            ' qty added per scan (loaded into sngShortQty), and column 11 the required qty copied
            ' from the detail line (loaded into sngLUOMQty).
            Dim sngScanQty As Double
            Dim sngShortQty As Double
            Dim sngExQty As Double
            Dim sngTotalEndQty As Double
            Dim sngLUOMQty As Double
            Dim intListCount As Integer
            Dim i As Integer
            Dim sngCarriedQty As Double
            Dim sngReqQty As Double
            Dim strMsg As String = ""
            Dim blnReqQtyReached As Boolean = False
            Dim intTempQty As Integer
            Dim blnAddedToList As Boolean = False
            Dim blnReqQtyExceeded As Boolean = False
            Dim blnLineAlreadyExists As Boolean
            Dim intSkuListIndex As Integer

            Dim lv As ListViewItem
            Dim lv2 As ListViewItem
            Dim lv3 As ListViewItem
            Dim lv4 As ListViewItem
            Dim lv5 As ListViewItem
            Dim lv6 As ListViewItem
            Dim lvItem As ListViewItem
            Dim lvItem2 As ListViewItem
            Dim lvItem3 As ListViewItem
            Dim lvItem4 As ListViewItem = Nothing

            'Data Identifier processing
            strScannedText = txtTSK_SkuNo.Text
            intDIResult = modUI.DI_ProcessSKUText(txtTSK_SkuNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)
            ' A negative result from the data-identifier processing means no SKU could be taken
            ' from the scan; the box keeps its text and gets focus again.
            If intDIResult < 0 Then
                modSound.Sound_Error()
                modUI.ErrorMsgBox(Chr(34) & strScannedText & Chr(34) & " does not contain a valid SKU number!", Me.Text)
                modUI.SetFocusTextbox(txtTSK_SkuNo, False)
                Exit Sub
            End If
            strSKUText = txtTSK_SkuNo.Text
            ' An empty result after data-identifier processing ends the handler quietly, with no
            ' error sound.
            If strSKUText = "" Then Exit Sub

            'Verify the Checkdigit (if CheckdigitFlag Y/T specified)
            If m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T" Then
                strSKUText = txtTSK_SkuNo.Text
                ' Flag "T" passes True as the third argument and flag "Y" passes False. The
                ' checkdigit type comes from SerialCheckdigitType even though this is a product
                ' scan.
                If clsCheckdigit.VerifyCheckdigit(strSKUText, m_ClientInfo.SerialCheckdigitType, _
                           CBool(IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False))) = False Then
                    modSound.Sound_Error()
                    modUI.ErrorMsgBox(txtTSK_SkuNo.Text & " Checkdigit Error!", Me.Text)
                    txtTSK_SkuNo.Text = ""
                    modUI.SetFocusTextbox(txtTSK_SkuNo, False)
                    Exit Sub
                Else
                    ' Copies strSKUText back into the box when it no longer matches the box text
                    ' after a successful check.
                    If strSKUText <> txtTSK_SkuNo.Text Then
                        txtTSK_SkuNo.Text = strSKUText
                    End If
                End If
            End If

            'GS1128 ------------------------------
            If clsGS1_128.ProcessingEnabled = True Then
                'Split the data fields into separate variables
                clsGS1_128.Parse(txtTSK_SkuNo.Text)
                'Update the Item Number (and other) Textbox(es)
                clsGS1_128.UpdateItemNoTextBox(txtTSK_SkuNo)
                ' The GS1-128 update may have replaced the box text with the item number it
                ' parsed, so the SKU is read again. Empty means the data could not be used.
                strSKUText = txtTSK_SkuNo.Text
                'Invalid GS128 data
                If strSKUText = "" Then Exit Sub
            End If
            'GS1128 ------------------------------

            If txtTSK_Location.Text = "" Or txtTSK_PalletNo.Text = "" Then

                'Add Quantity mode ####################################################
                If cboTSK_ActionMode.SelectedIndex = 0 Then
                    ' This path runs with no location or pallet. The first loop adds the per-scan
                    ' qty to an existing row that still has room; otherwise the scan is checked
                    ' against the detail lines and a new row is made.
                    sngExQty = 0
                    sngReqQty = 0
                    sngCarriedQty = 0
                    sngTotalEndQty = 0
                    ' With flag "Z" only, the total required qty of all detail lines and the total
                    ' carried qty of all task rows are collected, so the "all outstanding items"
                    ' message below can compare the two.
                    If m_ClientInfo.PickingDisplaySKUQtyReachedMsgFlag = "Z" Then
                        'Check if required total qty has been reached
                        'Get the total required qty
                        For Each lvItem2 In m_lvwD_ListviewPrivate.Items
                            ' Column 4 of a detail line is its required qty in the lowest unit.
                            ' The same column is copied into column 11 of each new task row.
                            sngLUOMQty = CDbl2(lvItem2.SubItems(4).Text)
                            sngTotalEndQty += sngLUOMQty
                        Next
                        'Get the total carried qty
                        For Each lvItem3 In lvwTSK_Listview.Items
                            ' Column 3 of a task row is its extended qty, that is, scan count
                            ' times per-scan qty.
                            sngScanQty = CDbl2(lvItem3.SubItems(3).Text)
                            sngCarriedQty += sngScanQty
                        Next
                    End If

                    ' Starts at -1 so that, after the increment at the top of the loop, it is the
                    ' zero-based index of lv for EnsureVisible.
                    intListCount = -1
                    'Locate the SKU No. in the List (display newly scanned SKU No. at bottom of list)
                    For Each lv In lvwTSK_Listview.Items
                        intListCount += 1
                        ' Rows with the same SKU are visited in order. Exit For runs only when a
                        ' row takes the scan, so a full row hands the scan on to the next row with
                        ' that SKU.
                        If lv.SubItems(1).Text = strSKUText Then
                            intResult = CInt2(lv.SubItems(2).Text)
                            sngShortQty = CDbl2(lv.SubItems(9).Text)
                            sngScanQty = CDbl2(lv.SubItems(3).Text)
                            sngLUOMQty = CDbl2(lv.SubItems(11).Text)
                            ' sngExQty and sngReqQty add up the extended and required qty of every
                            ' matching row visited until one accepts. They are used below to tell
                            ' "reached" from "exceeded".
                            sngExQty += sngScanQty
                            sngReqQty += sngLUOMQty

                            ' A row accepts only if one more per-scan qty still fits. Example:
                            ' per-scan 6, extended 12, required 24 gives 18 <= 24, so the count
                            ' goes up by one and the extended qty becomes 18. With extended 24 the
                            ' sum is 30 > 24, so the row is skipped.
                            If sngScanQty + sngShortQty <= sngLUOMQty Then
                                intResult += 1
                                sngScanQty += sngShortQty
                                sngExQty += sngShortQty
                                sngCarriedQty += sngShortQty

                                lv.SubItems(2).Text = CStr(intResult)
                                lv.SubItems(3).Text = CStr(sngScanQty)

                                lv.Selected = True
                                lvwTSK_Listview.EnsureVisible(intListCount)
                                blnAddedToList = True

                                ' The total counter counts scans, not units, so it goes up by one
                                ' whatever the per-scan qty is.
                                Me.txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)
                                Exit For
                            End If
                        End If
                    Next

                    ' These flags matter only when no row accepted. Example: one full row with
                    ' extended 24 and required 24 sets blnReqQtyReached, so the scan is refused as
                    ' already scanned.
                    If sngExQty > sngReqQty Then
                        blnReqQtyExceeded = True
                    End If
                    If sngExQty = sngReqQty And sngReqQty > 0 Then
                        blnReqQtyReached = True
                    End If
                    ' No existing row could take the scan, so the SKU is looked up afresh and
                    ' checked before a new row is made.
                    If blnAddedToList = False Then
                        intSkuListIndex = -1
                        'load the warehouse location parameters for the sku and client specified
                        m_SkuInfo.Client = Me.txtH_Client.Text
                        m_SkuInfo.SkuNo = strSKUText
                        'SerialNoFlag = "T" (Transposed FIFO) or "Y" (FIFO) or "R" (RFID) - Not allowed in SKU pick
                        If m_SkuInfo.SerialNoFlag <> "" AndAlso InStr("YTR", m_SkuInfo.SerialNoFlag) > 0 Then
                            strMsg = SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " is a product requiring Serial Numbers to be supplied, and thus cannot be transacted by SKU."

                            'Check for excessive scan qty
                        ElseIf blnReqQtyExceeded = True Then
                            strMsg = "Required Qty for " & _
                                         SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " : " & vbCrLf & vbCrLf & _
                                         sngReqQty & " " & m_SkuInfo.LowestUOM & vbCrLf & vbCrLf & _
                                         "will be exceeded."

                        ElseIf blnReqQtyReached = True Then
                            strMsg = "Required Qty for " & _
                                         SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " : " & vbCrLf & vbCrLf & _
                                         sngReqQty & " " & m_SkuInfo.LowestUOM & vbCrLf & vbCrLf & _
                                         ") has already been scanned."

                        ElseIf m_SkuInfo.ItemStatus <> "ACTIVE" Then
                            ' An empty status is taken to mean the SKU or barcode is not known for
                            ' this client.
                            If m_SkuInfo.ItemStatus = "" Then
                                strMsg = strSKUText & " is not a defined SKU/Barcode No for client " & Me.txtH_Client.Text & "."
                            Else
                                strMsg = strSKUText & " is an SKU number for the " & m_SkuInfo.ItemNo & _
                                    " item which is currently in " & m_SkuInfo.ItemStatus & _
                                    " status. Only items with ACTIVE status can be transacted."
                            End If

                        Else
                            blnLineAlreadyExists = False
                            ' Finds the first detail line for the item. A non-empty size, color or
                            ' class on the line must match the SKU's value, ignoring case; an
                            ' empty one matches anything. Lines whose required qty is below 1 are
                            ' skipped.
                            For i = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
                                If m_lvwD_ListviewPrivate.Items.Item(i).SubItems(1).Text = m_SkuInfo.ItemNo Then
                                    ' The And operator does not short-circuit, so ToUpper is
                                    ' called on both sides even when the line's value is empty.
                                    If m_lvwD_ListviewPrivate.Items.Item(i).SubItems(17).Text <> "" And m_lvwD_ListviewPrivate.Items.Item(i).SubItems(17).Text.ToUpper <> m_SkuInfo.ItemSize.ToUpper Then Continue For
                                    If m_lvwD_ListviewPrivate.Items.Item(i).SubItems(18).Text <> "" And m_lvwD_ListviewPrivate.Items.Item(i).SubItems(18).Text.ToUpper <> m_SkuInfo.ItemColor.ToUpper Then Continue For
                                    If m_lvwD_ListviewPrivate.Items.Item(i).SubItems(19).Text <> "" And m_lvwD_ListviewPrivate.Items.Item(i).SubItems(19).Text.ToUpper <> m_SkuInfo.ItemClass.ToUpper Then Continue For
                                    If CDbl2(m_lvwD_ListviewPrivate.Items.Item(i).SubItems(4).Text) < 1 Then
                                        Continue For
                                    End If

                                    intSkuListIndex = i
                                    blnLineAlreadyExists = True
                                    Exit For
                                End If
                            Next
                            ' Setting blnAddedToList here only means that a detail line was found;
                            ' the row is added further down.
                            If blnLineAlreadyExists = False Then
                                strMsg = SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " is not a required item."
                            Else
                                blnAddedToList = True
                            End If
                        End If

                        ' Every refusal ends here: error sound, message, box cleared, focus back,
                        ' and no row added.
                        If blnAddedToList = False Then
                            modSound.Sound_Error()
                            modUI.ErrorMsgBox(strMsg, Me.Text)
                            Me.txtTSK_SkuNo.Text = ""
                            modUI.SetFocusTextbox(txtTSK_SkuNo, False)
                            Exit Sub
                        End If

                        'Add SKU to list ----------------------------------------------------------------------------
                        lvItem = New ListViewItem
                        ' Column 0 is a running sequence number, the list count plus one, so it
                        ' matches the row's position only as long as rows are appended and never
                        ' taken out.
                        With lvItem

                            'Column 0 - item number
                            .Text = CStr(lvwTSK_Listview.Items.Count + 1)
                            'Column 1 - sku no
                            .SubItems.Add(strSKUText)
                            'Column 2 - Scanned qty
                            .SubItems.Add(CStr(1))
                            'Column 3 - QOH (multiplied out)
                            .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                            'Column 4 - item no
                            .SubItems.Add(m_SkuInfo.ItemNo)
                            'Column 5 - size
                            .SubItems.Add(m_SkuInfo.ItemSize)
                            'Column 6 - color
                            .SubItems.Add(m_SkuInfo.ItemColor)
                            'Column 7 - class
                            .SubItems.Add(m_SkuInfo.ItemClass)
                            'Column 8 - description
                            .SubItems.Add(m_SkuInfo.ItemDescription)
                            'Column 9 - extra qty
                            .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                            ' Column 10 keeps the index of the matched detail line, and column 11
                            ' keeps a copy of that line's required qty; the first loop of this
                            ' handler reads column 11 on later scans.
                            .SubItems.Add(CStr(intSkuListIndex))
                            .SubItems.Add(m_lvwD_ListviewPrivate.Items(intSkuListIndex).SubItems(4).Text)

                        End With

                        lvwTSK_Listview.Items.Add(lvItem)
                        lvwTSK_Listview.Items(lvwTSK_Listview.Items.Count - 1).Selected = True
                        lvwTSK_Listview.EnsureVisible(lvwTSK_Listview.Items.Count - 1)

                        'Increment the total count label
                        Me.txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)
                        ' For a new row the extended qty is the per-scan qty and the required qty
                        ' is the detail line's. Example: per-scan 12 against required 10 gives 12
                        ' > 10, so the error below shows and posting is turned off.
                        sngScanQty = m_SkuInfo.LUOMQty
                        sngLUOMQty = CDbl2(m_lvwD_ListviewPrivate.Items(intSkuListIndex).SubItems(4).Text)
                        sngExQty = sngScanQty
                        sngReqQty = sngLUOMQty

                        ' The carried total gets the first unit of the new row, so it matches the
                        ' sum of column 3 used by the "Z" check.
                        sngCarriedQty += m_SkuInfo.LUOMQty
                    End If

                    ' The row stays in the list even when it exceeds the required qty. The post
                    ' button stays off until a later scan in this mode finds the qty within limits
                    ' again.
                    If sngExQty > sngReqQty Then ' The extended qty exceeds the total required qty on the lvwD_Listview
                        modSound.Sound_Error()
                        strMsg = SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " extended qty (" & CStr(sngExQty) & " " & m_SkuInfo.LowestUOM & ") " & vbCrLf & _
                          "exceeds required qty (" & CStr(sngReqQty) & " " & m_SkuInfo.LowestUOM & ")." & vbCrLf & vbCrLf & _
                          "Posting not allowed until excess qty is removed."
                        modUI.ErrorMsgBox(strMsg, Me.Text)
                        Me.btnTSK_PostTrx.Enabled = False
                    Else
                        Me.btnTSK_PostTrx.Enabled = True
                    End If

                    ' Beep if the required qty has been picked
                    If sngExQty = sngReqQty Then 'The sum of the scan qtys is = the total required qty on the lvwD-Listview
                        ' Flag "Y" reports each SKU whose required qty has been reached; flag "Z"
                        ' reports only when every detail line is covered.
                        If m_ClientInfo.PickingDisplaySKUQtyReachedMsgFlag = "Y" Then
                            modSound.Sound_Attention()
                            modUI.InfoMsgBox("The required qty for " & _
                             SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " : " & vbCrLf & vbCrLf & _
                             CStr(sngReqQty) & " " & m_SkuInfo.LowestUOM & vbCrLf & vbCrLf & _
                             "has been reached.", _
                             Me.Text)
                        End If
                        If m_ClientInfo.PickingDisplaySKUQtyReachedMsgFlag = "Z" Then
                            ' Compares units carried across all task rows with the units required
                            ' across all detail lines. Example: detail lines of 10 and 5 give 15,
                            ' and it is reached once the task rows add up to 15.
                            If sngCarriedQty = sngTotalEndQty Then 'The sum of the carried qtys is = the total of all required qtys on the lvwD-Listview
                                modSound.Sound_Attention()
                                modUI.InfoMsgBox("The required qty for all outstanding items has been reached.", _
                                                 Me.Text)

                            End If
                        End If

                    End If


                    'Remove Quantity mode #################################################
                Else
                    ' Remove mode takes one per-scan qty off the first matching row that still has
                    ' a count. The row stays in the list even when its count drops to 0.
                    intListCount = -1
                    'Locate the SKU No. in the List (delete from bottom of list)
                    For Each lv2 In lvwTSK_Listview.Items
                        intListCount += 1
                        If lv2.SubItems(1).Text = strSKUText Then
                            intResult = CInt2(lv2.SubItems(2).Text)

                            ' Rows already at a count of 0 are skipped, so the search goes on to a
                            ' later row with the same SKU.
                            If intResult <> 0 Then
                                sngShortQty = CDbl2(lv2.SubItems(9).Text)
                                sngScanQty = CDbl2(lv2.SubItems(3).Text)

                                lv2.SubItems(2).Text = CStr(intResult - 1)
                                lv2.SubItems(3).Text = CStr(sngScanQty - sngShortQty)
                                intTempQty = CInt2(txtTSK_ScanQtyTotal.Text)
                                ' The scan counts as removed only while the total counter is above
                                ' 0. If the counter is 0, the loop goes on and the "nothing to
                                ' remove" message can appear even though a row was changed.
                                If intTempQty > 0 Then
                                    intTempQty -= 1
                                    txtTSK_ScanQtyTotal.Text = CStr(intTempQty)

                                    lv2.Selected = True
                                    lvwTSK_Listview.EnsureVisible(intListCount)
                                    blnAddedToList = True
                                    Exit For
                                End If
                            End If

                        End If
                    Next
                    If blnAddedToList = False Then
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("SKU " & Chr(34) & txtTSK_SkuNo.Text & Chr(34) & " has not been added to the list." & vbCrLf & _
                            vbCrLf & "Nothing to remove.", Me.Text)
                    End If
                End If

                ' Both modes of the no-location path end here, so the SKU box is cleared and
                ' focused after success and after the remove error alike.
                Me.txtTSK_SkuNo.Text = ""
                modUI.SetFocusTextbox(txtTSK_SkuNo, False)
                Exit Sub
            End If

            ' This path runs with both location and pallet filled. Unlike the path above, only the
            ' first row with the SKU is tried, and a new SKU must have inventory on the pallet.
            If cboTSK_ActionMode.SelectedIndex = 0 Then
                'Add Quantity mode ####################################################
                sngCarriedQty = 0
                sngTotalEndQty = 0
                ' Same "Z" totals as in the no-location path: all required units against all
                ' carried units.
                If m_ClientInfo.PickingDisplaySKUQtyReachedMsgFlag = "Z" Then
                    'Check if required total qty has been reached
                    'Get the total required qty
                    For Each lv5 In m_lvwD_ListviewPrivate.Items
                        sngLUOMQty = CDbl2(lv5.SubItems(4).Text)
                        sngTotalEndQty += sngLUOMQty
                    Next
                    'Get the total carried qty
                    For Each lv6 In lvwTSK_Listview.Items
                        sngScanQty = CDbl2(lv6.SubItems(3).Text)
                        sngCarriedQty += sngScanQty
                    Next
                End If

                ' Zero-based row index for EnsureVisible, as in the first path.
                intListCount = -1
                'Locate the SKU No. in the List (display newly scanned SKU No. at bottom of list)
                For Each lv3 In lvwTSK_Listview.Items
                    intListCount += 1
                    If lv3.SubItems(1).Text = strSKUText Then
                        intResult = CInt2(lv3.SubItems(2).Text)
                        sngShortQty = CDbl2(lv3.SubItems(9).Text)
                        sngScanQty = CDbl2(lv3.SubItems(3).Text)
                        sngLUOMQty = CDbl2(lv3.SubItems(11).Text)
                        ' The first matching row decides the outcome. Example: extended 24 plus
                        ' per-scan 6 against required 24 gives 30 > 24, so the scan is refused and
                        ' no other row is tried.
                        If sngScanQty + sngShortQty > sngLUOMQty Then 'Scanned qty is greater than the LQOHQty
                            blnReqQtyExceeded = True
                            Exit For
                        End If

                        intResult += 1
                        sngScanQty += sngShortQty

                        ' Only the carried total gets the extra qty; sngExQty is not used on this
                        ' path.
                        sngCarriedQty += sngShortQty

                        lv3.SubItems(2).Text = CStr(intResult)
                        lv3.SubItems(3).Text = CStr(sngScanQty)

                        lv3.Selected = True
                        lvwTSK_Listview.EnsureVisible(intListCount)
                        blnAddedToList = True

                        Me.txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)
                        If sngScanQty = sngLUOMQty Then
                            blnReqQtyReached = True
                        End If
                        ' Leaves after the first matching row whether or not its qty is now
                        ' complete.
                        Exit For

                    End If
                Next

                ' This refusal exits before the clearing at the end of the handler, so the scanned
                ' text stays in the SKU box and the row is unchanged.
                If blnReqQtyExceeded = True Then
                    modSound.Sound_Error()
                    strMsg = "Required Qty for " & _
                                 SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " : " & vbCrLf & vbCrLf & _
                                 sngLUOMQty & " " & m_SkuInfo.LowestUOM & vbCrLf & vbCrLf & _
                                 "will be exceeded!"
                    modUI.ErrorMsgBox(strMsg, Me.Text)

                    Exit Sub
                End If

                ' A SKU not yet in the list: it is looked up and checked as in the first path, but
                ' status is checked before the serial flag here.
                If blnAddedToList = False Then
                    intSkuListIndex = -1

                    'load the warehouse location parameters for the sku and client specified
                    m_SkuInfo.Client = Me.txtH_Client.Text
                    m_SkuInfo.SkuNo = strSKUText

                    ' An empty status means the SKU or barcode is not defined for the client in
                    ' the header.
                    If m_SkuInfo.ItemStatus <> "ACTIVE" Then
                        If m_SkuInfo.ItemStatus = "" Then
                            strMsg = strSKUText & " is not a defined SKU/Barcode No for client " & Me.txtH_Client.Text & "."
                        Else
                            strMsg = strSKUText & " is an SKU number for the " & m_SkuInfo.ItemNo & _
                                " item which is currently in " & m_SkuInfo.ItemStatus & _
                                " status. Only items with ACTIVE status can be transacted."
                        End If
                    ElseIf m_SkuInfo.SerialNoFlag <> "" AndAlso InStr("YTR", m_SkuInfo.SerialNoFlag) > 0 Then
                        'SerialNoFlag = "T" (Transposed FIFO) or "Y" (FIFO) or "R" (RFID) - Not allowed in SKU pick
                        strMsg = SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " is a product requiring Serial Numbers to be supplied, and thus cannot be transacted by SKU."
                    Else
                        blnLineAlreadyExists = False
                        ' Same matching rules as in the first path, with one more rule under
                        ' pick-by-WO: column 12 of the detail line must equal m_Location, so only
                        ' lines for the current location count.
                        For i = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
                            If m_lvwD_ListviewPrivate.Items.Item(i).SubItems(1).Text = m_SkuInfo.ItemNo Then
                                If m_lvwD_ListviewPrivate.Items.Item(i).SubItems(17).Text <> "" And m_lvwD_ListviewPrivate.Items.Item(i).SubItems(17).Text.ToUpper <> m_SkuInfo.ItemSize.ToUpper Then Continue For
                                If m_lvwD_ListviewPrivate.Items.Item(i).SubItems(18).Text <> "" And m_lvwD_ListviewPrivate.Items.Item(i).SubItems(18).Text.ToUpper <> m_SkuInfo.ItemColor.ToUpper Then Continue For
                                If m_lvwD_ListviewPrivate.Items.Item(i).SubItems(19).Text <> "" And m_lvwD_ListviewPrivate.Items.Item(i).SubItems(19).Text.ToUpper <> m_SkuInfo.ItemClass.ToUpper Then Continue For
                                If CDbl2(m_lvwD_ListviewPrivate.Items.Item(i).SubItems(4).Text) < 1 Then
                                    Continue For
                                End If
                                If rbH_PickByWO.Checked = True Then
                                    If m_lvwD_ListviewPrivate.Items.Item(i).SubItems(12).Text <> m_Location Then
                                        Continue For
                                    End If

                                End If

                                intSkuListIndex = i
                                blnLineAlreadyExists = True
                                Exit For

                            End If


                        Next
                        ' Under pick-by-WO the message names the location, because the item may be
                        ' required elsewhere but not at this location.
                        If blnLineAlreadyExists = False Then
                            If rbH_PickByWO.Checked = True Then
                                'Filter for both Location and item to be picked.
                                strMsg = SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " is not a pick item for location " & m_Location & "."

                            Else
                                strMsg = SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " is not a required item."

                            End If
                        Else
                            blnAddedToList = True
                        End If
                    End If

                    ' All refusals made before the inventory check end here, with the box cleared
                    ' and focus back.
                    If blnAddedToList = False Then
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox(strMsg, Me.Text)
                        Me.txtTSK_SkuNo.Text = ""
                        modUI.SetFocusTextbox(txtTSK_SkuNo, False)
                        Exit Sub
                    End If

                    'Check the inventory for the SKU/PalletNo to be transacted contains available inventory
                    Dim objRSet As ArrayList = RF3_PICK_FIND_RECNUM_MATCHING_SKU()

                    ' An empty result means the pallet holds no inventory for this SKU, so no row
                    ' is made and the scan is refused.
                    If objRSet.Count = 0 Then
                        modSound.Sound_Error()

                        modUI.ErrorMsgBox("There is no inventory for " & _
                                          SKU_Text(strSKUText, m_SkuInfo.ItemNo) & _
                                          " on pallet " & Me.txtTSK_PalletNo.Text & ".", _
                                          Me.Text)

                        Me.txtTSK_SkuNo.Text = ""
                        strSKUText = ""
                        modUI.SetFocusTextbox(txtTSK_SkuNo, False)
                        Exit Sub

                    Else
                        ' Same column layout as the rows built in the first path: column 10 is the
                        ' detail line index and column 11 its required qty.
                        lvItem4 = New ListViewItem
                        With lvItem4
                            'Column 0 - item number
                            .Text = CStr(lvwTSK_Listview.Items.Count + 1)
                            'Column 1 - sku no
                            .SubItems.Add(strSKUText)
                            'Column 2 - Scanned qty
                            .SubItems.Add(CStr(1))
                            'Column 3 - QOH (multiplied out)
                            .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                            'Column 4 - item no
                            .SubItems.Add(m_SkuInfo.ItemNo)
                            'Column 5 - size
                            .SubItems.Add(m_SkuInfo.ItemSize)
                            'Column 6 - color
                            .SubItems.Add(m_SkuInfo.ItemColor)
                            'Column 7 - class
                            .SubItems.Add(m_SkuInfo.ItemClass)
                            'Column 8 - description
                            .SubItems.Add(m_SkuInfo.ItemDescription)
                            'Column 9 - extra qty
                            .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                            ' intSkuListIndex is at least 0 here, because a detail line must have
                            ' matched for the code to get this far.
                            .SubItems.Add(CStr(intSkuListIndex))
                            .SubItems.Add(m_lvwD_ListviewPrivate.Items(intSkuListIndex).SubItems(4).Text)
                        End With

                        lvwTSK_Listview.Items.Add(lvItem4)
                        lvwTSK_Listview.Items(lvwTSK_Listview.Items.Count - 1).Selected = True
                        lvwTSK_Listview.EnsureVisible(lvwTSK_Listview.Items.Count - 1)

                        'Increment the total count label
                        Me.txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)
                        ' sngScanQty and sngLUOMQty now describe the new row, so the checks below
                        ' treat the existing-row and new-row cases the same way.
                        sngScanQty = m_SkuInfo.LUOMQty
                        sngLUOMQty = CDbl2(m_lvwD_ListviewPrivate.Items(intSkuListIndex).SubItems(4).Text)
                        sngCarriedQty += m_SkuInfo.LUOMQty
                    End If
                End If

                ' Compares the single row's extended qty with its required qty. Under pick-by-SO
                ' the limit is given as the required qty; otherwise as the qty to pick from
                ' m_Location.
                If sngScanQty > sngLUOMQty Then 'The extended qty exceeds the sum of the deduced QOH quantities
                    If rbH_PickBySO.Checked = True Then
                        modSound.Sound_Error()
                        strMsg = SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " extended qty (" & CStr(sngScanQty) & " " & m_SkuInfo.LowestUOM & ") " & vbCrLf & _
                          "exceeds required qty (" & CStr(sngLUOMQty) & " " & m_SkuInfo.LowestUOM & ")." & vbCrLf & vbCrLf & _
                          "Posting not allowed until excess qty is removed."
                        modUI.ErrorMsgBox(strMsg, Me.Text)
                    Else
                        modSound.Sound_Error()
                        strMsg = SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " extended qty (" & CStr(sngScanQty) & " " & m_SkuInfo.LowestUOM & ") " & vbCrLf & _
                        "exceeds qty (" & CStr(sngLUOMQty) & " " & m_SkuInfo.LowestUOM & ") to pick from location " & m_Location & "." & vbCrLf & vbCrLf & _
                        "Posting not allowed until excess qty is removed."
                        modUI.ErrorMsgBox(strMsg, Me.Text)
                    End If

                    ' As in the first path, the row is kept and posting stays off until a later
                    ' scan finds the qty within limits.
                    Me.btnTSK_PostTrx.Enabled = False
                Else
                    Me.btnTSK_PostTrx.Enabled = True
                End If

                ' Beep if the required qty has been picked

                If sngScanQty = sngLUOMQty Then 'The sum of the scan qtys is = the total inventory on pallet in selected location
                    ' Flag "Y": the message wording depends on pick-by-SO versus picking from a
                    ' location.
                    If m_ClientInfo.PickingDisplaySKUQtyReachedMsgFlag = "Y" Then
                        modSound.Sound_Attention()
                        If rbH_PickBySO.Checked = True Then

                            modUI.InfoMsgBox("The required qty for " & _
                                 SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " (" & sngLUOMQty & " " & _
                                 m_SkuInfo.LowestUOM & ") has been reached.", _
                                 Me.Text)
                        Else
                            modUI.InfoMsgBox("The required qty for " & _
                                 SKU_Text(strSKUText, m_SkuInfo.ItemNo) & " to be picked (" & sngLUOMQty & " " & m_SkuInfo.LowestUOM & ") from location " & m_Location & " has been reached.", _
                                 Me.Text)

                        End If

                    End If
                    If m_ClientInfo.PickingDisplaySKUQtyReachedMsgFlag = "Z" Then
                        ' Flag "Z": the message names the location and pallet text boxes, but the
                        ' totals compared are over all detail lines and task rows.
                        If sngCarriedQty = sngTotalEndQty Then 'The sum of the carried qtys is = the total of all required qtys on the lvwD-Listview
                            modSound.Sound_Attention()
                            modUI.InfoMsgBox("The required qty for all outstanding items to be picked from location " & _
                            txtTSK_Location.Text & " / pallet " & txtTSK_PalletNo.Text & _
                            " has been reached.", _
                            Me.Text)

                        End If

                    End If


                End If

                'Remove Quantity mode #################################################
            Else 'cboTSK_ActionMode.SelectedIndex = 1 (remove)
                ' Remove mode for the location path acts on the first matching row only.
                intListCount = -1
                'Locate the SKU No. in the List (delete from bottom of list)
                For Each lv4 In lvwTSK_Listview.Items
                    intListCount += 1
                    If lv4.SubItems(1).Text = strSKUText Then
                        intResult = CInt2(lv4.SubItems(2).Text)
                        sngShortQty = CDbl2(lv4.SubItems(9).Text)
                        sngScanQty = CDbl2(lv4.SubItems(3).Text)

                        ' A row already at a count of 0 is left alone, but it still counts as
                        ' found, so no "nothing to remove" message appears for it.
                        If intResult > 0 Then
                            lv4.SubItems(2).Text = CStr(intResult - 1)
                            lv4.SubItems(3).Text = CStr(sngScanQty - sngShortQty)
                            intTempQty = CInt2(txtTSK_ScanQtyTotal.Text)
                            If intTempQty > 0 Then
                                intTempQty -= 1
                                txtTSK_ScanQtyTotal.Text = CStr(intTempQty)
                            End If
                        End If

                        ' Selection and the found flag are set for the first matching row whatever
                        ' its count, and the search stops there.
                        lv4.Selected = True
                        lvwTSK_Listview.EnsureVisible(intListCount)
                        blnAddedToList = True
                        Exit For


                    End If
                Next
                ' Shown only when no row has the scanned SKU.
                If blnAddedToList = False Then
                    modSound.Sound_Error()
                    modUI.ErrorMsgBox("SKU " & Chr(34) & txtTSK_SkuNo.Text & Chr(34) & " has not been added to the list." & vbCrLf & _
                        vbCrLf & "Nothing to remove.", Me.Text)
                End If
            End If

            ' Add and remove both end here, apart from the earlier exits, leaving an empty,
            ' focused box for the next scan.
            Me.txtTSK_SkuNo.Text = ""
            modUI.SetFocusTextbox(txtTSK_SkuNo, False)

        End If
    End Sub

End Class
