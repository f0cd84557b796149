' Drives the pallet check-in tab and the undo tab of a receiving form. Form-level fields
' (CurrentPalletNo, CurrentPalletStatus and CurrentPalletCartonCount) hold the working pallet:
' GetPalletInfo fills them, and ClosePallet and RemoveCartonFromPallet read or change them.
' Closing a pallet runs the check-in procedure, drops the pallet from the unclosed-pallet combo
' and clears the pallet fields. ReopenPallet does the reverse by selecting or re-adding the
' pallet. Removed cartons, whether scanned or keyed, are logged newest-first in a history list
' view with negative quantities, and item checks total the quantities held in the detail list
' view.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Partial Public Class frmReceivingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region "User-Defined Functions - TAB 2"

    ''' <summary>
    ''' Copies the pallet combo text into the working-pallet fields and queries its carton count and
    ''' status, the status coming back through the third argument. An empty combo leaves the
    ''' previous pallet's values in place. ClosePallet's already-checked-in test relies on
    ''' CurrentPalletStatus set here.
    ''' </summary>
    Private Sub GetPalletInfo()
        If cboT_PalletNo.Text <> "" Then
            CurrentPalletNo = cboT_PalletNo.Text
            ' RemoveCartonFromPallet decrements this same field, so the displayed count stays in
            ' step without a re-query.
            CurrentPalletCartonCount = SP_RF3_QUERY_PALLET_CARTON_COUNT(txtH_Client.Text, CurrentPalletNo)
            txtT_PalletCartonCount.Text = CurrentPalletCartonCount
            SP_RF3_QUERY_PALLET_STATUS(txtH_Client.Text, CurrentPalletNo, CurrentPalletStatus)
        End If
    End Sub

#End Region

#Region "Event Handlers - TAB 2"

    Private Sub cboT_PalletNo_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboT_PalletNo.Validating

    End Sub

    Private Sub cboT_PalletNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboT_PalletNo.SelectedIndexChanged
        ' Comparing with CurrentPalletNo skips the queries when the working pallet is re-selected.
        ' After ClosePallet clears CurrentPalletNo, choosing any pallet reloads it. VB's And
        ' evaluates both sides here.
        If cboT_PalletNo.Text <> "" And cboT_PalletNo.Text <> CurrentPalletNo Then
            GetPalletInfo()

            SetFocusTextbox(txtT_ItemNo, False)
        End If
    End Sub

    Private Sub lvwTH_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTH_Listview.SelectedIndexChanged
        ' Every selected index overwrites the same text boxes, so with several rows selected the
        ' last one wins. Columns 1 to 5 follow the layout RemoveCartonFromPallet builds: carton,
        ' item, quantity, UOM, pallet.
        For Each intItemIndex As Integer In lvwTH_Listview.SelectedIndices
            txtTH_CartonNo.Text = lvwTH_Listview.Items(intItemIndex).SubItems(1).Text
            txtTH_ItemNo.Text = lvwTH_Listview.Items(intItemIndex).SubItems(2).Text
            txtTH_Qty.Text = CDbl2(lvwTH_Listview.Items(intItemIndex).SubItems(3).Text)
            lblTH_UOM.Text = lvwTH_Listview.Items(intItemIndex).SubItems(4).Text
            txtTH_PalletNo.Text = lvwTH_Listview.Items(intItemIndex).SubItems(5).Text

        Next
    End Sub

    Private Sub btnT_ClosePallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_ClosePallet.Click
        ClosePallet()
    End Sub

    ''' <summary>
    ''' The order is fixed: validate, run check-in, then clear the pallet only on a non-negative
    ''' result. Results 2 and 3 match no Case, so the fields are cleared silently with no sound and
    ''' no focus change.
    ''' </summary>
    Private Sub ClosePallet()
        ' This function performs the following:
        ' (1) Update the RF3_ASN_XREF table (set STATUS to 'AFTER CHECK IN - BEFORE PUTAWAY')
        ' (2) Refresh the Unclosed Pallets combobox in Tab 2 and Tab 4

        Dim nRecReturned As Integer
        Dim TotalReceivedCartonQty As Integer
        Dim PutawayRequired As String
        Dim PutawayByUser As String

        ' Param Validation and User Prompt
        If cboT_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", "Close Pallet")
            cboT_PalletNo.Focus()
            Exit Sub
        End If

        ' CurrentPalletStatus reflects the last pallet loaded by GetPalletInfo, which is the
        ' pallet whose status is tested here.
        If CurrentPalletStatus = "AFTER CHECK IN - BEFORE PUTAWAY" Or CurrentPalletStatus = "AFTER PUTAWAY" Then
            Sound_Error()
            ErrorMsgBox("Pallet " & cboT_PalletNo.Text & " has already been checked in.", Me.Text)
            Exit Sub
        End If

        ' Execute stored procedure
        nRecReturned = RF3_RECEIPT_CHECKIN_PALLET()

        ' Negative results leave the pallet listed and its fields as they are.
        If nRecReturned < 0 Then Exit Sub

        Dim strGradeCode As String = ""

        PutawayRequired = ""
        PutawayByUser = ""

        TotalReceivedCartonQty = 0

        ' T_RefreshUnclosePallets runs only when the closed pallet was actually listed in the
        ' combo.
        If cboT_PalletNo.Items.Contains(cboT_PalletNo.Text) = True Then
            cboT_PalletNo.Items.Remove(cboT_PalletNo.Text)
            T_RefreshUnclosePallets()
        End If

        ' Reset Pallet info
        cboT_PalletNo.Text = ""
        ' Pallet fields are cleared for every success code, so the next pallet must be chosen
        ' again.
        CurrentPalletNo = ""
        ' Clearing CurrentPalletNo lets cboT_PalletNo_SelectedIndexChanged reload any pallet
        ' picked next, even the same number.
        CurrentPalletStatus = ""
        CurrentPalletCartonCount = 0
        txtT_PalletCartonCount.Text = ""

        ' Clear Carton # and Carton Qty
        ' Also set focus
        T_ClearTextBoxes()

        ' ------------------------------------------------------------------------
        '   Reset screen depending on the result returned by stored procedure
        ' ------------------------------------------------------------------------
        ' 0 - Success
        ' 1 - Pallet has been closed and receipt is fully received
        ' 2 - Success. Return from pallet packing
        ' 3 - Success. Pallet closed but full qty of one of the SKUs has been received.
        ' -1 to -15 - Failure
        Select Case nRecReturned
            Case 0
                Sound_OK()
                cboT_PalletNo.Focus()

            Case 1
                ' With other unclosed pallets still listed, result 1 does nothing more and the
                ' user stays on this tab. Only an empty list resets the whole receipt and returns
                ' to the header tab for a new receipt number.
                If cboT_PalletNo.Items.Count = 0 Then
                    Sound_ReceiptCompleted()
                    InfoMsgBox("All items for receipt " & txtH_ReceiptNo.Text & " have been checked in. Receipt closed.", Me.Text)

                    ' -----------------
                    '   Reset screen
                    ' -----------------
                    TabControl1.SelectedIndex = 0

                    ClearHeaderPage()
                    ClearDetailPage()

                    ' Empties the detail list view that T_DisplayItemQty sums over, so no
                    ' quantities from the finished receipt remain.
                    lvwD_Listview.Items.Clear()

                    SetFocusTextbox(txtH_ReceiptNo, False)
                End If
        End Select


    End Sub

    Private Sub btnU_Remove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnU_Remove.Click
        RemoveCartonFromPallet()
    End Sub

    ''' <summary>
    ''' Checks the pallet first, then the carton. A negative result clears the carton box for a
    ''' rescan and logs nothing, while zero or a positive result logs the carton to history.
    ''' </summary>
    Private Sub RemoveCartonFromPallet()
        ' This function performs the following:
        ' (1) Remove the carton from container for the specified pallet
        ' (2) Update the pallet carton count if the specified pallet is the current working pallet.
        ' (3) Add the carton being removed to the listview control

        ' Procedure/Text File used: 
        ' RF3_RECEIPT_REMOVE_CARTON_FROM_PALLET.txt
        ' RF3_ASN_XREF (UPDATE)
        ' RF3_INBOUND (UPDATE)

        Dim nRecReturned As Integer
        Dim lvw As ListViewItem

        ' Validate entries
        If cboU_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboU_PalletNo.Focus()
            Exit Sub
        ElseIf txtU_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtU_CartonNo, False)
            Exit Sub
        End If

        nRecReturned = RF3_RECEIPT_REMOVE_CARTON_FROM_PALLET()

        If nRecReturned < 0 Then
            txtU_CartonNo.Text = ""
            SetFocusTextbox(txtU_CartonNo, False)
            Exit Sub
        End If

        ' Only result 0 changes the count, and only when the undo pallet is the pallet loaded on
        ' the check-in tab. For example, a count of 12 becomes 11.
        If nRecReturned = 0 And CurrentPalletNo = cboU_PalletNo.Text Then
            CurrentPalletCartonCount = CurrentPalletCartonCount - 1
            txtT_PalletCartonCount.Text = CurrentPalletCartonCount
            txtT_PalletCartonCount.Refresh()
        End If

        ' The running number is computed before the insert, so with 3 rows the new row is numbered
        ' 4 but sits at index 0, making the list newest-first. The "-" prefix marks the quantity
        ' as removed, and the UOM comes from the form field UOM.
        lvw = New ListViewItem()
        With lvw
            .Text = lvwTH_Listview.Items.Count + 1
            .SubItems.Add(txtU_CartonNo.Text)
            .SubItems.Add(txtU_ItemNo.Text)
            .SubItems.Add("-" & txtU_Qty.Text)
            .SubItems.Add(UOM)
            .SubItems.Add(cboU_PalletNo.Text)
            .SubItems.Add(Date.Now.ToShortTimeString())
        End With

        lvwTH_Listview.Items.Insert(0, lvw)

        ' Only the item and carton boxes are cleared, so txtU_BatchNo and txtU_Qty keep their
        ' values. Resetting txtT_ItemNo.Tag_Validating makes the next check-in item entry
        ' re-validate and re-total its quantities.
        txtU_LastCartonNo.Text = txtU_CartonNo.Text
        txtU_ItemNo.Text = ""
        txtU_CartonNo.Text = ""

        txtT_ItemNo.Text = ""
        txtT_ItemNo.Tag_Validating = ""
        txtT_ItemDescription.Text = ""
        txtT_ASNQtyRcvd.Text = ""
        txtT_ASNQtyReq.Text = ""
        txtT_CartonNo.Text = ""
        txtT_Qty.Text = ""

        SetFocusTextbox(txtU_CartonNo, False)

    End Sub

    ''' <summary>
    ''' Behaves like btnH_Clear_Click: clears everything and returns focus to the receipt number.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
        SetFocusTextbox(txtH_ReceiptNo, False)
    End Sub

    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetReceiptRecord()
    End Sub

    Private Sub btnH_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Clear.Click
        ClearAll()
        SetFocusTextbox(txtH_ReceiptNo, False)
    End Sub

    Private Sub btnH_SaveReceiptHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_SaveReceiptHeader.Click
        SaveReceiptHeader()
    End Sub

    ''' <summary>
    ''' The changed flag is cleared and the button hidden only when the update returns 0. Any other
    ''' result keeps the button visible so the save can be retried.
    ''' </summary>
    Private Sub SaveReceiptHeader()
        If RF3_RECEIPT_UPDATE_RECEIPT_HEADER() = 0 Then
            m_bReceiptHeaderChanged = False
            btnH_SaveReceiptHeader.Visible = False
        End If
    End Sub

    Private Sub cboU_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboU_PalletNo.KeyUp
        ' Enter covers a pallet number typed into the combo, because typing raises no
        ' SelectedIndexChanged.
        If e.KeyCode = Keys.Enter Then
            RefreshUndoPalletStatus()
        End If
    End Sub

    Private Sub cboU_PalletNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboU_PalletNo.SelectedIndexChanged
        RefreshUndoPalletStatus()
    End Sub

    ''' <summary>
    ''' Writes the queried status into txtU_PalletStatus, which ReopenPallet then reads as its
    ''' precondition. Passing False refreshes the status without moving focus to the carton box.
    ''' </summary>
    Private Sub RefreshUndoPalletStatus(Optional ByVal SetFocusCartonNo As Boolean = True)
        Dim strPalletStatus As String = ""

        If cboU_PalletNo.Text <> "" Then
            SP_RF3_QUERY_PALLET_STATUS(txtH_Client.Text, cboU_PalletNo.Text, strPalletStatus)
            txtU_PalletStatus.Text = strPalletStatus

            If SetFocusCartonNo = True Then SetFocusTextbox(txtU_CartonNo, False)
        End If
    End Sub

    Private Sub btnT_ViewPallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_ViewPallet.Click
        If cboT_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboT_PalletNo.Focus()
            Exit Sub
        End If

        ' The clicked button's name is stored before every popup this tab opens, as in
        ' btnT_Grade_Click and btnT_PopupPickface_Click.
        m_LastActiveControlName = CType(sender, Button).Name

        g_frmPopup.PopupPalletItems(Me, txtT_ItemNo, txtH_Client.Text, cboT_PalletNo.Text)
    End Sub

    ''' <summary>
    ''' Wired only to txtU_CartonNo.KeyUp, so the sender is that text box. On Enter, a parsed
    ''' barcode fills the undo fields and removes the carton at once. Keyed text that does not parse
    ''' only moves focus to the quantity box.
    ''' </summary>
    Private Sub txtU_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtU_CartonNo.KeyUp
        Dim strCurrentText As String
        Dim strCurrentControl As String

        strCurrentText = CType(sender, TextBox).Text
        strCurrentControl = CType(sender, TextBox).Name.ToString

        If e.KeyCode = Keys.Enter Then
            ' Retrieve the keyed in barcode. 
            ' Display the received item/carton number in the picking textboxes
            g_BarcodeParam.Parse(strCurrentText)
            ' On a successful parse, txtU_CartonNo is overwritten with the carton part of the
            ' barcode, replacing the raw scanned text.
            If g_BarcodeParam.DataReadFlag = True Then
                txtU_ItemNo.Text = g_BarcodeParam.ItemNo  ' item
                txtU_BatchNo.Text = g_BarcodeParam.BatchNo
                txtU_CartonNo.Text = g_BarcodeParam.CartonNo  ' carton
                txtU_Qty.Text = g_BarcodeParam.QtyText
            End If

            If g_BarcodeParam.DataReadFlag = True Or strCurrentControl = "txtU_Qty" Then
                RemoveCartonFromPallet()
            End If

            If g_BarcodeParam.DataReadFlag = False Then
                ' If data not read i.e. keyed data, perform the following function

                Select Case strCurrentControl
                    Case "txtU_ItemNo"
                        SetFocusTextbox(txtU_BatchNo, False)

                    Case "txtU_BatchNo"
                        SetFocusTextbox(txtU_CartonNo, False)

                    Case "txtU_CartonNo"
                        SetFocusTextbox(txtU_Qty, False)

                End Select

            End If

        End If
    End Sub

    Private Sub frmReceivingCartonLORBEVEL_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The CancelEventArgs is passed along, so ClosingForm receives what it needs to stop the
        ' close.
        ClosingForm(Me, e)
    End Sub

    Private Sub txtT_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_ItemNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            SetFocusTextbox(txtT_CartonNo, False)
        End If
    End Sub

    ''' <summary>
    ''' Tag_Validating holds the last item number that passed, and matching text skips the queries.
    ''' Each failure resets the tag so the same value is checked again, and e.Cancel keeps focus
    ''' here.
    ''' </summary>
    Private Sub txtT_ItemNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtT_ItemNo.Validating
        If txtT_ItemNo.Text = "" Then
            txtT_ItemNo.Tag_Validating = ""
            Exit Sub
        End If

        If txtT_ItemNo.Text = txtT_ItemNo.Tag_Validating Then Exit Sub
        ' NOTE: The above checking is necessary because of restoring focus to this textbox when error occurs

        txtT_ItemNo.Tag_Validating = txtT_ItemNo.Text
        txtT_ItemDescription.Text = ""

        Dim isItemNoValid As Boolean = False
        isItemNoValid = T_DisplayItemQty()

        If isItemNoValid = False Then
            e.Cancel = True
            txtT_ItemNo.Tag_Validating = ""
            Sound_Error()
            ErrorMsgBox("Invalid Item No!", Me.Text)
            Exit Sub
        End If

        ' For example, required 10 and received 10 gives 10 <= 10, so the item is rejected. A
        ' found item with 0 required and 0 received is rejected too.
        If CDbl2(txtT_ASNQtyReq.Text) <= CDbl2(txtT_ASNQtyRcvd.Text) Then
            e.Cancel = True
            txtT_ItemNo.Tag_Validating = ""
            Sound_Error()
            ErrorMsgBox("Qty for item has been fully received.", Me.Text)
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Forces display mode 0 so the list view covers all ASN items, optionally reloads it, then
    ''' totals column 2 (required) and column 3 (received) over every row whose column 1 matches the
    ''' item. For example, rows 6/2 and 4/4 give 10 required and 6 received. The description comes
    ''' from the first matching row and the grade from the last. Returns False, with both totals 0,
    ''' when nothing matches.
    ''' </summary>
    Private Function T_DisplayItemQty(Optional ByVal InRefreshListview As Boolean = True) As Boolean
        Dim bItemFound As Boolean = False

        If cboD_ItemDisplayMode.SelectedIndex > 0 Then cboD_ItemDisplayMode.SelectedIndex = 0
        ' Set display mode to the default mode of display ALL ASN items

        If InRefreshListview Then RF3_RECEIPT_GET_ASN_ITEM_QTY()

        ' Declare variables to store the ASN Qty for the keyed in Item No
        Dim ItemQty As Integer = 0
        Dim ItemRcvdQty As Integer = 0

        Dim lvw As ListViewItem

        ' Sum the QtyReq and QtyRcv for the keyed in item no
        For Each lvw In lvwD_Listview.Items
            If lvw.SubItems(1).Text = txtT_ItemNo.Text Then
                ItemQty = ItemQty + CInt2(lvw.SubItems(2).Text)
                ItemRcvdQty = ItemRcvdQty + CInt2(lvw.SubItems(3).Text)
                If txtT_ItemDescription.Text = "" Then
                    txtT_ItemDescription.Text = lvw.SubItems(9).Text
                End If
                txtT_Grade.Text = lvw.SubItems(6).Text
                m_T_PreviousGrade = txtT_Grade.Text
                bItemFound = True

            End If
        Next


        ' Required is written before received because writing received fires
        ' txtT_ASNQtyRcvd_TextChanged, which compares against the new required value.
        txtT_ASNQtyReq.Text = ItemQty
        txtT_ASNQtyRcvd.Text = ItemRcvdQty

        Return bItemFound

    End Function

    ''' <summary>
    ''' Clears in two stages. With a carton entered, only carton and quantity are cleared, keeping
    ''' the item for the next carton and moving focus to the carton box. With no carton, the whole
    ''' item block is cleared and focus is left alone.
    ''' </summary>
    Private Sub T_ClearTextBoxes(Optional ByVal SetFocusOnTextbox As Boolean = True)
        ' This function clear the qty and carton textboxes
        ' Also set the focus to the carton textbox

        If txtT_CartonNo.Text <> "" Then
            txtT_Qty.Text = ""
            txtT_CartonNo.Text = ""

            If SetFocusOnTextbox = True Then SetFocusTextbox(txtT_CartonNo, False)
        Else
            txtT_ItemNo.Text = ""
            txtT_ItemNo.Tag_Validating = ""
            txtT_ItemDescription.Text = ""
            txtT_ASNQtyReq.Text = ""
            txtT_ASNQtyRcvd.Text = ""
            txtT_CartonNo.Text = ""
            txtT_Qty.Text = ""
        End If

    End Sub
    Private Sub txtT_CartonNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtT_CartonNo.Validating

    End Sub

    Private Sub btnT_Grade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_Grade.Click
        ' Records the grade before the popup can change txtT_Grade. T_DisplayItemQty also sets
        ' this field when it loads an item.
        m_T_PreviousGrade = txtT_Grade.Text

        m_LastActiveControlName = CType(sender, Button).Name

        g_frmPopup.PopupGrade(Me, txtT_Grade)

    End Sub

    Private Sub btnT_FindPutawayLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_FindPutawayLocation.Click
        FindPutawayLocation()
    End Sub

    ''' <summary>
    ''' Runs only on an empty location box, so a location already entered is never overwritten. The
    ''' pallet's own location is tried first, then the item lookup. Mid(text, 1) returns the whole
    ''' string, so the flag is True only when the grade text is exactly "B": "B" gives True, "B2"
    ''' gives False.
    ''' </summary>
    Private Sub FindPutawayLocation()
        Dim strLoc As String
        Dim strPutawayZone As String
        Dim strPrimaryLoc As String

        ' Make sure the location textbox is blank before proceeding...
        If txtT_Location.Text <> "" Then
            Sound_Attention()
            InfoMsgBox("Find Putaway Location function can only be activated when the Location textbox is cleared.", Me.Text)
            Exit Sub
        End If

        ' Validate client, pallet, item info...
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            ' Switches to the header tab because the client box lives there.
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        If cboT_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboT_PalletNo.Focus()
            Exit Sub
        End If

        If txtT_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtT_ItemNo, False)
            Exit Sub
        End If

        strPutawayZone = ""
        strLoc = ""
        strPrimaryLoc = ""

        ' ---------------------------------
        '   Locate putaway location
        ' ---------------------------------
        ' 1. Check for pallet putaway location
        ' 2. If Not found, check the RF3_SKU table for item putaway loc
        ' -----------------------------------------------------------------
        SP_RF3_QUERY_PALLET_LOCATION(txtH_Client.Text, cboT_PalletNo.Text, strPutawayZone, strLoc)

        If strLoc <> "" Then
            txtT_Location.Text = strLoc
        Else
            ' Pallet has no pre-assigned location. Therefore, need to search.
            SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(txtH_Client.Text, txtT_ItemNo.Text, IIf(Mid(txtT_Grade.Text, 1) = "B", True, False), strPutawayZone, strLoc, strPrimaryLoc)
            txtT_Location.Text = strLoc
        End If

    End Sub

    Private Sub btnT_PopupPickface_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_PopupPickface.Click
        m_LastActiveControlName = CType(sender, Button).Name

        g_frmPopup.PopupProductPickfaces(Me, txtT_Location, txtH_Client.Text, txtT_ItemNo.Text)
    End Sub

    ''' <summary>
    ''' The status is refreshed without a focus change, and the pallet must read exactly "AFTER
    ''' CHECK IN - BEFORE PUTAWAY". Any non-zero result from the undo stops the method. On success
    ''' the status is refreshed again, this time with focus to the carton box.
    ''' </summary>
    Private Sub ReopenPallet()
        ' This function performs the following:
        ' (1) Update the RF3_ASN_XREF table (set STATUS to 'BEFORE CHECK IN')
        ' (2) Refresh the Unclosed Pallets combobox in Tab 2

        Dim nRecReturned As Integer
        Dim i As Integer
        ' Param Validation and User Prompt
        If cboU_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", "Reopen Pallet")
            cboU_PalletNo.Focus()
            Exit Sub
        End If

        ' Refresh pallet status, dont set focus to carton no
        RefreshUndoPalletStatus(False)

        If txtU_PalletStatus.Text <> "AFTER CHECK IN - BEFORE PUTAWAY" Then
            Sound_Error()
            ErrorMsgBox("Pallet " & cboU_PalletNo.Text & " is not AFTER CHECK IN.", "Reopen Pallet")
            Exit Sub
        End If

        ' Execute stored procedure
        nRecReturned = RF3_RECEIPT_UNDO_CHECKIN_PALLET()

        ' Check if stored procedure is executed successfully
        If nRecReturned <> 0 Then Exit Sub

        RefreshUndoPalletStatus()

        ' i is -1 when the pallet is absent, but it is used only in the Contains branch. The
        ' explicit GetPalletInfo reloads the status even when this pallet already matches
        ' CurrentPalletNo and the index change skips the reload. An absent pallet is appended so
        ' it can be checked in again.
        i = cboT_PalletNo.Items.IndexOf(cboU_PalletNo.Text)

        If cboT_PalletNo.Items.Contains(cboU_PalletNo.Text) = True Then
            cboT_PalletNo.SelectedIndex = i
            GetPalletInfo()
        Else
            cboT_PalletNo.Items.Add(cboU_PalletNo.Text)
        End If

        Sound_OK()

    End Sub

    Private Sub btnU_ReopenPallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnU_ReopenPallet.Click
        ReopenPallet()
    End Sub

    Private Sub txtT_ASNQtyRcvd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtT_ASNQtyRcvd.TextChanged
        ' Red bold marks a fully received item. Received 10 against required 10 turns red, while 0
        ' against 0 stays black because of the > 0 test. In the Else branch, FontStyle.Regular is
        ' 0, so the And removes every style, not only bold.
        If CDbl2(txtT_ASNQtyRcvd.Text) > 0 And CDbl2(txtT_ASNQtyRcvd.Text) >= CDbl2(txtT_ASNQtyReq.Text) Then
            With lblT_ASNQtyRcvd
                .ForeColor = Color.Red
                .Font = New System.Drawing.Font(.Font.Name, .Font.Size, .Font.Style Or FontStyle.Bold)
            End With
            With txtT_ASNQtyRcvd
                .ForeColor = Color.Red
                .Font = New System.Drawing.Font(.Font.Name, .Font.Size, .Font.Style Or FontStyle.Bold)
            End With
            With txtT_ASNQtyReq
                .ForeColor = Color.Red
                .Font = New System.Drawing.Font(.Font.Name, .Font.Size, .Font.Style Or FontStyle.Bold)
            End With
        Else
            With lblT_ASNQtyRcvd
                .ForeColor = Color.Black
                .Font = New System.Drawing.Font(.Font.Name, .Font.Size, .Font.Style And FontStyle.Regular)
            End With
            With txtT_ASNQtyRcvd
                .ForeColor = Color.Black
                .Font = New System.Drawing.Font(.Font.Name, .Font.Size, .Font.Style And FontStyle.Regular)
            End With
            With txtT_ASNQtyReq
                .ForeColor = Color.Black
                .Font = New System.Drawing.Font(.Font.Name, .Font.Size, .Font.Style And FontStyle.Regular)
            End With
        End If
    End Sub

    Private Sub ReceiptHeaderChanged()
        ' The flag makes the first change show the save button, and later key presses change
        ' nothing until SaveReceiptHeader resets it.
        If m_bReceiptHeaderChanged = False Then
            m_bReceiptHeaderChanged = True
            btnH_SaveReceiptHeader.Visible = True
        End If
    End Sub

    Private Sub txtH_DocRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtH_DocRefNo.KeyPress
        ReceiptHeaderChanged()
    End Sub

    Private Sub txtU_CartonNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtU_CartonNo.TextChanged

    End Sub

#End Region

End Class
