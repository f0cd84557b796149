' Validates a scanned SKU against the current client and the outstanding pick lines, and runs the
' serial-number and SKU scan panels of the replenishment picking form. TSK_GetSKUNoRecord checks
' the client, the SKU and the item and product status. It then copies the first matching detail
' row into m_PickLine and onto the detail and attribute fields. Both scan panels follow the same
' cycle: Start validates the header, enables the panel, clears its grid and leaves only Abort and
' Post enabled, and Reset reverses this. The serial Enter handler checks serials against
' m_ProductInfo.SerialNoFlag and, for WO picks, against m_PickLine's pallet, so m_PickLine must be
' filled first. TSK_PostTrx_Processing sends the scanned SKUs through PickSO_SKU or PickWO_SKU
' depending on the SO/WO radio.
Imports System.Data.SqlServerCe

Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Task SKU - Processing"

    ''' <summary>
    ''' Returns 0 once the client and SKU pass every check, or a negative code for the check that
    ''' failed: -1 blank client, -2 blank SKU, -6 no outstanding lines, -7 unknown SKU, -8 item not
    ''' ACTIVE, -9 product not ACTIVE. On 0, m_PickLine holds the first matching detail row, or
    ''' stays cleared when no row matched.
    ''' </summary>
    Private Function TSK_GetSKUNoRecord() As Integer
        'Purpose: This function returns an SKU record to transact.
        Dim isMatchFound As Boolean
        Dim i As Integer

        'Check for blank ClientID
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            ' Records the current tab as the previous page before jumping to the header tab.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_Client, False)
            Return -1
        End If

        'Check for blank SKU No
        If txtTSK_SkuNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("SKU No must be specified.", Me.Text)
            SetFocusTextbox(txtTSK_SkuNo, False)
            Return -2
        End If

        'Check for count in listview.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            ' The SO and WO cases differ only in the message wording; both return -6.
            If rbH_PickBySO.Checked Then
                Sound_Error()
                ErrorMsgBox("There are no outstanding items in the Sales Order!", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox("There are no outstanding items in the Picking Work Order!", Me.Text)
            End If

            SetFocusTextbox(txtTSK_SkuNo, False)
            Return -6
        End If

        ' The wait cursor stays on from here, and each later early return hides it before
        ' returning.
        ShowWaitCursor()

        m_SkuInfo.Client = txtH_Client.Text
        m_SkuInfo.SkuNo = txtTSK_SkuNo.Text
        ' ItemNo is read right after Client and SkuNo are assigned, and an empty ItemNo is treated
        ' as an SKU unknown for that client.
        If m_SkuInfo.ItemNo = "" Then
            Sound_Error()
            ErrorMsgBox(txtTSK_SkuNo.Text & " is not a valid SKU number.", Me.Text)
            txtTSK_SkuNo.Text = ""
            SetFocusTextbox(txtTSK_SkuNo, False)
            HideWaitCursor()
            Return -7
        End If

        'Check for Item Inactive flag
        If m_SkuInfo.ItemStatus <> "ACTIVE" Then
            Sound_Error()
            ErrorMsgBox(txtTSK_SkuNo.Text & " is an SKU number for the " & m_SkuInfo.ItemNo & " item which is currently in " & m_SkuInfo.ItemStatus & " status. Only items with ACTIVE status can be transacted.", Me.Text)
            txtTSK_SkuNo.Text = ""
            SetFocusTextbox(txtTSK_SkuNo, False)
            HideWaitCursor()
            Return -8
        End If

        'Check for Product Inactive flag
        m_ProductInfo.Client = txtH_Client.Text
        m_ProductInfo.ItemNo = m_SkuInfo.ItemNo

        ' Status is checked twice, once for the SKU's item and once for the product. Anything
        ' other than exactly ACTIVE rejects the scan and clears the SKU box.
        If m_ProductInfo.Status <> "ACTIVE" Then
            Sound_Error()
            ErrorMsgBox("Item " & m_SkuInfo.ItemNo & " for SKU number " & txtTSK_SkuNo.Text & " is currently in " & m_ProductInfo.Status & " status. Only items with ACTIVE status can be transacted.", Me.Text)
            txtTSK_SkuNo.Text = ""
            SetFocusTextbox(txtTSK_SkuNo, False)
            HideWaitCursor()
            Return -9
        End If

        HideWaitCursor()

        'Populate Line Info
        txtTSK_ItemNo.Text = m_ProductInfo.ItemNo
        txtTSK_ItemDescription.Text = m_ProductInfo.ItemDescription

        'Find Item No
        m_PickLine.Clear()
        ' Clearing m_PickLine first means a scan that matches no row carries no data over from the
        ' previous pick.
        isMatchFound = False
        For i = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
            ' The first row that MatchLvwDSkuItem accepts for this item and SKU is taken, and the
            ' Exit For below stops the search there.
            isMatchFound = MatchLvwDSkuItem(i, m_SkuInfo.ItemNo, txtTSK_SkuNo.Text)
            If isMatchFound Then
                With m_PickLine
                    ' Fields are read by fixed column position in the private detail list, some by
                    ' literal index and some by D_LV_ constants.
                    .ItemNo = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(1).Text
                    .ItemDescription = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(13).Text
                    .TaskActivityNo = Val(m_lvwD_ListviewPrivate.Items(i).SubItems(32).Text)
                    .TaskNo = Val(m_lvwD_ListviewPrivate.Items(i).SubItems(D_LV_TASK_NO).Text)
                    .ActivityNo = Val(m_lvwD_ListviewPrivate.Items(i).SubItems(D_LV_ACTIVITY_NO).Text)
                    ' The matched row's TaskActivityNo is also kept in m_Previous_TaskActivityNo.
                    m_Previous_TaskActivityNo = .TaskActivityNo

                    .PalletNoFrom = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(10).Text
                    .ZoneFrom = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(11).Text
                    .LocationFrom = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(12).Text
                    .QtyReq = Val(m_lvwD_ListviewPrivate.Items.Item(i).SubItems(2).Text)
                    .QtyPicked = Val(m_lvwD_ListviewPrivate.Items.Item(i).SubItems(3).Text)
                    ' Outstanding balance of the line; for example, a required quantity of 10 and
                    ' a picked quantity of 4 give a QtyBal of 6.
                    .QtyBal = (.QtyReq - .QtyPicked)
                    .UOM = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(5).Text

                    .PalletNoTo = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(16).Text
                    .DespatchStation = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(15).Text

                    .Grade = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(6).Text
                    .LotNo = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(7).Text
                    .BatchNo = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(8).Text
                    .CustomLotNo = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(9).Text
                    .RecNum = Val(m_lvwD_ListviewPrivate.Items.Item(i).SubItems(14).Text)

                    ' From here the attribute columns are read from lvwD_Listview at the same
                    ' index i that matched in the private list.
                    .ItemSize = lvwD_Listview.Items.Item(i).SubItems(17).Text
                    .ItemColor = lvwD_Listview.Items.Item(i).SubItems(D_LV_ITEM_COLOR).Text
                    .ItemClass = lvwD_Listview.Items.Item(i).SubItems(D_LV_ITEM_CLASS).Text
                    .Supplier = lvwD_Listview.Items.Item(i).SubItems(D_LV_SUPPLIER).Text
                    .Owner = lvwD_Listview.Items.Item(i).SubItems(D_LV_OWNER).Text
                    .CountryOrigin = lvwD_Listview.Items.Item(i).SubItems(D_LV_COUNTRY_ORIGIN).Text
                    .PPQPacking = lvwD_Listview.Items.Item(i).SubItems(D_LV_PPQ_PACKING).Text
                    .PPQQty = Val(lvwD_Listview.Items.Item(i).SubItems(D_LV_PPQ_QTY).Text)

                    .UDF1 = lvwD_Listview.Items.Item(i).SubItems(D_LV_UDF1).Text
                    .UDF2 = lvwD_Listview.Items.Item(i).SubItems(D_LV_UDF2).Text
                    .UDF3 = lvwD_Listview.Items.Item(i).SubItems(D_LV_UDF3).Text
                    .UDF4 = lvwD_Listview.Items.Item(i).SubItems(D_LV_UDF4).Text
                    .UDF5 = lvwD_Listview.Items.Item(i).SubItems(D_LV_UDF5).Text
                    .Remark = lvwD_Listview.Items.Item(i).SubItems(D_LV_REMARK).Text
                    ' DBDate converts the expiry and manufacture date texts before they are
                    ' assigned to the date boxes below.
                    .ExpiryDate = DBDate(lvwD_Listview.Items.Item(i).SubItems(D_LV_EXPIRY_DATE).Text)
                    .MfgDate = DBDate(lvwD_Listview.Items.Item(i).SubItems(D_LV_MFG_DATE).Text)
                    .SONo = m_lvwD_ListviewPrivate.Items.Item(i).SubItems(D_LV_SO_NO).Text
                    .SOLineNo = Val(m_lvwD_ListviewPrivate.Items.Item(i).SubItems(D_LV_WO_SO_LINE_NO).Text)
                End With
                ' Shows the matched line on the detail page and copies its lot, date, attribute,
                ' UDF and remark values to the attribute pages.
                txtD_PalletNo.Text = m_PickLine.PalletNoFrom
                txtD_Zone.Text = m_PickLine.ZoneFrom
                txtD_Location.Text = m_PickLine.LocationFrom
                txtD_ItemNo.Text = m_PickLine.ItemNo
                txtD_QtyReq.Text = m_PickLine.QtyReq
                txtD_QtyPicked.Text = m_PickLine.QtyPicked
                txtD_QtyBal.Text = m_PickLine.QtyBal
                lblD_UOM.Text = m_PickLine.UOM

                txtA1_LotNo.Text = m_PickLine.LotNo
                txtA1_BatchNo.Text = m_PickLine.BatchNo

                txtA1_ExpiryDate.DateValue = m_PickLine.ExpiryDate
                txtA1_MfgDate.DateValue = m_PickLine.MfgDate
                txtA1_ItemClass.Text = m_PickLine.ItemClass
                txtA1_ItemColor.Text = m_PickLine.ItemColor
                txtA1_ItemSize.Text = m_PickLine.ItemSize
                txtA1_CountryOrigin.Text = m_PickLine.CountryOrigin
                txtA2_Owner.Text = m_PickLine.Owner
                txtA1_CustomLotNo.Text = m_PickLine.CustomLotNo
                txtA3_UDF1.Text = m_PickLine.UDF1
                txtA3_UDF2.Text = m_PickLine.UDF2
                txtA3_UDF3.Text = m_PickLine.UDF3
                txtA3_UDF4.Text = m_PickLine.UDF4
                txtA3_UDF5.Text = m_PickLine.UDF5
                txtA4_LineRemark.Text = m_PickLine.Remark

                'Populate the Pack Pallet No if it is empty
                If cboTQ_PackPalletNo.Text = "" Then
                    ' An existing Pack Pallet No is kept, and only a blank one takes the line's
                    ' PalletNoTo.
                    cboTQ_PackPalletNo.Text = m_PickLine.PalletNoTo
                End If

                Exit For
            End If
        Next i

        ' Reached once all checks pass, whether or not a detail row matched.
        Return 0
    End Function
    ''' <summary>
    ''' Opens the serial scan panel only when a Pack Pallet No is set. Otherwise it records the
    ''' current tab as previous and switches to tab 11.
    ''' </summary>
    Private Sub btnTS_StartScan_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_StartScan.Click
        'Check for blank/invalid DespatchPalletNo

        If cboTQ_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pack Pallet No must be specified.", Me.Text)
            cboTQ_PackPalletNo.Focus()
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(11, True)
            Exit Sub
        End If

        'Show the Start Scanning for CSN Panel
        Panel_TS.Enabled = True

        ' Each session starts in add mode with an empty grid, input and count.
        cboTS_ActionMode.SelectedIndex = 0
        lvwTS_Listview.Items.Clear()
        txtTS_SerialNo.Text = ""
        txtTS_ScanQtyTotal.Text = ""

        ' While scanning, only Abort and Post are enabled; ResetTrxSerialPage restores the
        ' opposite state.
        btnTS_StartScan.Enabled = False
        btnTS_AbortScan.Enabled = True
        btnTS_PostTrx.Enabled = True

        SetFocusTextbox(txtTS_SerialNo, False)
    End Sub

    Private Sub btnTS_AbortScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_AbortScan.Click
        ' Asks for confirmation only when unposted serials are in the grid. An empty grid resets
        ' at once, and answering No keeps the session as it is.
        If lvwTS_Listview.Items.Count > 0 Then
            Sound_Attention()
            If YesNoMsgBox("Serials in the grid have not been posted into the server. Are you sure you want to abort and lose all these serials?", "Confirm Abort") = MsgBoxResult.Yes Then
                ResetTrxSerialPage()
            End If
        Else
            ResetTrxSerialPage()
        End If
    End Sub

    ''' <summary>
    ''' Returns the serial page to idle: input, grid and count cleared, add mode selected, panel
    ''' disabled and only Start enabled.
    ''' </summary>
    Private Sub ResetTrxSerialPage()

        txtTS_SerialNo.Text = ""
        txtTS_ScanQtyTotal.Text = ""
        lvwTS_Listview.Items.Clear()
        cboTS_ActionMode.SelectedIndex = 0

        Panel_TS.Enabled = False

        btnTS_StartScan.Enabled = True
        btnTS_AbortScan.Enabled = False
        btnTS_PostTrx.Enabled = False
    End Sub

    ''' <summary>
    ''' Acts on Enter only. In add mode it rejects duplicates and serials that fail the status or
    ''' pallet checks, then inserts the serial at the top. In remove mode it deletes the first row
    ''' with the same text. In every case the input is cleared and refocused.
    ''' </summary>
    Private Sub txtTS_SerialNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTS_SerialNo.KeyUp
        'PURPOSE: Add serial no into listview.
        'NOTE: This same key event is defined differently in CSN form.
        Dim i As Integer
        Dim SerialNo As String
        Dim lvwItem As ListViewItem
        Dim SerialErrMsg As String
        Dim isMatchFound As Boolean

        If e.KeyCode = Keys.Enter Then

            isMatchFound = False

            ' The serial is read only after ProcessText2 has run on the box; an empty result ends
            ' the handler with nothing changed.
            ProcessText2(txtTS_SerialNo)

            SerialNo = txtTS_SerialNo.Text

            If SerialNo = "" Then Exit Sub

            If cboTS_ActionMode.SelectedIndex = 0 Then

                'Add exisiting item into the listview
                i = -1
                ' i is counted by hand alongside For Each to give the index used to select and
                ' scroll to an existing duplicate.
                For Each lvwItem In lvwTS_Listview.Items
                    i = i + 1
                    If lvwItem.Text = SerialNo Then
                        lvwTS_Listview.Items(i).Selected = True
                        lvwTS_Listview.EnsureVisible(i)
                        isMatchFound = True
                        Exit For
                    End If
                Next lvwItem

                'Check for duplicated entries
                If isMatchFound = True Then
                    Sound_Error()
                    ErrorMsgBox("Serial " & SerialNo & " has already been added to the current list.", Me.Text)
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(txtTS_SerialNo, False)
                    Exit Sub
                End If

                'Options: Add / remove serials
                m_SerialInfo.Client = txtH_Client.Text
                ' AMH_Status, SerialExists and PalletNo are read only after Client and SerialNo
                ' have been assigned.
                m_SerialInfo.SerialNo = SerialNo

                'Check for serialno validity and status if m_ProductInfo.SerialNoFlag = "T"
                SerialErrMsg = ""

                ' For flag T, status A means not yet checked in and status H means already picked,
                ' and any other status passes. For flag R, any existing serial counts as already
                ' picked. Other flags skip these checks.
                Select Case m_ProductInfo.SerialNoFlag
                    Case "T"
                        Select Case m_SerialInfo.AMH_Status
                            Case "A"
                                SerialErrMsg = "Serial " & SerialNo & " has not been checked in, and cannot be picked."
                            Case "H"
                                SerialErrMsg = "Serial " & SerialNo & " has already been picked."
                        End Select
                    Case "R"
                        If m_SerialInfo.SerialExists = True Then
                            SerialErrMsg = "Serial " & SerialNo & " has already been picked."
                        End If
                End Select

                ' To prevent the product is tracking "T" type but you did not check the 
                ' correct same serialno pallet is belong to the same pallet which you going to pick. 
                ' Mean there are two pallet have same product with same serial no. 
                ' Later if you get that serial number from the mobile it will pick up random from that two pallet.

                If rbH_PickBySO.Checked = True Then
                    'No validation - any serial can be picked.
                Else
                    ' For WO picks with flag T, the serial's pallet must equal the line's
                    ' PalletNoFrom. This message replaces any status message set above; for
                    ' example, a serial with status H on another pallet reports the pallet error.
                    If m_ProductInfo.SerialNoFlag = "T" Then
                        If m_SerialInfo.PalletNo <> m_PickLine.PalletNoFrom Then
                            SerialErrMsg = "Serial " & SerialNo & " is not a serial from pallet " & m_PickLine.PalletNoFrom & " in location " & m_PickLine.LocationFrom & "."
                        End If
                    End If
                End If

                If SerialErrMsg <> "" Then
                    Sound_Error()
                    ErrorMsgBox(SerialErrMsg, Me.Text)
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(txtTS_SerialNo, False)
                    Exit Sub
                End If

                ' The newest serial goes to row 0 and is selected, so the latest scan is shown on
                ' top; the total is the row count.
                lvwTS_Listview.Items.Insert(0, New ListViewItem(SerialNo))
                lvwTS_Listview.Items(0).Selected = True
                lvwTS_Listview.EnsureVisible(0)

                'Remark: These code just merely add the serialno into listview only. 
                'Removing serialno have to be processed on the picking stage.
                'Since if allow removing here, the pick line will need to be re-process.
                'The pick line will be processed later when doing the items picking.

                txtTS_ScanQtyTotal.Text = lvwTS_Listview.Items.Count.ToString
            Else 'Mode = Remove Item
                'Remove exisiting item from the listview
                i = -1
                ' Remove mode deletes only the first row whose text equals the serial.
                For Each lvwItem In lvwTS_Listview.Items
                    i = i + 1
                    If lvwItem.Text = SerialNo Then

                        lvwTS_Listview.Items(i).Selected = True
                        lvwTS_Listview.EnsureVisible(i)

                        ' The Exit For right after the removal stops the loop from continuing over
                        ' the changed collection.
                        lvwTS_Listview.Items.RemoveAt(i)

                        txtTS_ScanQtyTotal.Text = lvwTS_Listview.Items.Count.ToString

                        isMatchFound = True
                        Exit For
                    End If
                Next lvwItem

                If Not isMatchFound Then
                    Sound_Error()
                    ErrorMsgBox("Serial " & SerialNo & " has not been added to the list." & vbNewLine & vbNewLine & "Nothing to remove.", Me.Text)
                End If
            End If

            txtTS_SerialNo.Text = ""
            SetFocusTextbox(txtTS_SerialNo, False)
        End If
    End Sub

    ''' <summary>
    ''' Index 1 is remove mode and tints the combo and panel red. Any other index, including -1, is
    ''' forced back to 0, which raises this handler again, and gets the blue add-mode colours.
    ''' </summary>
    Private Sub cboTS_ActionMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTS_ActionMode.SelectedIndexChanged
        Dim objSelectedItem As Integer

        objSelectedItem = cboTS_ActionMode.SelectedIndex
        Select Case objSelectedItem
            Case 1
                cboTS_ActionMode.BackColor = Color.Red
                Panel_TS.BackColor = Color.FromArgb(255, 192, 192)
            Case Else
                If cboTS_ActionMode.SelectedIndex <> 0 Then cboTS_ActionMode.SelectedIndex = 0
                cboTS_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TS.BackColor = Color.FromArgb(192, 192, 255)
        End Select

        SetFocusTextbox(txtTS_SerialNo, False)
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached to an event; it records the current tab
    ''' as previous and switches to tab 13.
    ''' </summary>
    Private Sub btnTQ_Serial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(13, True)
    End Sub

    ''' <summary>
    ''' Checks the Pack Pallet No first. Location From and Pallet From are also checked, except when
    ''' picking by WO with the client's PickByWOAllowBlankLocationFlag set to Y. At least one
    ''' outstanding detail line is required.
    ''' </summary>
    Private Sub btnTSK_StartScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_StartScan.Click
        'Validate: 'Pack Pallet No'
        If cboTSK_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Despatch Pallet No must be specified.", Me.Text)
            cboTSK_PackPalletNo.Focus()
            Exit Sub
        End If

        'Bypass when PickByWO And PickByWOAllowBlankLocation
        If rbH_PickByWO.Checked And (m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y") Then
        Else
            'Check for blank/invalid Location
            If txtTSK_Location.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Location From must be specified.", Me.Text)
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            ElseIf InStr(txtTSK_Location.Text, m_PickupLocation.Location) = 0 Then
                Sound_Error()
                ErrorMsgBox("Please re-validate Location From.", Me.Text)
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If

            'Check for blank PalletNo
            If txtTSK_PalletNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Pallet From must be specified.", Me.Text)
                SetFocusTextbox(txtTSK_PalletNo, False)
                Exit Sub
            End If
            'Bypass PickByWOAllowBlankLocationFlag
        End If

        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("There is no line items to pick.", Me.Text)
            Exit Sub
        End If

        'Show the Start Scanning for SKU Panel
        Panel_TSK.Enabled = True
        cboTSK_ActionMode.SelectedIndex = 0
        lvwTSK_Listview.Items.Clear()
        txtTSK_SkuNo.Text = ""
        txtTSK_ScanQtyTotal.Text = ""

        ' The pack pallet, location and pallet fields stay locked while scanning, so the header
        ' cannot change under scanned SKUs; ResetTrxSKUPage unlocks them.
        cboTSK_PackPalletNo.Enabled = False

        txtTSK_Location.ReadOnly = True
        txtTSK_PalletNo.ReadOnly = True
        btnTSK_Clear.Enabled = False
        btnTSK_StartScan.Enabled = False
        btnTSK_AbortScan.Enabled = True
        btnTSK_PostTrx.Enabled = True

        SetFocusTextbox(txtTSK_SkuNo, False)
    End Sub

    ''' <summary>
    ''' Unlike the serial abort, this discards scanned SKUs without asking.
    ''' </summary>
    Private Sub btnTSK_AbortScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_AbortScan.Click
        'Reset page
        ResetTrxSKUPage()
    End Sub

    Private Sub ResetTrxSKUPage()
        cboTSK_PackPalletNo.Enabled = True

        txtTSK_Location.ReadOnly = False
        txtTSK_PalletNo.ReadOnly = False
        btnTSK_Clear.Enabled = True
        txtTSK_SkuNo.Text = ""
        txtTSK_ScanQtyTotal.Text = ""
        lvwTSK_Listview.Items.Clear()
        cboTSK_ActionMode.SelectedIndex = 0

        Panel_TSK.Enabled = False

        btnTSK_StartScan.Enabled = True
        btnTSK_AbortScan.Enabled = False
        btnTSK_PostTrx.Enabled = False
    End Sub
    ''' <summary>
    ''' Same mode handling as the serial panel's combo: index 1 gives the red remove mode, and any
    ''' other index is forced back to 0.
    ''' </summary>
    Private Sub cboTSK_ActionMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTSK_ActionMode.SelectedIndexChanged
        Dim objSelectedItem As Integer

        objSelectedItem = cboTSK_ActionMode.SelectedIndex
        Select Case objSelectedItem
            Case 1
                cboTSK_ActionMode.BackColor = Color.Red
                Panel_TSK.BackColor = Color.FromArgb(255, 192, 192)
            Case Else
                If cboTSK_ActionMode.SelectedIndex <> 0 Then cboTSK_ActionMode.SelectedIndex = 0
                cboTSK_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TSK.BackColor = Color.FromArgb(192, 192, 255)
        End Select

        SetFocusTextbox(txtTSK_SkuNo, False)
    End Sub
    ''' <summary>
    ''' Returns 0 without posting when no SKUs were scanned. Otherwise it returns the result of
    ''' PickSO_SKU or PickWO_SKU, chosen by the SO/WO radio.
    ''' </summary>
    Private Function TSK_PostTrx_Processing() As Integer
        Dim i As Integer

        If lvwTSK_Listview.Items.Count = 0 Then Return 0

        'Check whether it is PickSO_SKU or PickWO_SKU
        If rbH_PickBySO.Checked Then
            'Submit pick by SO transaction to server
            i = PickSO_SKU()
        Else
            'Submit Pick by WO transaction to server
            i = PickWO_SKU()
        End If

        ' A negative result is reported as a partial post and keeps the SKU text for a retry with
        ' POST TRX. A zero or positive result clears the SKU box and is passed back unchanged.
        If i < 0 Then
            Sound_Error()
            ErrorMsgBox("Only some SKU transactions were picked. Please click POST TRX button to retry picking remaining SKUs!", "DB Update Error")
            SetFocusTextbox(txtTSK_SkuNo, False)
            Return i
        Else
            txtTSK_SkuNo.Text = ""
            Return i
        End If
    End Function
#End Region

End Class
