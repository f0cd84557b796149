' Handles the undo and return-carton side of a receiving screen. It removes scanned cartons from
' pallets and logs them as negative rows, reopens checked-in pallets, closes the receipt, looks up
' putaway locations and builds return cartons from despatched serials. Open pallets live in
' cboT_PalletNo: CloseReceipt refuses while any remain, and ReopenPallet puts a pallet back there.
' CurrentPalletNo and CurrentPalletCartonCount track the pallet whose count is on screen, and
' txtT_ItemNo is the item that every returned serial must match. A return carton is started by
' RF3_GET_NEW_RETURN_CARTON_NO, which clears the serial list and the carton lock. Each serial then
' passes GetReturnedSerialInfo before AddReturnedSerial stores it, and the first serial fixes the
' item the carton may hold.
Partial Public Class frmReceivingReturnsRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks that a pallet and a carton are given, then asks RF3_RECEIPT_REMOVE_CARTON_FROM_PALLET
    ''' to do the removal. A negative result clears the carton box and stops before anything is
    ''' logged. Any other result adds a row to the history list.
    ''' </summary>
    Private Sub RemoveCartonFromPallet()
        Dim RetVal As Integer
        Dim newListViewItem As System.Windows.Forms.ListViewItem

        If cboU_PalletNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboU_PalletNo.Focus()
            Exit Sub
        ElseIf txtU_CartonNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Carton No must be specified.", Me.Text)
            Call SetFocusTextbox(txtU_CartonNo, False)
            Exit Sub
        Else
            RetVal = RF3_RECEIPT_REMOVE_CARTON_FROM_PALLET()
            If RetVal < 0 Then
                txtU_CartonNo.Text = ""
                Call SetFocusTextbox(txtU_CartonNo, False)

                Exit Sub
            ElseIf RetVal = 0 And CurrentPalletNo = cboU_PalletNo.Text Then
                CurrentPalletCartonCount -= 1
                txtT_PalletCartonCount.Text = CurrentPalletCartonCount
                txtT_PalletCartonCount.Refresh()
            End If

            newListViewItem = New System.Windows.Forms.ListViewItem

            With newListViewItem
                ' The row number is taken before the insert and the new row goes to the top. With
                ' 3 rows already listed, the new row is numbered 4 and shown first, so the list
                ' runs newest first.
                .Text = lvwTH_Listview.Items.Count + 1
                .SubItems.Add(txtU_CartonNo.Text)
                .SubItems.Add(txtU_ItemNo.Text)
                ' The minus sign marks the quantity as taken off the pallet. If txtU_Qty is empty,
                ' the column shows only "-".
                .SubItems.Add("-" & txtU_Qty.Text)
                .SubItems.Add(UOM)
                .SubItems.Add(cboU_PalletNo.Text)
                .SubItems.Add(DateTime.Now.ToShortTimeString)
            End With

            lvwTH_Listview.Items.Insert(0, newListViewItem)

            ' The carton number is copied before the box is cleared. Clearing Tag_Validating on
            ' txtT_ItemNo makes the next item typed there run the full validation again instead of
            ' being skipped as already accepted.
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
            Call SetFocusTextbox(txtU_CartonNo, False)
        End If
    End Sub

    ''' <summary>
    ''' Behaves the same as the Clear button: resets the whole form and returns focus to the receipt
    ''' number.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
        Call SetFocusTextbox(txtH_ReceiptNo, False)
    End Sub

    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetReceiptRecord()
    End Sub

    Private Sub btnH_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Clear.Click
        ClearAll()
        Call SetFocusTextbox(txtH_ReceiptNo, False)
    End Sub

    Private Sub btnH_CloseReceipt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_CloseReceipt.Click
        CloseReceipt()
    End Sub

    ''' <summary>
    ''' As frmReceiving closes a receipt: not while a pallet of this screen is still open; the header
    ''' and details are cleared as when the last pallet closes the receipt.
    ''' </summary>
    Private Sub CloseReceipt()
        ' A pallet still listed in cboT_PalletNo counts as not checked in. The screen switches to
        ' the tab at index 2 so the user can deal with it before trying again.
        If cboT_PalletNo.Items.Count > 0 Then
            Sound_Error()
            ErrorMsgBox("There are pending pallets that have not been Closed (ie. checked in)!", Me.Text)
            TabControl1.SelectedIndex = 2
            Exit Sub
        End If
        ' The form is cleared only when the close call returns 0. On any other result the header,
        ' details and list are left as they were.
        If SP_RF3_RECEIPT_CLOSE_RECEIPT(txtH_Client.Text, txtH_ReceiptNo.Text, g_UserProfile.UserID) = 0 Then
            ClearHeaderPage()
            ClearDetailPage()
            lvwD_Listview.Items.Clear()
            SetFocusTextbox(txtH_ReceiptNo, False)
        End If
    End Sub


    ''' <summary>
    ''' Pressing Enter in the pallet box and picking an entry from its list both refresh the status
    ''' shown.
    ''' </summary>
    Private Sub cboU_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboU_PalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            RefreshUndoPalletStatus()
        End If
    End Sub

    Private Sub cboU_PalletNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboU_PalletNo.SelectedIndexChanged
        RefreshUndoPalletStatus()
    End Sub

    ''' <summary>
    ''' Writes the server's status for the undo pallet into txtU_PalletStatus and does nothing when
    ''' no pallet is entered. ReopenPallet passes False so it can read the status before deciding
    ''' anything, without moving focus.
    ''' </summary>
    Private Sub RefreshUndoPalletStatus(Optional ByVal SetFocusCartonNo As Boolean = True)
        Dim PalletStatus As String = ""

        If cboU_PalletNo.Text = "" Then Exit Sub

        Call SP_RF3_QUERY_PALLET_STATUS(txtH_Client.Text, cboU_PalletNo.Text, PalletStatus)
        txtU_PalletStatus.Text = PalletStatus

        If SetFocusCartonNo Then
            Call SetFocusTextbox(txtU_CartonNo, False)
        End If
    End Sub




    Private Sub btnT_ViewPallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_ViewPallet.Click
        If cboT_PalletNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboT_PalletNo.Focus()
            Exit Sub
        End If

        ' Stores the clicked button's name before the popup opens, as the other popup buttons on
        ' this form do.
        m_LastActiveControlName = DirectCast(sender, Windows.Forms.Button).Name

        Call g_frmPopup.PopupPalletItems(Me, txtT_ItemNo, txtH_Client.Text, cboT_PalletNo.Text)
    End Sub

    ''' <summary>
    ''' On Enter, the text is first parsed as a barcode. A successful read fills item, batch, carton
    ''' and quantity, then runs the removal at once. A failed read moves focus to the next field
    ''' according to the sender's name: item, then batch, then carton, then quantity.
    ''' </summary>
    Private Sub txtU_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtU_CartonNo.KeyUp
        Dim MyString As String = DirectCast(sender, System.Windows.Forms.TextBox).Text
        Dim FocusObect As String

        FocusObect = DirectCast(sender, System.Windows.Forms.TextBox).Name.ToString
        If e.KeyCode = Keys.Enter Then
            g_BarcodeParam.Parse(MyString)
            If g_BarcodeParam.DataReadFlag Then
                txtU_ItemNo.Text = g_BarcodeParam.ItemNo
                txtU_BatchNo.Text = g_BarcodeParam.BatchNo
                txtU_CartonNo.Text = g_BarcodeParam.CartonNo
                txtU_Qty.Text = g_BarcodeParam.QtyText
            End If

            ' Besides a parsed barcode, the removal also runs when the Enter came from the
            ' quantity box, so the last field of manual entry sends the removal.
            If g_BarcodeParam.DataReadFlag = True Or FocusObect = "txtU_Qty" Then
                RemoveCartonFromPallet()
            End If

            If g_BarcodeParam.DataReadFlag = False Then
                Select Case FocusObect
                    Case "txtU_ItemNo"
                        Call SetFocusTextbox(txtU_BatchNo, False)
                    Case "txtU_BatchNo"
                        Call SetFocusTextbox(txtU_CartonNo, False)
                    Case "txtU_CartonNo"
                        Call SetFocusTextbox(txtU_Qty, False)
                End Select
            End If

        End If
    End Sub

    Private Sub frmReceivingCartonLORBEVEL_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ClosingForm(Me, e)
    End Sub

    ''' <summary>
    ''' An empty item clears the tag and is allowed. A value equal to the tag was accepted earlier,
    ''' so the lookup is skipped and focus may leave.
    ''' </summary>
    Private Sub txtT_ItemNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtT_ItemNo.Validating
        Dim ValidQtyFlag As Boolean

        If txtT_ItemNo.Text = "" Then
            txtT_ItemNo.Tag_Validating = ""
            Exit Sub
        ElseIf txtT_ItemNo.Text = txtT_ItemNo.Tag_Validating Then
            Exit Sub
        End If

        ' The tag is set before the lookup and cleared again when the item is rejected, so only
        ' an accepted item returns at the check above on a second pass.
        txtT_ItemNo.Tag_Validating = txtT_ItemNo.Text
        txtT_ItemDescription.Text = ""

        ValidQtyFlag = False
        ' False here means no row in lvwD_Listview has this item number in its item column.
        ValidQtyFlag = T_DisplayItemQty()
        If ValidQtyFlag = False Then
            e.Cancel = True
            txtT_ItemNo.Tag_Validating = ""
            Call Sound_Error()
            Call ErrorMsgBox("Invalid Item No!", Me.Text)
            Exit Sub
        ElseIf CDbl2(txtT_ASNQtyReq.Text) <= CDbl2(txtT_ASNQtyRcvd.Text) Then
            e.Cancel = True
            txtT_ItemNo.Tag_Validating = ""
            Call Sound_Error()
            Call ErrorMsgBox("Qty for item has been fully received.", Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Puts the display mode back to its first entry and, unless told not to, reloads the ASN
    ''' quantities. It then sums the required (column 2) and received (column 3) values over every
    ''' row whose column 1 equals the item. Two rows of 5/2 and 3/1 give required 8 and received 3.
    ''' The result is True when at least one row matched.
    ''' </summary>
    Private Function T_DisplayItemQty(Optional ByVal InRefreshListview As Boolean = True) As Boolean
        Dim newListViewItem As System.Windows.Forms.ListViewItem
        Dim ReturnFlag As Boolean = False

        If cboD_ItemDisplayMode.SelectedIndex > 0 Then cboD_ItemDisplayMode.SelectedIndex = 0
        If InRefreshListview Then Call RF3_RECEIPT_GET_ASN_ITEM_QTY()
        Dim ASNQtyReq As Integer = 0
        Dim ASNQtyRcvd As Integer = 0

        For Each newListViewItem In lvwD_Listview.Items
            If newListViewItem.SubItems(1).Text = txtT_ItemNo.Text Then
                ASNQtyReq += CInt2(newListViewItem.SubItems(2).Text)
                ASNQtyRcvd += CInt2(newListViewItem.SubItems(3).Text)
                ' The description and grade come from the first matching row only, and only while
                ' the description box is empty, which is why the validating handler clears it
                ' first. The grade is also saved as the previous grade.
                If txtT_ItemDescription.Text = "" Then
                    txtT_ItemDescription.Text = newListViewItem.SubItems(9).Text
                    txtT_Grade.Text = newListViewItem.SubItems(6).Text
                    m_T_PreviousGrade = txtT_Grade.Text
                End If
                ReturnFlag = True
            End If
        Next newListViewItem
        txtT_ASNQtyReq.Text = ASNQtyReq
        txtT_ASNQtyRcvd.Text = ASNQtyRcvd

        Return ReturnFlag
    End Function

    ''' <summary>
    ''' Clears in two stages. If a carton is entered, only the carton and quantity are cleared,
    ''' keeping the item for the next carton. If the carton is already empty, the whole item block
    ''' is cleared.
    ''' </summary>
    Private Sub T_ClearTextBoxes(Optional ByVal SetFocusOnTextbox As Boolean = True)
        If txtT_CartonNo.Text <> "" Then
            txtT_Qty.Text = ""
            txtT_CartonNo.Text = ""
            If SetFocusOnTextbox Then Call SetFocusTextbox(txtT_CartonNo, False)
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
        m_LastActiveControlName = DirectCast(sender, Windows.Forms.Button).Name

        Call g_frmPopup.PopupGrade(Me, txtT_Grade)
    End Sub

    Private Sub btnT_FindPutawayLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_FindPutawayLocation.Click
        FindPutawayLocation()
    End Sub

    ''' <summary>
    ''' Runs only when the location box is empty and client, pallet and item are all given. A
    ''' location already recorded for the pallet is used first, and the item-based lookup runs only
    ''' when the pallet query returns none.
    ''' </summary>
    Private Sub FindPutawayLocation()
        Dim PalletNo As String
        Dim PutawayLocation, PutawayZone As String

        'If Location is defaulted, find Location function should not be used to pick another Location
        If txtT_Location.Text <> "" Then
            Call Sound_Attention()
            Call InfoMsgBox("Find Putaway Location function can only be activated when the Location textbox is cleared.", Me.Text)
            Exit Sub
        End If

        If txtH_Client.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Client must be specified.", Me.Text)
            Me.TabControl1.SelectedIndex = 0
            Call SetFocusTextbox(txtH_Client, False)
            Exit Sub
        ElseIf cboT_PalletNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboT_PalletNo.Focus()
            Exit Sub
        ElseIf txtT_ItemNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Item No must be specified.", Me.Text)
            Call SetFocusTextbox(txtT_ItemNo, False)
            Exit Sub
        End If

        PalletNo = ""
        PutawayLocation = ""
        PutawayZone = ""
        Call SP_RF3_QUERY_PALLET_LOCATION(txtH_Client.Text, cboT_PalletNo.Text, PalletNo, PutawayLocation)
        If PutawayLocation <> "" Then
            txtT_Location.Text = PutawayLocation
        Else
            ' Mid with a start of 1 returns the whole grade text, so the flag is True only when
            ' the grade is exactly "B".
            Call SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(txtH_Client.Text, txtT_ItemNo.Text, IIf(Mid(txtT_Grade.Text, 1) = "B", True, False), PalletNo, PutawayLocation, PutawayZone)
            txtT_Location.Text = PutawayLocation
        End If
    End Sub

    Private Sub btnT_PopupPickface_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_PopupPickface.Click
        m_LastActiveControlName = DirectCast(sender, Windows.Forms.Button).Name

        Call g_frmPopup.PopupProductPickfaces(Me, txtT_Location, txtH_Client.Text, txtT_ItemNo.Text)
    End Sub

    ''' <summary>
    ''' Reopens an undo pallet only if its status, read fresh from the server, is exactly the
    ''' after-check-in, before-putaway text.
    ''' </summary>
    Private Sub ReopenPallet()
        Dim RetVal As Integer

        If cboU_PalletNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Pallet No must be specified.", "Reopen Pallet")
            cboU_PalletNo.Focus()
            Exit Sub
        End If

        Call RefreshUndoPalletStatus(SetFocusCartonNo:=False)

        'Only Pallets AFTER CHECK IN - BEFORE PUTAWAY Can Be Reopen
        If txtU_PalletStatus.Text <> "AFTER CHECK IN - BEFORE PUTAWAY" Then
            Call Sound_Error()
            Call ErrorMsgBox("Pallet " & cboU_PalletNo.Text & " is not AFTER CHECK IN.", "Reopen Pallet")
            Exit Sub
        End If

        RetVal = RF3_RECEIPT_UNDO_CHECKIN_PALLET()

        ' After a successful reopen the pallet must show up among the open pallets again. If it is
        ' already listed, it is selected and its details reloaded. If not, it is added without
        ' being selected. IndexOf is used only after Contains has confirmed the pallet is listed.
        If RetVal = 0 Then
            Dim PalletItemIndex As Integer

            Call RefreshUndoPalletStatus(SetFocusCartonNo:=True)


            PalletItemIndex = cboT_PalletNo.Items.IndexOf(cboU_PalletNo.Text)
            If cboT_PalletNo.Items.Contains(cboU_PalletNo.Text) Then
                cboT_PalletNo.SelectedIndex = PalletItemIndex
                Call GetPalletInfo()
            Else
                cboT_PalletNo.Items.Add(cboU_PalletNo.Text)
            End If

            Call Sound_OK()
        End If
    End Sub
    Private Sub btnU_ReopenPallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnU_ReopenPallet.Click
        ReopenPallet()
    End Sub

#Region " Process Return Carton "
    Private Sub btnS_AddCarton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnS_AddCarton.Click
        AddSerialsCartonToPallet()
    End Sub

    Private Sub btnS_CartonDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnS_CartonDetails.Click
        GetCartonSerials()
    End Sub

    Private Sub GetCartonSerials()
        If txtS_CartonNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Carton No must be specified.", Me.Text)
            Call SetFocusTextbox(txtS_CartonNo, False)
            Exit Sub
        End If

        m_LastActiveControlName = "btnS_CartonDetails"

        Call g_frmPopup.PopupCartonSerials(Me, txtS_CartonNo, txtH_Client.Text, txtS_CartonNo.Text)
    End Sub

    Private Sub btnS_NewCartonNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnS_NewCartonNo.Click
        ' A new carton number cannot be generated while serials are listed, because generating one
        ' clears the serial list and the carton lock.
        If cboS_SerialNo.Items.Count > 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Carton " & m_ReturnCartonNo & " must be processed first before another carton can be generated.", Me.Text)
            Exit Sub
        End If

        Call RF3_GET_NEW_RETURN_CARTON_NO()

        If txtS_CartonNo.Text <> "" Then cboS_SerialNo.Focus()
    End Sub

    Private Sub RF3_GET_NEW_RETURN_CARTON_NO()
        Dim da As New SqlClient.SqlCommand
        Dim v_carton_no As String = ""

        Call TestConnection(da)
        Call ShowWaitCursor()

        da.CommandType = CommandType.StoredProcedure
        da.CommandText = "rf3_get_new_return_carton_no"

        da.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
        da.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        da.Parameters.Add(New SqlClient.SqlParameter("@carton_no", SqlDbType.NVarChar, 50))
        da.Parameters("@carton_no").Direction = ParameterDirection.Output

        da.ExecuteNonQuery()

        txtS_CartonNo.Text = da.Parameters("@carton_no").Value.ToString
        txtS_CartonNo.Tag = ""

        m_ReturnCartonNo = ""
        m_ReturnCartonItemNo = ""
        cboS_SerialNo.Items.Clear()

        Call HideWaitCursor()
    End Sub

    ''' <summary>
    ''' A serial is added only when the lookup returns 0. Every failure code is negative and has
    ''' already shown its own message.
    ''' </summary>
    Private Sub txtS_SerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboS_SerialNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            If GetReturnedSerialInfo() = 0 Then
                AddReturnedSerial()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the status and item checks so that it does not depend on having been reached through
    ''' the Enter key. When the item box is empty, the lookup is run first just to fill the boxes,
    ''' and its return code is not used.
    ''' </summary>
    Private Sub AddReturnedSerial()
        If cboS_SerialNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Serial No must be specified.", Me.Text)
            cboS_SerialNo.Focus()
            Exit Sub
        End If

        If txtS_ItemNo.Text = "" Then
            GetReturnedSerialInfo()
        End If

        If txtS_SerialStatus.Text <> "DESPATCHED" Then
            Call Sound_Error()
            Call ErrorMsgBox("Serial " & cboS_SerialNo.Text & " is not a returned item. Only DESPATCHED serials can be returned.", Me.Text)
            cboS_SerialNo.Focus()
            Exit Sub
        ElseIf txtS_ItemNo.Text <> txtT_ItemNo.Text Then
            Call Sound_Error()
            Call ErrorMsgBox("Serial " & cboS_SerialNo.Text & " is not a " & txtT_ItemNo.Text & " item.", Me.Text)
            cboS_SerialNo.Focus()
            Exit Sub
        End If

        ' The first serial accepted locks the carton number and item. Later serials for that same
        ' carton must share the item. Serials entered under a different carton number skip this
        ' check and leave the lock unchanged.
        If m_ReturnCartonNo <> "" Then
            If m_ReturnCartonNo = txtS_CartonNo.Text Then
                If m_ReturnCartonItemNo <> txtS_ItemNo.Text Then
                    Call Sound_Error()
                    Call ErrorMsgBox("Only " & m_ReturnCartonItemNo & " items can be added into carton " & m_ReturnCartonNo & ".", Me.Text)
                    cboS_SerialNo.Focus()
                    Exit Sub
                End If
            End If
        Else
            m_ReturnCartonNo = txtS_CartonNo.Text
            m_ReturnCartonItemNo = txtS_ItemNo.Text
        End If

        ' A serial already in the list is not added twice, and the count box changes only when a
        ' serial is actually added.
        If Not cboS_SerialNo.Items.Contains(cboS_SerialNo.Text) Then
            cboS_SerialNo.Items.Add(cboS_SerialNo.Text)
            txtS_SerialCount.Text = cboS_SerialNo.Items.Count.ToString
        End If

        ' Clears the lookup fields so the next scan starts from an empty serial box.
        cboS_SerialNo.Text = ""
        txtS_ItemNo.Text = ""
        txtS_ItemDescription.Text = ""
        txtS_SerialStatus.Text = ""
        cboS_SerialNo.Focus()
    End Sub

    ''' <summary>
    ''' Returns 0 when the serial may be added, or one negative code per failed check, -1 to -6, in
    ''' the order the checks run. The duplicate check also clears the entry so the next scan starts
    ''' empty.
    ''' </summary>
    Private Function GetReturnedSerialInfo() As Integer
        If txtH_Client.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Client must be specified!", Me.Text)
            Me.TabControl1.SelectedIndex = 0
            Call SetFocusTextbox(txtH_Client, False)
            Return -1
        ElseIf txtS_CartonNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Carton No must be specified.", Me.Text)
            Call SetFocusTextbox(txtS_CartonNo, False)
            Return -2
        ElseIf cboS_SerialNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Serial No must be specified.", Me.Text)
            cboS_SerialNo.Focus()
            Return -3
        ElseIf cboS_SerialNo.Items.Contains(cboS_SerialNo.Text) Then
            Call Sound_Error()
            Call ErrorMsgBox("Serial No " & cboS_SerialNo.Text & " has already been added.", Me.Text)
            cboS_SerialNo.Text = ""
            cboS_SerialNo.Focus()
            Return -4
        End If

        Dim SerialInfo As clsSerialInfo

        ' The item, description and status are shown before the checks below run, so a rejected
        ' serial still displays its actual status and item.
        SerialInfo = New clsSerialInfo(txtH_Client.Text, cboS_SerialNo.Text, "", "")
        txtS_ItemNo.Text = SerialInfo.ItemNo
        txtS_ItemDescription.Text = SerialInfo.ItemDescription
        txtS_SerialStatus.Text = SerialInfo.Status

        If SerialInfo.Status <> "DESPATCHED" Then
            Call Sound_Error()
            Call ErrorMsgBox("Serial " & cboS_SerialNo.Text & " is not a returned item. Only DESPATCHED serials can be returned.", Me.Text)
            cboS_SerialNo.Focus()
            Return -5
        ElseIf SerialInfo.ItemNo <> txtT_ItemNo.Text Then
            Call Sound_Error()
            Call ErrorMsgBox("Serial " & cboS_SerialNo.Text & " is not a " & txtT_ItemNo.Text & " item.", Me.Text)
            cboS_SerialNo.Focus()
            Return -6
        End If

        Return 0
    End Function
#End Region

End Class
