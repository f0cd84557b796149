' Handles Enter in the SKU box of the picking form: each scan adds or removes one lowest-unit
' quantity of a SKU on the task list lvwTSK_Listview, checked against required quantities held in
' the detail list m_lvwD_ListviewPrivate. Which rules apply depends on whether both the location
' and pallet boxes are filled, and on the ADD or REMOVE choice in cboTSK_ActionMode. An ADD first
' tries to grow an existing task line for the SKU. Otherwise it checks the SKU through m_SkuInfo,
' finds a matching detail row and appends a new line that stores that row's index and required
' qty. After an ADD, the extended qty is compared with the required qty to enable or disable
' btnTSK_PostTrx, while txtTSK_ScanQtyTotal keeps a running count of scans.
Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Declarations and Constants "

    '3.09.010
#End Region

#Region " Form Methods "

    ''' <summary>
    ''' Task lines keep fixed columns: 1 SKU, 2 scan count, 3 extended qty, 4 to 8 item number,
    ''' size, color, class and description, 9 qty per scan, 10 detail row index, 11 required qty.
    ''' Every branch below reads and writes these positions.
    ''' </summary>
    Private Sub txtTSK_SkuNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_SkuNo.KeyUp
        ' Only Enter acts; other keys leave the box as it is so the scanner or user can keep
        ' typing.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' A failed Data Identifier check stops the scan before any list is read or changed, and
        ' refocuses the box with its text still in place.
        If DI_ProcessText(txtTSK_SkuNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag) = False Then
            Sound_Error()
            ErrorMsgBox("""" & txtTSK_SkuNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text) : SetFocusTextbox(txtTSK_SkuNo, False) : Exit Sub
        End If
        Dim sSkuNo As String = txtTSK_SkuNo.Text
        ' An empty entry after the identifier step does nothing, and the box keeps focus.
        If sSkuNo = "" Then Exit Sub

        ' Starts at -1 and is incremented before each item is tested, so inside the loops it
        ' equals the current item's index for EnsureVisible.
        Dim iPickRecnum As Integer = -1
        Dim dblScanQty As Double
        Dim dblOperOver As Double

        ' With either the location or the pallet box blank, quantities are pooled across every
        ' line for the SKU. With both filled, only the first line for the SKU is considered, and a
        ' new line also needs inventory found on the pallet.
        If txtTSK_Location.Text = "" Or txtTSK_PalletNo.Text = "" Then
            ' Index 0 is ADD; any other index is treated as REMOVE.
            If cboTSK_ActionMode.SelectedIndex = 0 Then 'ADD
                Dim iScanQty As Integer
                Dim dblOverhead As Double
                Dim dblInboundQtyTotal As Double = 0
                Dim dblInboundQtyOperational As Double = 0
                Dim blnExtendedQtyExceedsLineQty As Boolean = False
                Dim blnExtendedQtyHasReached As Boolean = False
                Dim blnLineAdded As Boolean = False
                Dim lvwItem As ListViewItem

                ' Every line is visited until one takes the scan, so dblInboundQtyTotal ends up
                ' holding the extended qty of all matching lines seen so far.
                For Each lvwItem In lvwTSK_Listview.Items
                    iPickRecnum += 1
                    If lvwItem.SubItems(1).Text = sSkuNo Then
                        iScanQty = CInt2(lvwItem.SubItems(2).Text)
                        dblOverhead = CDbl2(lvwItem.SubItems(9).Text)
                        dblScanQty = CDbl2(lvwItem.SubItems(3).Text)
                        dblOperOver = CDbl2(lvwItem.SubItems(11).Text)
                        dblInboundQtyTotal = dblInboundQtyTotal + dblScanQty
                        ' Holds the required qty of the last matching line visited, which is what
                        ' the total is measured against.
                        dblInboundQtyOperational = dblOperOver

                        ' Lines sharing this SKU are tried in list order, and the first one with
                        ' room takes the scan. The extended total adds up every line visited up to
                        ' that one; each line holds the same required qty.
                        ' Example: per-scan qty 12 and required 30 give 12, then 24; a third scan
                        ' would make 36 > 30, so it moves on.
                        If dblScanQty + dblOverhead <= dblOperOver Then
                            ' The scan count and the extended qty move together: one scan adds
                            ' exactly the per-scan qty from column 9.
                            iScanQty = iScanQty + 1
                            dblScanQty = dblScanQty + dblOverhead
                            dblInboundQtyTotal = dblInboundQtyTotal + dblOverhead
                            lvwItem.SubItems(2).Text = CStr(iScanQty)
                            lvwItem.SubItems(3).Text = CStr(dblScanQty)
                            lvwItem.Selected = True
                            lvwTSK_Listview.EnsureVisible(iPickRecnum)

                            blnLineAdded = True
                            ' The scan total is the count of scans, not a quantity.
                            txtTSK_ScanQtyTotal.Text = CInt2(txtTSK_ScanQtyTotal.Text) + 1
                            Exit For
                        End If
                    End If
                Next

                ' These flags are fixed before any new line is added. Example: lines at 12 and 24
                ' of 30 with 12 per scan give a total of 36, so "exceeded" is reported. A single
                ' line at 30 of 30 gives 30 = 30, so "already scanned" is reported.
                If dblInboundQtyTotal > dblInboundQtyOperational Then blnExtendedQtyExceedsLineQty = True
                If dblInboundQtyTotal = dblInboundQtyOperational And dblInboundQtyOperational > 0 Then blnExtendedQtyHasReached = True

                ' Reached when no matching line had room, including when no line for the SKU
                ' exists yet.
                If blnLineAdded = False Then 'Add new line to listview
                    Dim blnSkuIsValid As Boolean = False
                    Dim iDeptNumber As Integer = -1
                    Dim strErrMsg As String = ""

                    ' Client and SKU are set on m_SkuInfo before its status, item number, size,
                    ' color, class, unit and qty are read below.
                    m_SkuInfo.Client = txtH_Client.Text
                    m_SkuInfo.SkuNo = sSkuNo

                    ' Only when the existing lines are neither full nor over does the SKU go on to
                    ' the status and detail checks.
                    If blnExtendedQtyExceedsLineQty = True Then
                        strErrMsg = "Required Qty for " & sSkuNo _
                         & " (" & dblInboundQtyOperational & " " & m_SkuInfo.LowestUOM & ") has been exceeded."

                    ElseIf blnExtendedQtyHasReached = True Then
                        strErrMsg = "Required Qty for " & sSkuNo _
                         & " (" & dblInboundQtyOperational & " " & m_SkuInfo.LowestUOM & ") has already been scanned."
                    Else
                        ' A blank status is reported as an unknown SKU or barcode; any other
                        ' non-ACTIVE status is reported with the item number.
                        If m_SkuInfo.ItemStatus <> "ACTIVE" Then
                            If m_SkuInfo.ItemStatus = "" Then
                                strErrMsg = sSkuNo & " is not a defined SKU/Barcode No for client " & txtH_Client.Text & "."
                            Else
                                strErrMsg = sSkuNo & " is an SKU number for the " & m_SkuInfo.ItemNo _
                                 & " item which is currently in " & m_SkuInfo.ItemStatus & " status." _
                                 & " Only items with ACTIVE status can be transacted."
                            End If
                        Else
                            Dim blnLineExists As Boolean = False
                            ' The scan matches the first detail row whose item number is equal and
                            ' whose required qty in column 4 is at least 1.
                            For Index As Integer = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
                                If m_lvwD_ListviewPrivate.Items(Index).SubItems(1).Text = m_SkuInfo.ItemNo Then
                                    ' A blank size, color or class on the detail row matches any
                                    ' value. A non-blank one must equal the SKU's value, ignoring
                                    ' case.
                                    If Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_SIZE).Text = "" And Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_SIZE).Text.ToUpper = m_SkuInfo.ItemSize.ToUpper Then Continue For

                                    If Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_COLOR).Text = "" And Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_COLOR).Text.ToUpper = m_SkuInfo.ItemColor.ToUpper Then Continue For

                                    If Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_CLASS).Text = "" And Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_CLASS).Text.ToUpper = m_SkuInfo.ItemClass.ToUpper Then Continue For

                                    If CDbl2(m_lvwD_ListviewPrivate.Items(Index).SubItems(4).Text) >= 1 Then
                                        ' The row index is later used to read the required qty for
                                        ' the new line and is stored in column 10.
                                        iDeptNumber = Index 'store original department number
                                        blnLineExists = True
                                        Exit For
                                    End If
                                End If
                            Next Index
                            If Not blnLineExists Then
                                strErrMsg = "SKU number " & sSkuNo & " is not a required item."
                            Else
                                blnSkuIsValid = True
                            End If
                        End If
                    End If

                    ' Any rejection sounds an error, clears the box and exits, so the task list
                    ' and the scan total stay unchanged.
                    If blnSkuIsValid = False Then
                        Sound_Error()
                        ErrorMsgBox(strErrMsg, Me.Text)
                        txtTSK_SkuNo.Text = ""
                        SetFocusTextbox(txtTSK_SkuNo, False)
                        Exit Sub
                    End If

                    ' The new line starts at one scan, with its extended qty equal to the per-scan
                    ' qty.
                    lvwItem = New ListViewItem
                    With lvwItem
                        ' The first column numbers lines from 1 by their position at the time they
                        ' are added.
                        .Text = CStr(lvwTSK_Listview.Items.Count + 1)
                        .SubItems.Add(sSkuNo)
                        .SubItems.Add(CStr(1))
                        .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                        .SubItems.Add(m_SkuInfo.ItemNo)
                        .SubItems.Add(m_SkuInfo.ItemSize)
                        .SubItems.Add(m_SkuInfo.ItemColor)
                        .SubItems.Add(m_SkuInfo.ItemClass)
                        .SubItems.Add(m_SkuInfo.ItemDescription)
                        .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                        .SubItems.Add(CStr(iDeptNumber))
                        ' The required qty is copied from the detail row when the line is created,
                        ' and later scans compare against this copy in column 11.
                        .SubItems.Add(m_lvwD_ListviewPrivate.Items(iDeptNumber).SubItems(4).Text)
                    End With
                    lvwTSK_Listview.Items.Add(lvwItem)
                    ' Selecting and scrolling to the new line shows the user which line took the
                    ' scan.
                    lvwTSK_Listview.Items(lvwTSK_Listview.Items.Count - 1).Selected = True
                    lvwTSK_Listview.EnsureVisible(lvwTSK_Listview.Items.Count - 1)

                    txtTSK_ScanQtyTotal.Text = CInt2(txtTSK_ScanQtyTotal.Text) + 1

                    ' A new line adds its qty to the totals of the lines already holding this SKU.
                    ' Example: LUOMQty 12 against required 10 gives 12 > 10, which shows the error
                    ' below and disables posting.
                    dblScanQty = m_SkuInfo.LUOMQty
                    ' The new line's required qty replaces the value gathered from the older lines
                    ' for the checks below.
                    dblOperOver = CDbl2(m_lvwD_ListviewPrivate.Items(iDeptNumber).SubItems(4).Text)
                    dblInboundQtyTotal = dblInboundQtyTotal + dblScanQty
                    dblInboundQtyOperational = dblOperOver
                End If

                ' When an existing line took the scan, m_SkuInfo is pointed at this SKU so the
                ' unit named in the messages below belongs to it.
                If blnLineAdded = True Then
                    m_SkuInfo.Client = txtH_Client.Text
                    m_SkuInfo.SkuNo = sSkuNo
                End If

                ' Posting stays disabled while any scan leaves the total above the required qty. A
                ' later scan that stays within it, or a scan that starts a new line, enables
                ' posting again.
                If dblInboundQtyTotal > dblInboundQtyOperational Then
                    Sound_Error()
                    ErrorMsgBox("SKU """ & sSkuNo & """ extended qty (" & dblInboundQtyTotal & " " & m_SkuInfo.LowestUOM & ") " _
                     & "exceeds required qty (" & dblInboundQtyOperational & " " & m_SkuInfo.LowestUOM & "). " _
                     & "Posting not allowed until excess qty is removed.", Me.Text)
                    btnTSK_PostTrx.Enabled = False
                Else
                    btnTSK_PostTrx.Enabled = True
                End If

                ' Reaching the required qty exactly is only reported; posting stays enabled.
                If dblInboundQtyTotal = dblInboundQtyOperational Then
                    Sound_Attention()
                    InfoMsgBox("The required qty for SKU """ & sSkuNo & """ " _
                     & "(" & dblInboundQtyOperational & " " & m_SkuInfo.LowestUOM & ") has been reached.", Me.Text)
                End If

            Else 'REMOVE=1
                Dim iScanQty As Integer
                Dim iNewScanQty As Integer
                Dim blnLineRemoved As Boolean = False
                Dim lvwItem As ListViewItem

                ' REMOVE takes one scan back from the first matching line that still has scans,
                ' subtracting that line's per-scan qty from its extended qty.
                For Each lvwItem In lvwTSK_Listview.Items
                    iPickRecnum += 1
                    If lvwItem.SubItems(1).Text = sSkuNo Then
                        iScanQty = CInt2(lvwItem.SubItems(2).Text)
                        ' Lines already at zero scans are skipped, so a removal moves on to the
                        ' next line for the same SKU.
                        If iScanQty = 0 Then Continue For
                        dblOperOver = CDbl2(lvwItem.SubItems(9).Text)
                        dblScanQty = CDbl2(lvwItem.SubItems(3).Text)

                        lvwItem.SubItems(2).Text = CStr(iScanQty - 1)
                        lvwItem.SubItems(3).Text = CStr(dblScanQty - dblOperOver)

                        iNewScanQty = CInt2(txtTSK_ScanQtyTotal.Text)
                        ' The line is selected and the loop ends only while the scan total is
                        ' above zero.
                        If iNewScanQty > 0 Then
                            iNewScanQty = iNewScanQty - 1
                            txtTSK_ScanQtyTotal.Text = CStr(iNewScanQty)

                            lvwItem.Selected = True
                            lvwTSK_Listview.EnsureVisible(iPickRecnum)

                            blnLineRemoved = True
                            Exit For
                        End If
                    End If
                Next

                ' Reached when no line for the SKU still had scans, or when the scan total was
                ' already zero.
                If blnLineRemoved = False Then
                    Sound_Error()
                    ErrorMsgBox("SKU """ & txtTSK_SkuNo.Text & """ has not been added to the list." & vbCrLf & vbCrLf & "Nothing to remove.", Me.Text)
                End If
            End If

            ' After every ADD or REMOVE in this branch the box is cleared and refocused, ready for
            ' the next scan.
            txtTSK_SkuNo.Text = ""
            SetFocusTextbox(txtTSK_SkuNo, False)

        Else
            If cboTSK_ActionMode.SelectedIndex = 0 Then 'ADD
                'Verify SKU entered has not already been entered earlier (based on PickOutRecnum).
                Dim blnLineAdded As Boolean = False
                Dim blnExtendedQtyExceedsLineQty As Boolean = False
                Dim blnExtendedQtyHasReached As Boolean = False
                Dim lvwItem As ListViewItem
                ' Only the first line for the SKU is tried. If the scan fits it takes it, and
                ' otherwise a new line is considered; later lines for the same SKU are never
                ' visited.
                For Each lvwItem In lvwTSK_Listview.Items
                    iPickRecnum += 1
                    If lvwItem.SubItems(1).Text = sSkuNo Then
                        Dim iScanQty As Integer = CInt2(lvwItem.SubItems(2).Text)
                        Dim dblOverhead As Double = CDbl2(lvwItem.SubItems(9).Text)
                        dblScanQty = CDbl2(lvwItem.SubItems(3).Text)
                        dblOperOver = CDbl2(lvwItem.SubItems(11).Text)

                        ' Example: 12 per scan with 24 scanned against 30 required gives 36 > 30,
                        ' so this line cannot take the scan.
                        If dblScanQty + dblOverhead > dblOperOver Then
                            blnExtendedQtyExceedsLineQty = True
                        Else
                            'Get listview scan qty & qty overhead number
                            iScanQty = iScanQty + 1
                            dblScanQty = dblScanQty + dblOverhead
                            lvwItem.SubItems(2).Text = CStr(iScanQty)
                            lvwItem.SubItems(3).Text = CStr(dblScanQty)
                            lvwItem.Selected = True
                            lvwTSK_Listview.EnsureVisible(iPickRecnum)

                            blnLineAdded = True
                            txtTSK_ScanQtyTotal.Text = CInt2(txtTSK_ScanQtyTotal.Text) + 1
                            ' Hitting the required qty exactly on this line triggers the notice
                            ' further down.
                            If dblScanQty = dblOperOver Then blnExtendedQtyHasReached = True
                        End If
                        Exit For
                    End If
                Next

                If blnLineAdded = False Then
                    Dim sErrMsg As String = ""
                    Dim blnSkuIsValid As Boolean = False
                    Dim iDeptNumber As Integer = -1

                    ' Client and SKU are set on m_SkuInfo before its status and item fields are
                    ' read.
                    m_SkuInfo.Client = txtH_Client.Text
                    m_SkuInfo.SkuNo = sSkuNo

                    If m_SkuInfo.ItemStatus <> "ACTIVE" Then
                        If m_SkuInfo.ItemStatus = "" Then
                            sErrMsg = sSkuNo & " is not a defined SKU/Barcode No for client " & txtH_Client.Text & "."
                        Else
                            sErrMsg = sSkuNo & " is an SKU number for the " & m_SkuInfo.ItemNo _
                             & " item which is currently in " & m_SkuInfo.ItemStatus & " status." _
                             & " Only items with ACTIVE status can be transacted."
                        End If
                    Else

                        Dim blnLineExists As Boolean = False
                        For Index As Integer = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
                            If m_lvwD_ListviewPrivate.Items(Index).SubItems(1).Text = m_SkuInfo.ItemNo Then
                                If Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_SIZE).Text = "" And Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_SIZE).Text.ToUpper = m_SkuInfo.ItemSize.ToUpper Then Continue For

                                If Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_COLOR).Text = "" And Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_COLOR).Text.ToUpper = m_SkuInfo.ItemColor.ToUpper Then Continue For

                                If Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_CLASS).Text = "" And Not m_lvwD_ListviewPrivate.Items(Index).SubItems(D_LV_ITEM_CLASS).Text.ToUpper = m_SkuInfo.ItemClass.ToUpper Then Continue For

                                If CDbl2(m_lvwD_ListviewPrivate.Items(Index).SubItems(4).Text) >= 1 Then
                                    ' When picking by work order, the detail row must also belong
                                    ' to the current location m_Location, read from column 12.
                                    If rbH_PickByWO.Checked = True Then
                                        If m_lvwD_ListviewPrivate.Items(Index).SubItems(12).Text <> m_Location Then
                                            Continue For
                                        End If
                                    End If

                                    iDeptNumber = Index 'store original department number
                                    blnLineExists = True
                                    Exit For
                                End If
                            End If
                        Next Index
                        ' The message names the location when picking by work order, since the
                        ' item may still be required at other locations.
                        If blnLineExists = False Then
                            If rbH_PickByWO.Checked = True Then
                                sErrMsg = "SKU number " & sSkuNo & " is not a pick item for location " & m_Location & "."
                            Else
                                sErrMsg = "SKU number " & sSkuNo & " is not a required item."
                            End If
                        Else
                            blnSkuIsValid = True
                        End If
                    End If

                    If blnSkuIsValid = False Then
                        Sound_Error()
                        ErrorMsgBox(sErrMsg, Me.Text)
                        txtTSK_SkuNo.Text = ""
                        SetFocusTextbox(txtTSK_SkuNo, False)
                        Exit Sub
                    End If

                    'Get enabled picklocations available to be picked
                    'Insert SKU number into listview
                    Dim SelectedRecnums As ArrayList = RF3_PICK_FIND_RECNUM_MATCHING_SKU()

                    If SelectedRecnums.Count = 0 Then
                        Sound_Error()
                        ErrorMsgBox("There is no inventory for SKU " & txtTSK_SkuNo.Text & " on pallet " & txtTSK_PalletNo.Text & ".", Me.Text) '3.04.076 
                        txtTSK_SkuNo.Text = ""
                        SetFocusTextbox(txtTSK_SkuNo, False)
                        Exit Sub
                    End If

                    ' The line is built the same way as in the branch with a blank location or
                    ' pallet, so both branches keep the same column layout.
                    lvwItem = New ListViewItem
                    With lvwItem
                        .Text = CStr(lvwTSK_Listview.Items.Count + 1)
                        .SubItems.Add(sSkuNo)
                        .SubItems.Add(CStr(1))
                        .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                        .SubItems.Add(m_SkuInfo.ItemNo)
                        .SubItems.Add(m_SkuInfo.ItemSize)
                        .SubItems.Add(m_SkuInfo.ItemColor)
                        .SubItems.Add(m_SkuInfo.ItemClass)
                        .SubItems.Add(m_SkuInfo.ItemDescription)
                        .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                        .SubItems.Add(CStr(iDeptNumber))
                        .SubItems.Add(m_lvwD_ListviewPrivate.Items(iDeptNumber).SubItems(4).Text)
                    End With
                    lvwTSK_Listview.Items.Add(lvwItem)
                    lvwTSK_Listview.Items(lvwTSK_Listview.Items.Count - 1).Selected = True
                    lvwTSK_Listview.EnsureVisible(lvwTSK_Listview.Items.Count - 1)
                    txtTSK_ScanQtyTotal.Text = CInt2(txtTSK_ScanQtyTotal.Text) + 1

                    ' A line already holding this SKU had no room, so its extended qty counts
                    ' towards the required qty as well.
                    dblScanQty = dblScanQty + m_SkuInfo.LUOMQty
                    ' The required qty comes from the matched detail row, not from the first line
                    ' that had no room.
                    dblOperOver = CDbl2(m_lvwD_ListviewPrivate.Items(iDeptNumber).SubItems(4).Text)
                End If
                ' In this path the quantities belong to the first line with this SKU, plus the
                ' line just added when it had no room.
                If dblScanQty > dblOperOver Then
                    ' The message depends on the pick mode: against the required qty when picking
                    ' by sales order, and against the qty for m_Location otherwise.
                    If rbH_PickBySO.Checked = True Then
                        Sound_Error()
                        ErrorMsgBox("SKU """ & txtTSK_SkuNo.Text & """ extended qty (" & dblScanQty & ") " _
                         & "exceeds required qty (" & dblOperOver & "). " _
                         & "Posting not allowed until excess qty is removed.", Me.Text)
                    Else
                        Sound_Error()
                        ErrorMsgBox("SKU """ & txtTSK_SkuNo.Text & """ extended qty (" & dblScanQty & ") " _
                         & "exceeds qty (" & dblOperOver & ") " _
                         & "to pick from location " & m_Location & ". " _
                         & "Posting not allowed until excess qty is removed.", Me.Text)
                    End If
                    btnTSK_PostTrx.Enabled = False
                Else
                    btnTSK_PostTrx.Enabled = True
                End If
                ' Equality alone triggers the notice, whether the qty came from an existing line
                ' or from a line just added.
                If dblScanQty = dblOperOver Then
                    Sound_Attention()
                    If rbH_PickBySO.Checked = True Then
                        InfoMsgBox("The required qty for SKU """ & txtTSK_SkuNo.Text & """ (" & dblOperOver & ") has been reached.", Me.Text)
                    Else
                        InfoMsgBox("The required qty for SKU """ & txtTSK_SkuNo.Text & """ to be picked from location " & m_Location & " (" & dblOperOver & ") has been reached.", Me.Text)
                    End If
                End If
            Else
                Dim iScanQty As Integer
                Dim iNewScanQty As Integer
                Dim dblScanToLocnQty As Double
                Dim blnLineRemoved As Boolean = False
                Dim lvwItem As ListViewItem

                ' REMOVE here acts only on the first line for the SKU, even when that line is
                ' already at zero scans.
                For Each lvwItem In lvwTSK_Listview.Items
                    iPickRecnum += 1
                    If lvwItem.SubItems(1).Text = sSkuNo Then
                        iScanQty = CInt2(lvwItem.SubItems(2).Text)
                        dblOperOver = CDbl2(lvwItem.SubItems(9).Text)

                        dblScanToLocnQty = CDbl2(lvwItem.SubItems(3).Text)
                        ' With zero scans the line is left unchanged, but it is still selected and
                        ' counted as handled, so no error is shown.
                        If iScanQty > 0 Then
                            lvwItem.SubItems(2).Text = CStr(iScanQty - 1)
                            ' Subtracts the per-scan qty in column 9, which reverses exactly one
                            ' ADD on this line.
                            lvwItem.SubItems(3).Text = CStr(dblScanToLocnQty - dblOperOver)
                            iNewScanQty = CInt2(txtTSK_ScanQtyTotal.Text)
                            ' The scan total is never taken below zero.
                            If iNewScanQty > 0 Then
                                iNewScanQty = iNewScanQty - 1
                                txtTSK_ScanQtyTotal.Text = CStr(iNewScanQty)
                            End If
                        End If
                        lvwItem.Selected = True
                        lvwTSK_Listview.EnsureVisible(iPickRecnum)

                        blnLineRemoved = True
                        Exit For
                    End If
                Next

                ' Only a SKU with no line at all in the list produces this error.
                If blnLineRemoved = False Then
                    Sound_Error()
                    ErrorMsgBox("SKU """ & txtTSK_SkuNo.Text & """ has not been added to the list." & vbCrLf & vbCrLf & "Nothing to remove.", Me.Text)
                End If
            End If
            ' Both ADD and REMOVE end here, clearing the box and refocusing it for the next scan.
            txtTSK_SkuNo.Text = ""
            SetFocusTextbox(txtTSK_SkuNo, False)
        End If

    End Sub

#End Region

End Class
