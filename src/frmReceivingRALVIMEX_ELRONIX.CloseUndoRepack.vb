' Runs the later steps of receiving on this form: checking in (closing) a pallet, taking a carton
' back off a pallet, closing the receipt, finding a putaway location, validating the item entered
' against the ASN detail list, and repacking inner cartons into an outer carton. The items of
' cboT_PalletNo act as the list of pallets still open, so closing a pallet and closing the receipt
' both depend on that list. CurrentPalletNo and CurrentPalletCartonCount track the destination
' pallet and are shared with the carton removal. The ASN balance set by item validation in
' txtT_ASNQtyBal is the ceiling the repack check compares against, so an item must be validated
' before inner cartons are added.
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modUI
Imports WMS_RF3.modSound
Imports WMS_RF3.Prints
Imports WMS_RF3.clsBarcodeParam
Imports WMS_RF3.clsGlobalSettings

Imports System.Data.SqlServerCe
Imports System.Data.SqlClient

Partial Public Class frmReceivingRALVIMEX_ELRONIX
    Inherits System.Windows.Forms.Form

#Region "Close Pallet"
    ''' <summary>
    ''' Checks in the pallet named in cboT_PalletNo and resets the entry fields. A negative status
    ''' from the check-in stops here with the pallet still selected. Status 0 is a plain success.
    ''' Status 1 closes the receipt on this screen as well, but only when no open pallets remain in
    ''' the combo. Any other value clears the fields without a sound or message.
    ''' </summary>
    Private Sub ClosePallet()

        ' Validate entries.
        If cboT_PalletNo.Text = "" Then
            ' Missing pallet no.
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", "Close Pallet")
            cboT_PalletNo.Focus()
            Return
        End If

        ' Negative means the check-in failed, 0 means the pallet was checked in, and 1 means the
        ' pallet was closed; the branches below rely on exactly these values.
        Dim NewCloseStatus As Integer = RF3_RECEIPT_CHECKIN_PALLET()

        If NewCloseStatus < 0 Then
            ' Error checking in pallet
            cboT_PalletNo.Focus()
            Return
        End If

        Dim PutawayZoneNo As Integer
        Dim ReleasedToStock As String
        Dim PalletLocation As String
        Dim AllItemsReceived As String

        AllItemsReceived = ""
        ReleasedToStock = ""
        PalletLocation = ""
        PutawayZoneNo = 0

        ' A pallet number that was typed in and never added to the combo is not in the list, so
        ' nothing is removed and the open-pallet count is left unchanged.
        If cboT_PalletNo.Items.Contains(cboT_PalletNo.Text) Then
            cboT_PalletNo.Items.Remove(cboT_PalletNo.Text)
            T_RefreshUnclosePallets()
        End If

        ' The pallet, item fields and carton count are cleared before the status is acted on, so
        ' they are empty for every success code.
        cboT_PalletNo.Text = ""
        CurrentPalletNo = ""

        ' Called with a carton number still present, this clears only the carton and qty and
        ' leaves the item fields as they were.
        T_ClearTextBoxes()

        ' Refresh the carton count for the destination pallet
        CurrentPalletCartonCount = 0
        txtT_PalletCartonCount.Text = ""

        ' With status 1, if other pallets are still open, the branch below does nothing beyond the
        ' clearing already done.
        If NewCloseStatus = 0 Then
            Sound_OK()
            cboT_PalletNo.Focus()
        ElseIf NewCloseStatus = 1 Then

            ' All pallets have been closed.
            If cboT_PalletNo.Items.Count = 0 Then

                ' All allocated cartons have been received, let user know and close receipt in terminal screen to save time.

                Sound_ReceiptCompleted()
                InfoMsgBox("All items for receipt " & txtH_ReceiptNo.Text & " have been checked in. Receipt closed.", Me.Text)

                ' Close receipt in terminal screen
                TabControl1.SelectedIndex = 0
                ' Clears the header and detail pages and the detail list the same way CloseReceipt
                ' does, so the next receipt starts on an empty screen.
                ClearHeaderPage()

                ClearDetailPage()
                lvwD_Listview.Items.Clear()

                modUI.SetFocusTextbox(txtH_ReceiptNo, False)

            Else

            End If

        Else

            ' Error checking in pallet

        End If

    End Sub

#End Region

#Region "Remove Carton From Pallet"
    Private Sub btnU_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnU_Remove.Click
        RemoveCartonFromPallet()
    End Sub

    ''' <summary>
    ''' Takes the carton in txtU_CartonNo off the pallet in cboU_PalletNo through
    ''' RF3_RECEIPT_REMOVE_CARTON_FROM_PALLET. Any non-negative status logs the carton in the
    ''' history list. Only status 0 on the current destination pallet changes the running carton
    ''' count.
    ''' </summary>
    Private Sub RemoveCartonFromPallet()

        Dim NewCloseStatus As Integer
        Dim li As ListViewItem

        ' Validate entries.
        If cboU_PalletNo.Text = "" Then
            ' Missing pallet no.
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboU_PalletNo.Focus()
            Return
        End If

        If txtU_CartonNo.Text = "" Then
            ' Missing carton no.
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            modUI.SetFocusTextbox(txtU_CartonNo, False)
            Return
        End If

        ' Remove current selected carton from pallet.
        NewCloseStatus = RF3_RECEIPT_REMOVE_CARTON_FROM_PALLET()

        ' On failure the carton box is emptied so the next scan does not append to the rejected
        ' number.
        If NewCloseStatus < 0 Then
            txtU_CartonNo.Text = ""
            modUI.SetFocusTextbox(txtU_CartonNo, False)
            Return
        End If


        ' Successful
        If NewCloseStatus = 0 And CurrentPalletNo = cboU_PalletNo.Text Then
            CurrentPalletCartonCount -= 1 ' Remove count only if is from the same destination pallet.

            txtT_PalletCartonCount.Text = CurrentPalletCartonCount
            txtT_PalletCartonCount.Refresh()
        End If


        ' Add to removed cartons listview
        li = New ListViewItem
        With li
            ' The sequence number is the row count plus one, and the row is inserted at index 0.
            ' The newest removal is therefore on top, so after two earlier rows the third removal
            ' shows "3" in the first row.
            .Text = lvwTH_Listview.Items.Count + 1
            .SubItems.Add(txtU_CartonNo.Text)
            ' A removal row has no item and shows "-" in place of a quantity, which marks it apart
            ' from check-in rows in the same list.
            .SubItems.Add("") ' Item No
            .SubItems.Add("-") ' Qty
            .SubItems.Add(UOM)
            .SubItems.Add(cboU_PalletNo.Text) ' Pallet No
            .SubItems.Add(DateTime.Now.ToShortTimeString)
        End With
        lvwTH_Listview.Items.Insert(0, li)

        txtU_LastCartonNo.Text = txtU_CartonNo.Text

        txtU_CartonNo.Text = ""

        ' Clears every item entry field of the check-in page directly. T_ClearTextBoxes clears
        ' only one group per call.
        txtT_ItemNo.Text = ""
        txtT_ItemNo.Tag_Validating = ""
        txtT_ItemDescription.Text = ""
        txtT_ASNQtyRcvd.Text = ""
        txtT_ASNQtyReq.Text = ""
        txtT_ASNQtyBal.Text = ""
        txtT_CartonNo.Text = ""
        txtT_Qty.Text = ""

        modUI.SetFocusTextbox(txtU_CartonNo, False)

    End Sub
#End Region

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ' Resets the whole form and returns the cursor to the receipt number.
        ClearAll()
        modUI.SetFocusTextbox(txtH_ReceiptNo, False)
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetReceiptRecord()
    End Sub

    Private Sub btnH_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Clear.Click
        ClearAll()
        modUI.SetFocusTextbox(txtH_ReceiptNo, False)
    End Sub

    Private Sub btnH_CloseReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_CloseReceipt.Click
        CloseReceipt()
    End Sub

    ''' <summary>
    ''' As frmReceiving closes a receipt: not while a pallet of this screen is still open; the header
    ''' and details are cleared as when the last pallet closes the receipt.
    ''' </summary>
    Private Sub CloseReceipt()
        If cboT_PalletNo.Items.Count > 0 Then
            Sound_Error()
            ErrorMsgBox("There are pending pallets that have not been Closed (ie. checked in)!", Me.Text)
            TabControl1.SelectedIndex = 2
            Exit Sub
        End If
        ' The screen is cleared only when the close call returns 0. Any other result leaves the
        ' receipt loaded.
        If SP_RF3_RECEIPT_CLOSE_RECEIPT(txtH_Client.Text, txtH_ReceiptNo.Text, g_UserProfile.UserID) = 0 Then
            ClearHeaderPage()
            ClearDetailPage()
            lvwD_Listview.Items.Clear()
            SetFocusTextbox(txtH_ReceiptNo, False)
        End If
    End Sub

#Region "Unclosed Carton Count"
    Private Sub T_RefreshUnclosePallets()

        ' Shows the number of open pallets, or a blank label rather than "0" when none are left.
        If cboT_PalletNo.Items.Count > 0 Then
            lblT_UnclosePallets.Text = cboT_PalletNo.Items.Count
        Else
            lblT_UnclosePallets.Text = ""
        End If

    End Sub

#End Region

    Private Sub cboU_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboU_PalletNo.KeyUp
    End Sub

    Private Sub cboU_PalletNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboU_PalletNo.SelectedIndexChanged
    End Sub

    Private Sub btnT_ViewPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_ViewPallet.Click
        If cboT_PalletNo.Text = "" Then
            ' Missing pallet no.
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboT_PalletNo.Focus()
            Return
        End If

        ' Records which button opened the popup. The popup then returns its choice into
        ' txtT_ItemNo for the selected pallet and client.
        m_LastActiveControlName = DirectCast(sender, Button).Name   ' Used for popups

        g_frmPopup.PopupPalletItems(Me, txtT_ItemNo, txtH_Client.Text, cboT_PalletNo.Text)

    End Sub

    ''' <summary>
    ''' Although named for an item box, this handles Enter on txtU_CartonNo. The scan is passed to
    ''' the shared barcode parser, and the carton is removed when the parser reports the data as
    ''' read.
    ''' </summary>
    Private Sub txtU_ItemNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtU_CartonNo.KeyUp
        Dim TextValue As String
        Dim tbName As String

        TextValue = DirectCast(sender, TextBox).Text
        tbName = DirectCast(sender, TextBox).Name.ToString  ' Get current textbox name.

        If e.KeyCode = Keys.Enter Then

            ' Parse the barcode.
            g_BarcodeParam.Parse(TextValue)

            If g_BarcodeParam.DataReadFlag = True Or tbName = "txtU_Qty" Then

                ' Check in carton to be removed from pallet.
                RemoveCartonFromPallet()

            End If
        End If

    End Sub

    Private Sub frmReceivingCartonLORBEVEL_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing is handed to modUI.ClosingForm, which receives the cancel arguments and so can
        ' stop the form from closing.
        modUI.ClosingForm(Me, e)
    End Sub

    ''' <summary>
    ''' Accepts an item only if it has ASN lines in the detail list with quantity still due, and
    ''' fills the required, received and balance boxes. Tag_Validating holds the last text that was
    ''' validated, so leaving the box again with the same item skips the database refresh. On
    ''' failure it is reset to blank so the same item is checked again next time.
    ''' </summary>
    Private Sub txtT_ItemNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtT_ItemNo.Validating
        Dim ItemFound As Boolean
        Dim QtyRcvd, QtyReq, QtyBal As Integer
        Dim li As ListViewItem

        If txtT_ItemNo.Text = "" Then
            txtT_ItemNo.Tag_Validating = ""
            Exit Sub
        End If

        If txtT_ItemNo.Text = txtT_ItemNo.Tag_Validating Then Exit Sub
        ShowWaitCursor()
        txtT_ItemNo.Tag_Validating = txtT_ItemNo.Text

        ItemFound = False

        ' The display mode is reset to its first entry before refreshing the ASN quantities, so
        ' the sums below are taken from the list as filled in that mode.
        If cboD_ItemDisplayMode.SelectedIndex > 0 Then cboD_ItemDisplayMode.SelectedIndex = 0
        RF3_RECEIPT_GET_ASN_ITEM_QTY()

        ' Retrieve item ASN qty for validation purposes.
        QtyReq = 0      ' Init before sum up all qty for item
        QtyRcvd = 0     ' Init before sum up all qty for item
        QtyBal = 0
        txtT_ItemDescription.Text = ""

        ' Quantities are summed over all rows for the item. For example, rows with required 10 and
        ' 5 and received 4 and 1 give required 15, received 5 and balance 10. The description
        ' comes from column 9 of the first matching row.
        For Each li In lvwD_Listview.Items
            If li.SubItems(1).Text = txtT_ItemNo.Text Then
                ' Sum up total receive qty for the item as individual receiving for same item may occur.
                QtyReq += CInt2(li.SubItems(2).Text)
                QtyRcvd += CInt2(li.SubItems(3).Text)

                If txtT_ItemDescription.Text = "" Then
                    txtT_ItemDescription.Text = li.SubItems(9).Text    ' Item Description.
                End If

                ItemFound = True
            End If
        Next
        QtyBal = QtyReq - QtyRcvd
        txtT_ASNQtyReq.Text = QtyReq
        txtT_ASNQtyRcvd.Text = QtyRcvd
        txtT_ASNQtyBal.Text = QtyBal

        HideWaitCursor()

        If ItemFound = False Then
            e.Cancel = True 'Set e.Cancel to True so the focus stays on the txtT_ItemNo textbox.
            Sound_Error()
            ErrorMsgBox("Invalid Item No! Item No not in outstanding ASN list.", Me.Text)
            txtT_ItemNo.Tag_Validating = ""

            Exit Sub

        End If

        ' Check whether remaining qty due to be receive.
        If QtyReq <= QtyRcvd Then
            e.Cancel = True 'Set e.Cancel to True so the focus stays on the txtT_ItemNo textbox.
            Sound_Error()
            ErrorMsgBox("Qty for item has been fully received.", Me.Text)
            txtT_ItemNo.Tag_Validating = ""

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Clears in two stages. If a carton number is present, only the carton and qty are cleared and
    ''' the carton box can take the focus, ready for the next carton of the same item. If the carton
    ''' box is already empty, the item and ASN quantity fields are cleared as well.
    ''' </summary>
    Private Sub T_ClearTextBoxes(Optional ByVal SetFocusOnTextbox As Boolean = True)

        If txtT_CartonNo.Text <> "" Then

            txtT_Qty.Text = ""
            txtT_CartonNo.Text = ""
            If SetFocusOnTextbox Then
                modUI.SetFocusTextbox(txtT_CartonNo, False)
            End If

        Else

            txtT_ItemNo.Text = ""
            txtT_ItemNo.Tag_Validating = ""
            txtT_ItemDescription.Text = ""
            txtT_ASNQtyReq.Text = ""
            txtT_ASNQtyRcvd.Text = ""
            txtT_ASNQtyBal.Text = ""
            txtT_CartonNo.Text = ""
            txtT_Qty.Text = ""
        End If

    End Sub

    Private Sub txtT_CartonNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtT_CartonNo.Validating
    End Sub

    Private Sub btnT_Grade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Grade.Click
        m_LastActiveControlName = DirectCast(sender, Button).Name   ' Used for popups
        Call g_frmPopup.PopupGrade(Me, txtT_Grade)
    End Sub

    Private Sub btnT_FindPutawayLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_FindPutawayLocation.Click
        FindPutawayLocation()

    End Sub

    ''' <summary>
    ''' Fills an empty location box with a putaway suggestion. A location the pallet already has
    ''' takes precedence. Otherwise the item's putaway location is asked for, with a flag taken from
    ''' the grade.
    ''' </summary>
    Private Sub FindPutawayLocation()
        Dim PalletLocation As String
        Dim PalletStatus As String
        Dim ErrMsg As String

        ' An existing location is never overwritten. The user must clear it first.
        If txtT_Location.Text <> "" Then
            Sound_Attention()
            InfoMsgBox("Find Putaway Location function can only be activated when the Location textbox is cleared.", Me.Text)
            Exit Sub
        End If

        ' Validate entries.
        If txtH_Client.Text = "" Then
            ' Missing Client.
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            TabControl1.SelectedIndex = 0
            Call modUI.SetFocusTextbox(txtH_Client, False)
            Return
        ElseIf cboT_PalletNo.Text = "" Then
            ' Missing Pallet No.
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboT_PalletNo.Focus()
            Return
        ElseIf txtT_ItemNo.Text = "" Then
            ' Missing Item No.
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            modUI.SetFocusTextbox(txtT_ItemNo, False)
            Return
        End If

        ' Check pallet location first.
        PalletStatus = ""
        PalletLocation = ""
        ErrMsg = ""

        ' If the pallet already has a location, that location is used and the item lookup is
        ' skipped.
        SP_RF3_QUERY_PALLET_LOCATION(txtH_Client.Text, cboT_PalletNo.Text, PalletStatus, PalletLocation)

        If PalletLocation <> "" Then
            txtT_Location.Text = PalletLocation
            Return
        End If

        ' Mid from position 1 returns the whole grade text, so the flag is True only when the
        ' grade is exactly "B".
        SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(txtH_Client.Text, txtT_ItemNo.Text, IIf(Mid(txtT_Grade.Text, 1) = "B", True, False), PalletStatus, PalletLocation, ErrMsg)

        ' Whatever location comes back is written as it is, which can be blank when none was
        ' found.
        txtT_Location.Text = PalletLocation

    End Sub

    Private Sub btnT_PopupPickface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_PopupPickface.Click
        m_LastActiveControlName = DirectCast(sender, Button).Name   ' Used for popups
        Call g_frmPopup.PopupProductPickfaces(Me, txtT_Location, txtH_Client.Text, txtT_ItemNo.Text)
    End Sub


#Region "Inner Carton->Outer Carton Repacking"

    ''' <summary>
    ''' Asks the rf3_get_new_outer_carton_no stored procedure for a new outer carton number for this
    ''' client and operator. The number comes back through a 50-character output parameter and is
    ''' placed in txtR_OuterCartonNo, which AddInnerCartonToOuterCarton requires to be filled.
    ''' </summary>
    Private Sub RF3_GET_NEW_OUTER_CARTON_NO()

        Dim sqlComm As New SqlCommand

        TestConnection(sqlComm)
        ShowWaitCursor()

        With sqlComm
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_get_new_outer_carton_no"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@carton_no", SqlDbType.VarChar, 50))
            .Parameters("@carton_no").Direction = ParameterDirection.Output
            .ExecuteNonQuery()
        End With

        txtR_OuterCartonNo.Text = sqlComm.Parameters("@carton_no").Value.ToString()

        HideWaitCursor()

    End Sub


    Private Sub txtR_InnerCartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtR_InnerCartonNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            AddInnerCartonToOuterCarton()
        End If

    End Sub


    ''' <summary>
    ''' Adds the scanned inner carton to the outer carton only after every check passes, in this
    ''' order: client, outer and inner numbers present, not already in the list, both outer carton
    ''' limits, not already checked in, has ASN serials, and fits within the ASN balance. Each
    ''' rejection sounds an error and returns the focus to the inner carton box.
    ''' </summary>
    Private Sub AddInnerCartonToOuterCarton()

        Dim CartonCount, CartonCount_2 As Integer
        Dim InnerCartonFound As Boolean
        Dim Serial_Count As Integer
        Dim RepackedOuterCarton As String

        If txtH_Client.Text = "" Then
            ' Missing Client.
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            TabControl1.SelectedIndex = 0
            Call modUI.SetFocusTextbox(txtH_Client, False)
            Return
        End If

        If txtR_OuterCartonNo.Text = "" Then
            ' Missing Outer Carton No.
            Sound_Error()
            ErrorMsgBox("Outer Carton No must be specified.", Me.Text)
            Call modUI.SetFocusTextbox(txtR_OuterCartonNo, False)
            Return
        End If

        If txtR_InnerCartonNo.Text = "" Then
            ' Missing Inner Carton No.
            Sound_Error()
            ErrorMsgBox("Inner Carton No must be specified.", Me.Text)
            Call modUI.SetFocusTextbox(txtR_InnerCartonNo, False)
            Return
        End If

        InnerCartonFound = False
        Serial_Count = lvwR_InnerCartonList.Items.Count

        ' Column 1 of the inner carton list holds the inner carton number, and it is the only
        ' column compared for duplicates.
        For CartonCount = 0 To Serial_Count - 1
            If lvwR_InnerCartonList.Items(CartonCount).SubItems(1).Text = txtR_InnerCartonNo.Text Then
                ' Duplicate found.
                InnerCartonFound = True
                Exit For
            End If
        Next

        If InnerCartonFound Then
            ' Duplicate.
            Sound_Error()
            ErrorMsgBox("Inner Carton No " + txtR_InnerCartonNo.Text + " has already been added.", Me.Text)
            modUI.SetFocusTextbox(txtR_InnerCartonNo, False)

            Exit Sub
        End If

        ' The serial limit is tested against the serials already in the outer carton, not against
        ' the total after this carton is added.
        If CInt2(txtR_OuterCartonQty.Text) >= m_OuterCartonSerialLimit Then
            'too many serials already in this outer carton
            Call Sound_Error()
            ErrorMsgBox("Max number of serials added (" & m_OuterCartonSerialLimit & "). No more inner cartons can be added to outer carton " & txtR_OuterCartonNo.Text & ".", Me.Text)
            modUI.SetFocusTextbox(txtR_InnerCartonNo, False)
            Exit Sub
        End If

        If lvwR_InnerCartonList.Items.Count >= m_OuterCartonInnerCartonLimit Then
            'There are too many inner cartons already in this outer carton
            Call Sound_Error()
            ErrorMsgBox("Max number of inner cartons added (" & m_OuterCartonInnerCartonLimit & "). No more inner cartons can be added to outer carton " & txtR_OuterCartonNo.Text & ".", Me.Text)
            modUI.SetFocusTextbox(txtR_InnerCartonNo, False)
            Exit Sub
        End If

        ShowWaitCursor()
        ' The client is set before the carton number is assigned under the "SERIAL" key. The two
        ' serial lists read below are taken from m_InnerCartonInfo after this assignment.
        m_InnerCartonInfo.Client = txtH_Client.Text
        m_InnerCartonInfo("SERIAL") = txtR_InnerCartonNo.Text
        HideWaitCursor()

        ' Any entry in SerialNoList means the carton was already checked in, so it is rejected and
        ' the box cleared.
        CartonCount = m_InnerCartonInfo.SerialNoList.Count
        If CartonCount > 0 Then
            Sound_Error()
            ErrorMsgBox("Carton " + txtR_InnerCartonNo.Text + " has already been checked in, and cannot be checked in again!", Me.Text)
            txtR_InnerCartonNo.Text = ""
            modUI.SetFocusTextbox(txtR_InnerCartonNo, False)
            Exit Sub
        End If

        CartonCount = m_InnerCartonInfo.SerialNoASNList.Count
        ' The inner carton's ASN serial count is shown even when it is zero and the carton is
        ' about to be rejected.
        txtR_InnerCartonQty.Text = CartonCount
        If CartonCount = 0 Then
            ' With no ASN serials, the message says whether the carton was already repacked into
            ' another outer carton or simply has no serials.
            RepackedOuterCarton = SP_RF3_QUERY_CARTON_OUTER_CARTON(txtH_Client.Text, txtR_InnerCartonNo.Text)
            Dim ErrorMessage As String
            If RepackedOuterCarton <> "" Then
                ErrorMessage = "Carton " + txtR_InnerCartonNo.Text + " has already been repacked into Outer Carton " + RepackedOuterCarton + "!"
            Else
                ErrorMessage = "Carton " + txtR_InnerCartonNo.Text + " has ZERO serials!"
            End If

            Sound_Error()
            ErrorMsgBox(ErrorMessage, Me.Text)
            txtR_InnerCartonNo.Text = ""
            modUI.SetFocusTextbox(txtR_InnerCartonNo, False)
            Exit Sub
        End If

        ' The new outer total is this carton's serials plus those already in the outer carton. For
        ' example, 5 plus 8 gives 13, which is rejected when the ASN balance is 12.
        CartonCount_2 = CartonCount + CInt2(txtR_OuterCartonQty.Text)

        If CartonCount_2 > CInt2(txtT_ASNQtyBal.Text) Then
            Sound_Error()
            ErrorMsgBox("Adding inner carton " + txtR_InnerCartonNo.Text + " will make outer carton " + txtR_OuterCartonNo.Text + " contain " & CartonCount_2 & " serials." & vbCrLf & vbCrLf &
                        "This is more than the " & _
                        txtT_ASNQtyBal.Text & " serials outstanding, and cannot be allowed!", Me.Text)

            txtR_InnerCartonNo.Text = ""
            modUI.SetFocusTextbox(txtR_InnerCartonNo, False)

            Exit Sub
        End If

        ' Add carton to Repack listview
        RF3_RECEIPT_ADD_INNER_CARTON_TO_OUTER_CARTON()

    End Sub

#End Region

End Class
