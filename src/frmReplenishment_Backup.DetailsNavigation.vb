' Handles the detail list, the shared page-navigation buttons, the header key entries and the last
' step of a replenishment task on this handheld form. Picking a row in lvwD_Listview copies its
' columns into m_PickLinePrivate and the detail textboxes. The Header, Details, Trx and Attr
' buttons on several pages share handlers that save the current page in m_PreviousTabControlPage
' before switching, and the Back buttons return to that page. ReplenishItemQty posts the entered
' quantity and removes the finished task from m_ReplenishmentTasksAssigned at m_PtrTo. Once that
' list is empty, it resets the location pages and marks the transaction completed.
Imports System.Data.SqlServerCe
Imports WMS_RF3_ControlLibrary
Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

    '-------------------------------------------------------------------------------
    'DETAIL TAB
    '-------------------------------------------------------------------------------
    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        ' Runs once per selected index, so with several rows selected the last one wins; when the
        ' selection is cleared the loop does nothing and the previous line values stay.
        For Each iSelectedItemIndex As Integer In lvwD_Listview.SelectedIndices
            With m_PickLinePrivate
                .ItemNo = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(1).Text
                .ItemDescription = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(13).Text
                ' Val reads only the leading number and gives 0 for blank or non-numeric text,
                ' e.g. "12abc" becomes 12 and "" becomes 0; column 32 is fixed here rather than
                ' named.
                .TaskActivityNo = Val(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(32).Text)
                .TaskNo = Val(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_TASK_NO).Text)
                .ActivityNo = Val(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_ACTIVITY_NO).Text)
                .PalletNoFrom = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(10).Text
                .ZoneFrom = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(11).Text
                .LocationFrom = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(12).Text
                .QtyReq = Val(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(2).Text)
                .QtyPicked = Val(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(3).Text)
                ' The balance is derived, not read from the list: QtyReq 10 and QtyPicked 4 give
                ' QtyBal 6.
                .QtyBal = .QtyReq - .QtyPicked
                .UOM = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(5).Text
                .PalletNoTo = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(16).Text
                .DespatchStation = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(15).Text
                .Grade = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(6).Text
                .LotNo = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(7).Text
                .BatchNo = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(8).Text
                .CustomLotNo = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(9).Text
                .RecNum = Val(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(14).Text)
                .ItemSize = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(17).Text
                .ItemColor = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_ITEM_COLOR).Text
                .ItemClass = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_ITEM_CLASS).Text
                .Supplier = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_SUPPLIER).Text
                .Owner = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_OWNER).Text
                .CountryOrigin = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_COUNTRY_ORIGIN).Text
                .PPQPacking = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_PPQ_PACKING).Text
                .PPQQty = Val(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_PPQ_QTY).Text)
                .UDF1 = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_UDF1).Text
                .UDF2 = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_UDF2).Text
                .UDF3 = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_UDF3).Text
                .UDF4 = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_UDF4).Text
                .UDF5 = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_UDF5).Text
                .Remark = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_REMARK).Text
                ' Both dates go through DBDate, so the list text is converted rather than stored
                ' as shown.
                .ExpiryDate = DBDate(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_EXPIRY_DATE).Text)
                .MfgDate = DBDate(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_MFG_DATE).Text)
                .SONo = lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_SO_NO).Text
                ' In pick-by-SO mode the SO line number comes from column 32, the same column that
                ' filled TaskActivityNo above; otherwise it comes from the D_LV_WO_SO_LINE_NO
                ' column.
                If rbH_PickBySO.Checked Then
                    .SOLineNo = Val(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(32).Text)
                Else
                    .SOLineNo = Val(lvwD_Listview.Items.Item(iSelectedItemIndex).SubItems(D_LV_WO_SO_LINE_NO).Text)
                End If

                ' Only location, item and quantity fields are shown on the detail page; the
                ' numeric quantities are converted to text on assignment.
                txtD_PalletNo.Text = .PalletNoFrom
                txtD_Zone.Text = .ZoneFrom
                txtD_Location.Text = .LocationFrom
                txtD_ItemNo.Text = .ItemNo
                txtD_QtyReq.Text = .QtyReq
                txtD_QtyPicked.Text = .QtyPicked
                txtD_QtyBal.Text = .QtyBal
                lblD_UOM.Text = .UOM

            End With
        Next
    End Sub

    Private Sub btnD_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Refresh.Click
        ' Reloads the detail list through RefreshDetailPage.
        RefreshDetailPage()
    End Sub


    Private Sub Clear_m_PickLine()
        ' Resets m_PickLine, the structure btnTSK_Location_Click checks for a blank ItemNo.
        m_PickLine.Clear()
    End Sub

    '-------------------------------------------------------------------------------
    'TAB CONTROL
    '-------------------------------------------------------------------------------

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Clears the entry fields of the current tab: index 0 is left alone, index 1 clears the
        ' from-location page and focuses its location box, and index 2 clears the item and
        ' to-location page and focuses the item box.
        Select Case TabControl1.SelectedIndex
            Case 0
            Case 1
                ClearLocationFromPage()
                SetFocusTextbox(txtLF_LocationFrom, False)
            Case 2
                txtLT_ItemNo.Text = ""
                ClearLocationToPage()
                SetFocusTextbox(txtLT_ItemNo, False)
        End Select
    End Sub

#Region "hdr"
#Region "2999 controls"
#End Region '2999 controls
#Region "ACTION"
    ''' <summary>
    ''' One handler serves the Back button on six pages; it returns to m_PreviousTabControlPage and
    ''' does not change that field itself.
    ''' </summary>
    Private Sub btnA1_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_Back.Click, _
    btnA2_Back.Click, _
    btnTSK_Back.Click, _
    btnTQ_Back.Click, _
    btnA3_Back.Click, _
    btnA4_Back.Click
        SwitchTabPage(m_PreviousTabControlPage, True)
    End Sub

    Private Sub btnA1_Header_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_Header.Click, _
    btnA2_Header.Click, _
    btnTSK_Header.Click, _
    btnTQ_Header.Click, _
    btnA3_Header.Click, _
    btnA4_Header.Click
        ' The page being left is saved before the switch, so Back can return to it.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(TabPageEnum.Header, True)
    End Sub

    Private Sub btnA2_Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA2_Details.Click, _
    btnA1_Details.Click, _
        btnTSK_Details.Click, _
        btnTQ_Details.Click, _
        btnA3_Details.Click, _
        btnA4_Details.Click
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(TabPageEnum.Details, True)
    End Sub

    ''' <summary>
    ''' The Trx buttons open the from-location page, the start of the transaction entry.
    ''' </summary>
    Private Sub btnA2_Trx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA2_Trx.Click, _
        btnA1_Trx.Click, _
        btnA3_Trx.Click, _
        btnA4_Trx.Click
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(TabPageEnum.FromLocation, True)
    End Sub

    Private Sub btnTQ_Attr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Attr.Click, btnTSK_Attr.Click
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(TabPageEnum.Header_Attributes, True)
    End Sub
#End Region 'ACTION

    ''' <summary>
    ''' Checks the to-location quantity, posts it, and ends the whole replenishment once no assigned
    ''' tasks remain; each failed check beeps and puts focus back on the quantity box.
    ''' </summary>
    Private Function ReplenishItemQty() As Boolean
        Dim sErrorMsg As String
        Dim iRetCode As Integer
        Dim sMsg As String

        ' A non-numeric entry and an empty entry are rejected separately; both stop before any
        ' posting.
        If txtLT_ActualQty.IsValidNumeric = False Then
            Sound_Error()
            SetFocusTextbox(txtLT_ActualQty, False)
            Exit Function
        End If
        If txtLT_ActualQty.Text = "" Then
            Sound_Error()
            SetFocusTextbox(txtLT_ActualQty, False)
            Exit Function
        End If
        sMsg = ""
        sErrorMsg = ""
        iRetCode = -999
        ' Posts the current replenishment row from the mobile location with the entered decimal
        ' quantity; any return code other than 0 counts as failure and sErrorMsg is shown.
        iRetCode = RF3_REPLENISH_MOBILE_TO_PICKFACE_PHASE3(m_ReplenishmentLine.row_id, m_MobileLocation.Location, txtLT_ActualQty.DecimalValue, sMsg, sErrorMsg)
        If iRetCode <> 0 Then
            Sound_Error()
            ErrorMsgBox(sErrorMsg, Me.Text)
            SetFocusTextbox(txtLT_ActualQty, False)
            Exit Function
        End If

        ' The task is removed only after a successful post, so a failed post leaves
        ' m_ReplenishmentTasksAssigned unchanged.
        m_ReplenishmentTasksAssigned.RemoveAt(m_PtrTo)
        ' When the last task is removed, both location pages are cleared, the state becomes
        ' Completed and the form goes back to the header; otherwise the user stays on the current
        ' page.
        If m_ReplenishmentTasksAssigned.Count = 0 Then
            Sound_OK()
            InfoMsgBox("Replenishment completed.", Me.Text)
            ClearLocationFromPage()
            txtLT_ItemNo.Text = ""
            ClearLocationToPage()
            m_TrxState = TrxStateEnum.Completed
            SwitchTabPage(TabPageEnum.Header, True)
        End If

    End Function

    Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_Client.KeyUp
        ' Only the Enter key acts, and an entry left blank after ProcessText2 is ignored.
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtH_Client)
            If txtH_Client.Text = "" Then Exit Sub

            ' Runs only when the entered client differs from the current one; Status is read right
            ' after Client is assigned.
            If txtH_Client.Text <> m_ClientInfo.Client Then
                m_ClientInfo.Client = txtH_Client.Text
                If Not (m_ClientInfo.Status = "ACTIVE") Then
                    Sound_Error()
                    ErrorMsgBox(m_ClientInfo.Client & " is " & m_ClientInfo.Status, Me.Text)
                    ' Clearing Client after a failed check makes re-entering the same code count
                    ' as a change, so it is checked again.
                    m_ClientInfo.Client = ""
                    SetFocusTextbox(txtH_Client, False)
                    Exit Sub
                End If

                ' Only an ACTIVE client is remembered.
                RememberClient(txtH_Client.Text)
            End If
        End If
    End Sub

#Region "Detail"
    Private Sub btnTQ_Item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the details page and saves the current page for Back.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(TabPageEnum.Details, True)
    End Sub

#End Region 'Detail
#Region "Mobile_Location"
    Private Sub txtH_WONo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_WONo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtH_WONo)
            ' A non-blank work order number loads the record through GetRecord.
            If txtH_WONo.Text <> "" Then GetRecord()
        End If
    End Sub

    Private Sub txtH_SONo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_SONo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtH_SONo)
            ' A non-blank sales order number loads the record the same way.
            If txtH_SONo.Text <> "" Then GetRecord()
        End If
    End Sub

    Private Sub btnTSK_Location_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_Location.Click
        ' In pick-by-WO mode the location button only opens the details page; in SO mode a detail
        ' line must be selected first.
        If rbH_PickByWO.Checked Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabPageEnum.Details, True)
        Else
            ' A blank ItemNo means no sales detail line is selected, so the user is sent to the
            ' details page to pick one.
            If m_PickLine.ItemNo = "" Then
                Sound_Error()
                ErrorMsgBox("Please select a Sales Detail line.", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TabPageEnum.Details, True)
            Else
                ' The name of the button that opened the popup is recorded before the popup is
                ' shown.
                m_LastActiveControlName = DirectCast(sender, Button).Name
                ' The popup lists pallets matching the selected line's TaskActivityNo for this
                ' client and sales order, and returns its choice to txtTSK_Location.
                g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTSK_Location, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)
            End If
        End If
    End Sub

    Private Sub btnTSK_PalletFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_PalletFrom.Click
        If rbH_PickByWO.Checked Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabPageEnum.Details, True)
        Else
            ' In SO mode a pallet can be picked only after a location is entered.
            If txtTSK_Location.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Location must be specified!", Me.Text)
                Exit Sub
            End If
            ' With check digits on, the location must also have resolved into m_PickupLocation
            ' with status AVAIL; an empty or unavailable location gets the same message.
            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                If m_PickupLocation.Location = "" Then
                    Sound_Error()
                    ErrorMsgBox("Location with valid checkdigit must be specified!", Me.Text)
                    Exit Sub
                ElseIf m_PickupLocation.AvailStatus <> "AVAIL" Then
                    Sound_Error()
                    ErrorMsgBox("Location with valid checkdigit must be specified!", Me.Text)
                    Exit Sub
                End If
            End If

            m_LastActiveControlName = DirectCast(sender, Button).Name
            ' Same popup as the location button, but it returns its choice to txtTSK_PalletNo.
            g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTSK_PalletNo, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)
        End If
    End Sub

#End Region 'Mobile_Location
#End Region 'hdr
End Class
