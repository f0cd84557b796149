' Drives the picking screen's acknowledgement checkboxes, its transaction-item-serial (TIS) scan
' page, data identifier input on the task quantity (TQ) page, and two detail listviews built from
' the current pick line. The TIS flow runs in a fixed order: location and pallet are chosen
' through the shared popup, Start Scan validates the header and locks it, then Post Trx processes
' the scan or Abort Scan discards it. Tab navigation goes through SwitchTabPage, and
' m_PreviousTabControlPage is saved first when the user may need to come back. State is shared
' through form fields: m_PickLine, m_PickingLocation, m_ClientInfo, m_PickLinePrivate and
' m_PickLinePrivateItemInfo.
Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary
Partial Public Class frmPicking2
    Inherits CSForm

    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    'Task Identifier Listview Decimal Control (A1-A4)
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub chkA1_Acknowledge_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA1_Acknowledge.CheckStateChanged, _
                                                                                    chkA2_Acknowledge.CheckStateChanged, _
                                                                                    chkA3_Acknowledge.CheckStateChanged, _
                                                                                    chkA4_Acknowledge.CheckStateChanged
        ' One handler serves all four acknowledgement checkboxes, so the sender is cast to tell
        ' which box changed; its Name picks the branch below.
        Dim ChkBox As CheckBox = sender

        '-------------------------
        'Acknowledge Checkbox
        '-------------------------
        If ChkBox.Checked = True Then

            '---------------------------------
            'Set to GREEN if Accepted
            '---------------------------------
            ChkBox.BackColor = Color.GreenYellow


            '------------------------------------------------------------------------------------------------
            'Check to make sure other Process checkboxes have been checked
            '-----------------------------------------------------------------------------------------------
            Select Case ChkBox.Name
                ' Each branch looks for the next unchecked box in wrap-around order, starting
                ' after the box just checked. A1 maps to tab 5, A2 to 6, A3 to 7 and A4 to 8. For
                ' example, checking A3 while A4 is hidden and A1 is unchecked skips A4 and jumps
                ' to tab 5.
                Case "chkA1_Acknowledge"
                    ' Only visible boxes are required, so hidden boxes never block progress. The
                    ' first pending box found switches tabs and ends the handler before tab 3 is
                    ' reached.
                    If chkA2_Acknowledge.Visible And Not chkA2_Acknowledge.Checked Then
                        SwitchTabPage(6, True)
                        Exit Sub
                    End If
                    If chkA3_Acknowledge.Visible And Not chkA3_Acknowledge.Checked Then
                        SwitchTabPage(7, True)
                        Exit Sub
                    End If
                    If chkA4_Acknowledge.Visible And Not chkA4_Acknowledge.Checked Then
                        SwitchTabPage(8, True)
                        Exit Sub
                    End If

                Case "chkA2_Acknowledge"
                    If chkA3_Acknowledge.Visible And Not chkA3_Acknowledge.Checked Then
                        SwitchTabPage(7, True)
                        Exit Sub
                    End If
                    If chkA4_Acknowledge.Visible And Not chkA4_Acknowledge.Checked Then
                        SwitchTabPage(8, True)
                        Exit Sub
                    End If
                    If chkA1_Acknowledge.Visible And Not chkA1_Acknowledge.Checked Then
                        SwitchTabPage(5, True)
                        Exit Sub
                    End If

                Case "chkA3_Acknowledge"
                    If chkA4_Acknowledge.Visible And Not chkA4_Acknowledge.Checked Then
                        SwitchTabPage(8, True)
                        Exit Sub
                    End If
                    If chkA1_Acknowledge.Visible And Not chkA1_Acknowledge.Checked Then
                        SwitchTabPage(5, True)
                        Exit Sub
                    End If
                    If chkA2_Acknowledge.Visible And Not chkA2_Acknowledge.Checked Then
                        SwitchTabPage(6, True)
                        Exit Sub
                    End If

                Case "chkA4_Acknowledge"
                    If chkA1_Acknowledge.Visible And Not chkA1_Acknowledge.Checked Then
                        SwitchTabPage(5, True)
                        Exit Sub
                    End If
                    If chkA2_Acknowledge.Visible And Not chkA2_Acknowledge.Checked Then
                        SwitchTabPage(6, True)
                        Exit Sub
                    End If
                    If chkA3_Acknowledge.Visible And Not chkA3_Acknowledge.Checked Then
                        SwitchTabPage(7, True)
                        Exit Sub
                    End If

            End Select
            '-----------------------------------------------------------------------------------------------


            '---------------------------------
            'No more Checkbox to check
            'Proceed to Detail or Header
            '---------------------------------
            SwitchTabPage(3, True)


        Else

            '---------------------------------
            'Set to RED if Rejected
            '---------------------------------
            ChkBox.BackColor = Color.Red

        End If


    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    'TIS Page ( Trx - Item - Serial)
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnTIS_Location_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTIS_Location.Click
        'Check that a line is available
        '------------------------------
        If rbH_PickByWO.Checked Then
            ' When picking by work order the line check is skipped; the user is sent to tab 2, and
            ' the current page is remembered so they can return.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(2, True)
            Exit Sub
        End If

        ' An empty ItemNo on m_PickLine means no detail line has been chosen yet, so the popup,
        ' which needs the line's TaskActivityNo, cannot be shown.
        If m_PickLine.ItemNo = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Please select a Sales Detail line.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(2, True)
            Exit Sub ' will exit and wait for the user to press on the button
        End If

        'Display Pallet Popup
        '--------------------
        m_LastActiveControlName = CType(sender, Button).Name
        ' The popup receives the location textbox as its target, filtered by client, SO number and
        ' the pick line's task activity. The button name is saved first so the form knows which
        ' control opened the popup.
        g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTIS_Location, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)

    End Sub

    ''' <summary>
    ''' Works like the location button but fills the pallet textbox, and it only opens once a
    ''' location has been entered.
    ''' </summary>
    Private Sub btnTIS_PalletFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTIS_PalletFrom.Click
        'Check that a line is available
        '------------------------------
        If rbH_PickByWO.Checked Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(2, True)
            Exit Sub
        End If

        ' The text check runs first. When the warehouse check-digit flag is "Y", typed text alone
        ' is not enough: m_PickingLocation must hold a validated location whose status is AVAIL,
        ' or the popup is refused.
        If txtTIS_Location.Text = "" Then
            Sound_Error()
            Call ErrorMsgBox("Location must be specified!", Me.Text)
            Exit Sub ' will exit and wait for the user to press on the button
        End If

        'Abort if Checkdigit is required
        '-------------------------------
        If g_WarehouseInfo.CheckDigit_Flag = "Y" And (m_PickingLocation.Location = "" Or Not m_PickingLocation.AvailStatus = "AVAIL") Then
            Sound_Error()
            ErrorMsgBox("Location with valid checkdigit must be specified!", Me.Text)
            Exit Sub
        End If

        'Display Pallet Popup
        '--------------------
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTIS_PalletNo, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)

    End Sub

    ''' <summary>
    ''' Start Scan runs its checks in this order: despatch pallet, then location, location
    ''' revalidation and source pallet (unless the work-order exemption applies), then at least one
    ''' detail line. Any failure beeps, shows a message and leaves the page unlocked.
    ''' </summary>
    Private Sub btnTIS_StartScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTIS_StartScan.Click
        'Despatch Pallet Must Be Scanned
        '-------------------------------
        If cboTIS_PackPalletNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Despatch Pallet No must be specified.", Me.Text)
            cboTIS_PackPalletNo.Focus()
            Exit Sub
        End If

        '-----------------------------------
        'Location must be scanned before
        '-----------------------------------
        If rbH_PickByWO.Checked And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
            'This controls if location is accepted to be blank for pick by work order
        Else
            '---------------------------------------
            'Location must be scanned before
            '---------------------------------------
            If txtTIS_Location.Text = "" Then
                ' This block, including the pallet check, is skipped only when picking by work
                ' order and the client's PickByWOAllowBlankLocationFlag is "Y". In that case both
                ' location and pallet may be blank.
                Call Sound_Error()
                Call ErrorMsgBox("Location From must be specified.", Me.Text)
                SetFocusTextbox(txtTIS_Location, False)
                Exit Sub
            End If

            ' The scanned text only has to contain the validated location, not equal it, so extra
            ' characters around the location code still pass. With no location validated yet
            ' there is nothing to contain, so the location must be validated first.
            If m_PickingLocation.Location = "" Or InStr(txtTIS_Location.Text, m_PickingLocation.Location) = 0 Then
                ' Example: with validated location A-01, a scan of A-01X gives InStr 1 and passes,
                ' while a scan of B-02 gives 0 and ends here.
                Call Sound_Error()
                Call ErrorMsgBox("Please re-validate Location From.", Me.Text)
                SetFocusTextbox(txtTIS_Location, False)
                Exit Sub
            End If

            If txtTIS_PalletNo.Text = "" Then
                Call Sound_Error()
                Call ErrorMsgBox("Pallet From must be specified.", Me.Text)
                SetFocusTextbox(txtTIS_PalletNo, False)
                Exit Sub
            End If
        End If

        '----------------------------------------------
        'Nothing to be scan if no line to be processed
        '----------------------------------------------
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            ' m_lvwD_ListviewPrivate holds the detail lines still to pick; with none there is
            ' nothing to scan against, so the page stays in its pre-scan state.
            Sound_Error()
            Call ErrorMsgBox("There is no line items to pick.", Me.Text)
            Exit Sub
        End If

        'At the start Scan, all commandbuttons must be on screen enabled
        '---------------------------------------------------------------
        Panel_TIS.Enabled = True
        ' Scanning mode opens the item panel with a fresh list and totals. It also freezes
        ' despatch pallet, location and pallet so they cannot change mid-scan, and leaves only
        ' Abort and Post usable. ResetTrxItemSerialPage reverses exactly these settings.
        cboTIS_ActionMode.SelectedIndex = 0
        lvwTIS_Listview.Items.Clear()
        txtTIS_ItemNo.Text = ""
        txtTIS_SerialNo.Text = ""
        txtTIS_ScanQtyTotal.Text = ""

        cboTIS_PackPalletNo.Enabled = False
        txtTIS_Location.ReadOnly = True
        txtTIS_PalletNo.ReadOnly = True

        btnTIS_StartScan.Enabled = False
        btnTIS_AbortScan.Enabled = True
        btnTIS_PostTrx.Enabled = True

        SetFocusTextbox(txtTIS_ItemNo, False)

    End Sub

    Private Sub btnTIS_AbortScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTIS_AbortScan.Click
        ' Aborting posts nothing; it only returns the page to its pre-scan state, keeping the
        ' entered location and pallet text.
        ResetTrxItemSerialPage()
    End Sub

    ''' <summary>
    ''' Shared undo of Start Scan. It unlocks the header inputs, clears the scanned items and
    ''' totals, disables the panel and re-enables only Start Scan. Location and pallet text are
    ''' kept, unlike the reset after a successful post.
    ''' </summary>
    Private Sub ResetTrxItemSerialPage()
        'Abort Scan re-visualizes the TIS listview
        '-----------------------------------------
        cboTIS_PackPalletNo.Enabled = True
        txtTIS_Location.ReadOnly = False
        txtTIS_PalletNo.ReadOnly = False

        txtTIS_ItemNo.Text = ""
        txtTIS_SerialNo.Text = ""
        txtTIS_ScanQtyTotal.Text = ""
        lvwTIS_Listview.Items.Clear()
        cboTIS_ActionMode.SelectedIndex = 0
        Panel_TIS.Enabled = False

        btnTIS_StartScan.Enabled = True
        btnTIS_AbortScan.Enabled = False
        btnTIS_PostTrx.Enabled = False

    End Sub

    ''' <summary>
    ''' Post repeats the despatch pallet, location and pallet checks, with the same work-order
    ''' exemption. The containment revalidation and the empty-detail check are done only at Start
    ''' Scan, not here.
    ''' </summary>
    Private Sub btnTIS_PostTrx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTIS_PostTrx.Click
        Dim iNoOfDetail As Integer

        '------------------------------------------------------
        'Despatch Pallet Must Be Scanned
        '------------------------------------------------------
        If cboTIS_PackPalletNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Despatch Pallet No must be specified.", Me.Text)
            cboTIS_PackPalletNo.Focus()
            Exit Sub
        End If

        '-----------------------------------
        'Location must be scanned before
        '-----------------------------------
        If rbH_PickByWO.Checked And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
            'This controls if location is accepted to be blank for pick by work order

        Else
            If txtTIS_Location.Text = "" Then
                Call Sound_Error()
                Call ErrorMsgBox("Location From must be specified.", Me.Text)
                SetFocusTextbox(txtTIS_Location, False)
                Exit Sub
            End If

            If txtTIS_PalletNo.Text = "" Then
                Call Sound_Error()
                Call ErrorMsgBox("Pallet From must be specified.", Me.Text)
                SetFocusTextbox(txtTIS_PalletNo, False)
                Exit Sub
            End If
        End If

        '------------------------------------------------------
        'Process Scanning
        '------------------------------------------------------
        iNoOfDetail = TIS_PostTrx_Processing()

        ' The processing result sets the outcome: a negative value leaves the page unchanged so
        ' the user can retry; zero or more resets the page and loads the next line; above zero
        ' also means the whole order is done. For example, 0 loads the next line only, while 2
        ' loads it and then runs the completion steps below.
        If iNoOfDetail >= 0 Then
            '---------------------------------------
            'Reset Trx_Item_Serial Page for Next Trx
            '---------------------------------------
            cboTIS_PackPalletNo.Enabled = True
            txtTIS_Location.ReadOnly = False
            txtTIS_PalletNo.ReadOnly = False
            txtTIS_ItemNo.Text = ""
            txtTIS_SerialNo.Text = ""
            txtTIS_ScanQtyTotal.Text = ""
            lvwTIS_Listview.Items.Clear()
            cboTIS_ActionMode.SelectedIndex = 0
            Panel_TIS.Enabled = False
            btnTIS_StartScan.Enabled = True
            btnTIS_AbortScan.Enabled = False
            btnTIS_PostTrx.Enabled = False
            ' After a successful post, pallet, location, m_Location and the WO zone are also
            ' cleared, so the next line starts with no carried-over source.
            txtTIS_PalletNo.Text = ""
            txtTIS_Location.Text = ""
            m_Location = ""
            txtTIS_WOZoneFrom.Text = ""

            '--------------------------
            'Load up Next Pick line
            '--------------------------
            m_tabDetail_Dirty = True
            ' The detail tab is marked dirty before the next pick line is fetched.
            GetNextPickLine()

        End If

        If iNoOfDetail > 0 Then
            '-------------------------------------
            'Pick All Details is Completed
            '-------------------------------------
            Call Sound_PickCompleted()
            ' The message follows the header mode: SO mode reports the sales order as closed, any
            ' other mode reports the work order number as completed.
            If rbH_PickBySO.Checked = True Then
                InfoMsgBox("All items for Sales Order picked." & vbNewLine & vbNewLine & vbNewLine & "Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
            Else
                InfoMsgBox("All items for Pick Order picked." & vbNewLine & vbNewLine & vbNewLine & "Pick Order " & txtH_WONo.Text & " completed.", Me.Text)
            End If

            m_PreviousTabControlPage = m_CurrentTabControlPage
            ' The form returns to tab 0 before ClearAll wipes the transaction. Focus then goes to
            ' the SO or WO number field, depending on which mode is still selected.
            SwitchTabPage(0, True)

            '---------------------------------------------------------------------------------
            'Reset for Next Trx
            '---------------------------------------------------------------------------------
            Call ClearAll()

            If rbH_PickBySO.Checked Then SetFocusTextbox(txtH_SONo, False) Else SetFocusTextbox(txtH_WONo, False)
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    'Event Trigger for PanelB
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub PanelB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.GotFocus

    End Sub

    ''' <summary>
    ''' Only the Enter key triggers processing, so partial keystrokes from a scanner or keyboard are
    ''' ignored until the value is complete. The TQ button does the same thing by hand.
    ''' </summary>
    Private Sub txtTQ_Value_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Value.KeyUp
        '----------------------------------------------------------------
        'captured TQ data is put into the field as a memory display
        '----------------------------------------------------------------
        If e.KeyCode = Keys.Enter Then
            ProcessInput(txtTQ_Value, lvwTQ_ListView)
        End If

    End Sub

    Private Sub btnTQ_Param_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_Param.Click
        ProcessInput(txtTQ_Value, lvwTQ_ListView)
    End Sub

    ''' <summary>
    ''' ProcessDataIdentifierInput parses the raw text with the client's data identifier settings
    ''' and returns, through ByRef arguments, the DI type and the extracted value. If parsing fails,
    ''' nothing changes. Otherwise the first TQ row whose column 3 holds the DI type's numeric text
    ''' (CStr of the enum) gets its column 2 replaced with the value. Rows after the first match,
    ''' and inputs with no matching row, are left untouched.
    ''' </summary>
    Private Sub ProcessInput(ByRef InCallerTextbox As TextBox, ByRef InListView As System.Windows.Forms.ListView)
        Dim li As ListViewItem
        Dim sInput As String = ""
        Dim iDI As clsDataIdentifier.DI_TYPES = clsDataIdentifier.DI_TYPES.Undefined
        Dim bOK As Boolean

        bOK = ProcessDataIdentifierInput(InCallerTextbox.Text, _
                                         m_ClientInfo.DataIdentifier, _
                                         iDI, _
                                         sInput)

        If bOK Then
            ' replace the TQ Qty field with the scanned value
            For Each li In InListView.Items
                ' Column 3 holds the DI type as text, empty for rows without one.
                If li.SubItems.Item(3).Text = CStr(iDI) Then
                    li.SubItems.Item(2).Text = sInput
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the ID listview from m_PickLinePrivate as label/value rows. Item, location and
    ''' quantity rows are always added; optional attribute rows appear only when the matching item
    ''' flag in m_PickLinePrivateItemInfo is "Y". Row order follows the call order, and Remark is
    ''' always last.
    ''' </summary>
    Private Sub Populate_lvwID_Listview()
        '------------------------------------------------------------------------------------------------------------
        'Loading Master Pick Line ListviewItem into the Display Listview Proposition Box (Task Activity Listview)
        '------------------------------------------------------------------------------------------------------------
        Dim clsPL As clsPickLine

        'Load up information into the ID Listview
        '-----------------------------------------------------------------------------------------------------------------
        lvwID_Listview.Items.Clear()

        ' Local alias only; the rows below read the private pick line's current values at the time
        ' of this call.
        clsPL = m_PickLinePrivate

        Call AddDetail_Listview(lvwID_Listview, "Item No", clsPL.ItemNo)
        Call AddDetail_Listview(lvwID_Listview, "Description", clsPL.ItemDescription)

        Call AddDetail_Listview(lvwID_Listview, "Pallet No", clsPL.PalletNoFrom)
        Call AddDetail_Listview(lvwID_Listview, "Zone", clsPL.ZoneFrom)
        Call AddDetail_Listview(lvwID_Listview, "Location", clsPL.LocationFrom)

        Call AddDetail_Listview(lvwID_Listview, "Qty Req", clsPL.QtyReq)
        Call AddDetail_Listview(lvwID_Listview, "Qty Picked", clsPL.QtyPicked)
        Call AddDetail_Listview(lvwID_Listview, "Qty Open", clsPL.QtyBal)
        Call AddDetail_Listview(lvwID_Listview, "UOM", clsPL.UOM)
        Call AddDetail_Listview(lvwID_Listview, "Grade", clsPL.Grade)

        ' Both Lot No and Custom Lot No are gated by LotNoFlag; there is no separate flag for the
        ' custom lot row.
        If m_PickLinePrivateItemInfo.LotNoFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Lot No", clsPL.LotNo)
        If m_PickLinePrivateItemInfo.BatchNoFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Batch No", clsPL.BatchNo)
        If m_PickLinePrivateItemInfo.LotNoFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Custom Lot No", clsPL.CustomLotNo)
        ' Dates are formatted with the user's profile date format before display.
        If m_PickLinePrivateItemInfo.ExpiryDateFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Expiry Date", TextDate(CObj(clsPL.ExpiryDate), g_UserProfile.DateFormat))
        If m_PickLinePrivateItemInfo.MfgDateFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Mfg Date", TextDate(CObj(clsPL.MfgDate), g_UserProfile.DateFormat))
        If m_PickLinePrivateItemInfo.ItemSizeFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Size", clsPL.ItemSize)
        If m_PickLinePrivateItemInfo.ItemColorFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Color", clsPL.ItemColor)
        If m_PickLinePrivateItemInfo.ItemClassFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Class", clsPL.ItemClass)
        If m_PickLinePrivateItemInfo.CatchWeightFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Catch Weight", clsPL.CatchWeight)
        ' The packing and quantity rows for a non-standard pack are shown together or not at all.
        If m_PickLinePrivateItemInfo.NonStandardPackFlag = "Y" Then
            Call AddDetail_Listview(lvwID_Listview, "PPQ Pkg", clsPL.PPQPacking)
            Call AddDetail_Listview(lvwID_Listview, "PPQ Qty", clsPL.PPQQty)
        End If


        If m_PickLinePrivateItemInfo.SupplierFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Supplier", clsPL.Supplier)
        If m_PickLinePrivateItemInfo.OwnerFlag = "Y" Then Call AddDetail_Listview(lvwID_Listview, "Owner", clsPL.Owner)
        Call AddDetail_Listview(lvwID_Listview, "Remark", clsPL.Remark)

        ' This clears only the local variable; m_PickLinePrivate itself is unchanged.
        clsPL = Nothing
    End Sub

    ''' <summary>
    ''' Builds the same rows as the ID listview, in the same order and with the same flag rules, but
    ''' into the TQ listview. ProcessInput later overwrites column 2 of these rows with scanned
    ''' values, so any change to the rows here also changes which rows a scan can update.
    ''' </summary>
    Private Sub Populate_lvwTQ_Listview()
        '----------------------------------------------------------------------------------------------------------
        'Loading Master Pick Line ListviewItem into the Display Listview Memory (Task Quantity Listview)
        'captured TQ data is put into the field as a memory display
        '----------------------------------------------------------------------------------------------------------
        Dim clsPL As clsPickLine

        'Load up information into the TQ Listview for Scanning
        '-----------------------------------------------------------------------------------------------------------------
        lvwTQ_ListView.Items.Clear()

        clsPL = m_PickLinePrivate

        ' Clearing first means repeated calls replace the rows instead of adding duplicates.
        Call AddDetail_Listview(lvwTQ_ListView, "Item No", clsPL.ItemNo)
        Call AddDetail_Listview(lvwTQ_ListView, "Description", clsPL.ItemDescription)

        Call AddDetail_Listview(lvwTQ_ListView, "Pallet No", clsPL.PalletNoFrom)
        Call AddDetail_Listview(lvwTQ_ListView, "Zone", clsPL.ZoneFrom)
        Call AddDetail_Listview(lvwTQ_ListView, "Location", clsPL.LocationFrom)

        Call AddDetail_Listview(lvwTQ_ListView, "Qty Req", clsPL.QtyReq)
        Call AddDetail_Listview(lvwTQ_ListView, "Qty Picked", clsPL.QtyPicked)
        Call AddDetail_Listview(lvwTQ_ListView, "Qty Open", clsPL.QtyBal)
        Call AddDetail_Listview(lvwTQ_ListView, "UOM", clsPL.UOM)
        Call AddDetail_Listview(lvwTQ_ListView, "Grade", clsPL.Grade)

        If m_PickLinePrivateItemInfo.LotNoFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Lot No", clsPL.LotNo)
        If m_PickLinePrivateItemInfo.BatchNoFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Batch No", clsPL.BatchNo)
        If m_PickLinePrivateItemInfo.LotNoFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Custom Lot No", clsPL.CustomLotNo)
        If m_PickLinePrivateItemInfo.ExpiryDateFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Expiry Date", TextDate(CObj(clsPL.ExpiryDate), g_UserProfile.DateFormat))
        If m_PickLinePrivateItemInfo.MfgDateFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Mfg Date", TextDate(CObj(clsPL.MfgDate), g_UserProfile.DateFormat))
        If m_PickLinePrivateItemInfo.ItemSizeFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Size", clsPL.ItemSize)
        If m_PickLinePrivateItemInfo.ItemColorFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Color", clsPL.ItemColor)
        If m_PickLinePrivateItemInfo.ItemClassFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Class", clsPL.ItemClass)
        If m_PickLinePrivateItemInfo.CatchWeightFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Catch Weight", clsPL.CatchWeight)
        ' As in the ID listview, the non-standard pack rows are added as a pair.
        If m_PickLinePrivateItemInfo.NonStandardPackFlag = "Y" Then
            Call AddDetail_Listview(lvwTQ_ListView, "PPQ Pkg", clsPL.PPQPacking)
            Call AddDetail_Listview(lvwTQ_ListView, "PPQ Qty", clsPL.PPQQty)
        End If


        If m_PickLinePrivateItemInfo.SupplierFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Supplier", clsPL.Supplier)
        If m_PickLinePrivateItemInfo.OwnerFlag = "Y" Then Call AddDetail_Listview(lvwTQ_ListView, "Owner", clsPL.Owner)
        Call AddDetail_Listview(lvwTQ_ListView, "Remark", clsPL.Remark)

        ' Releases the local alias only; the shared pick line is still held by the form.
        clsPL = Nothing
    End Sub

End Class
