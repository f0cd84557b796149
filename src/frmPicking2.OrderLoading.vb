' Loads a picking order into the form and resets its pages, for either a work order or a sales
' order depending on the header radio buttons. GetRecord picks the path. Each path checks that the
' header fields are filled, clears the detail, transaction and history pages, then fetches the
' order lines and packing pallets and stores the order number as the user's last accessed one.
' Work order lines come from a stored procedure. They fill both the visible pick list and a
' private copy, which keeps every row. SetRecordRead locks the pick mode while a record is loaded,
' and ClearHeaderPage unlocks it.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Set by RF3_PICK_GET_PICK_ORDER when its query cannot run, so GetWORecord can stop before
    ''' loading pallets, saving the last accessed order or locking the pick mode.
    ''' </summary>
    Private m_PickOrderFailed As Boolean = False

    ''' <summary>
    ''' Builds one row per data identifier, numbered 1 to 12 in call order. Rows with no type, such
    ''' as the description and location rows, get a blank type column.
    ''' </summary>
    Private Sub InitDIListview(ByRef InListview As ListView)
        AddDIListviewCaptions(InListview, "Item No", clsDataIdentifier.DI_TYPES.ItemNo)
        AddDIListviewCaptions(InListview, "Item Desc")
        AddDIListviewCaptions(InListview, "Location")
        AddDIListviewCaptions(InListview, "Pallet", clsDataIdentifier.DI_TYPES.PalletNo)
        AddDIListviewCaptions(InListview, "Qty", clsDataIdentifier.DI_TYPES.Qty)
        AddDIListviewCaptions(InListview, "Batch #", clsDataIdentifier.DI_TYPES.BatchNo)
        AddDIListviewCaptions(InListview, "Lot #", clsDataIdentifier.DI_TYPES.LotNo)
        AddDIListviewCaptions(InListview, "Expiry Date", clsDataIdentifier.DI_TYPES.ExpiryDate)
        AddDIListviewCaptions(InListview, "Mfg Date", clsDataIdentifier.DI_TYPES.MfgDate)
        AddDIListviewCaptions(InListview, "Size", clsDataIdentifier.DI_TYPES.ItemSize)
        AddDIListviewCaptions(InListview, "Color", clsDataIdentifier.DI_TYPES.ItemColor)
        AddDIListviewCaptions(InListview, "Class", clsDataIdentifier.DI_TYPES.ItemClass)
    End Sub

    ''' <summary>
    ''' Each row has four columns: a 1-based running number (the first call on an empty list gives
    ''' "1"), the caption, an empty value column and the type code as text. ClearDIListview relies
    ''' on the value sitting at subitem index 2.
    ''' </summary>
    Private Sub AddDIListviewCaptions(ByRef InListview As ListView, ByVal InParamCaption As String, Optional ByVal InParamType As clsDataIdentifier.DI_TYPES = clsDataIdentifier.DI_TYPES.Undefined)
        Dim li As New ListViewItem()
        Dim lv_cnt As Integer
        lv_cnt = InListview.Items.Count + 1
        With li
            .Text = CStr(lv_cnt)
            .SubItems.Add(InParamCaption)
            .SubItems.Add("")

            If InParamType = clsDataIdentifier.DI_TYPES.Undefined Then
                .SubItems.Add("")
            Else
                .SubItems.Add(CStr(InParamType))
            End If
        End With
        InListview.Items.Add(li)
    End Sub

    ''' <summary>
    ''' Blanks only the value column of every row, so captions and type codes stay in place for the
    ''' next scan.
    ''' </summary>
    Private Sub ClearDIListview(ByRef InListview As ListView)
        Dim lv_cnt As Integer
        lv_cnt = InListview.Items.Count
        If lv_cnt > 0 Then
            Dim li As ListViewItem
            For Each li In InListview.Items
                li.SubItems(2).Text = ""
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps the captions of the first 15 tabs (indexes 0 to 14) and blanks the caption of every
    ''' tab from index 15 on.
    ''' </summary>
    Private Sub InitTabCaptions()
        Dim i As Integer = -1
        For Each tb As TabPage In TabControl1.TabPages
            i = i + 1
            If i >= 15 Then
                tb.Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clearing the header also calls SetRecordRead(False), which re-enables the SO/WO mode radio
    ''' buttons.
    ''' </summary>
    Private Sub ClearHeaderPage()
        txtH_SONo.Text = ""
        txtH_WONo.Text = ""
        SetRecordRead(False)
        txtH_Status.Text = ""
        txtH_Customer.Text = ""
        txtH_CustomerName.Text = ""
    End Sub

    Private Sub ClearDetailPage()
        ' Only the first selected line is deselected, which is enough for a single-select list.
        If lvwOI_Listview.SelectedIndices.Count > 0 Then
            lvwOI_Listview.Items(lvwOI_Listview.SelectedIndices(0)).Selected = False
        End If

        txtOI_PalletNoFrom.Text = ""
        txtOI_ZoneFrom.Text = ""
        txtOI_LocationFrom.Text = ""
        txtOI_ItemNo.Text = ""
        m_D_BatchNo = ""
        txtOI_QtyToPick.Text = ""
        lblOI_UOM.Text = ""
        m_PickLine.Clear()
    End Sub

    Private Sub ClearTrxPage()
        ' The pack pallet choice is reset only when the item field is already empty. A clear after
        ' a transaction keeps the chosen pallet, and a second clear with no item resets it too.
        If txtTQ_ItemNo.Text = "" Then
            cboTQ_PackPalletNo.Text = ""
            cboTQ_PackPalletNo.SelectedIndex = -1
        End If
        txtTQ_ItemNo.Text = ""
        txtTQ_ItemDescription.Text = ""
        txtTQ_ItemDescription.Tag = ""
        txtTQ_WOQtyOpen.Text = ""
        lblTQ_WOUOM.Text = ""
        txtTQ_Grade.Text = ""
        chkTQ_BondedStatus.Checked = False

        btnTQ_Serial.Visible = False
        txtTQ_Qty.ReadOnly = False

        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()

        txtTQ_WOLocationFrom.Text = ""
        txtTQ_WOZoneFrom.Text = ""
        txtTQ_WOPalletFrom.Text = ""

        txtTQ_Location.Text = ""
        m_Location = ""
        txtTQ_PalletNo.Text = ""
        txtTQ_Qty.Text = ""
        m_PickLine.Clear()

        ' The same two-stage rule as above applies to the SKU page, judged by its location, pallet
        ' and zone fields together.
        If txtTSK_Location.Text = "" And txtTSK_PalletNo.Text = "" And txtTSK_WOZoneFrom.Text = "" Then
            cboTSK_PackPalletNo.Text = ""
            cboTSK_PackPalletNo.SelectedIndex = -1
        End If
        txtTSK_Location.Text = ""
        txtTSK_PalletNo.Text = ""
        txtTSK_WOZoneFrom.Text = ""
        txtTSK_SkuNo.Text = ""
        txtTSK_ItemNo.Text = ""
        txtTSK_ItemDescription.Text = ""
        txtTSK_WOQtyOpen.Text = ""
        lblTSK_UOM.Text = ""
        txtTSK_Grade.Text = ""
        chkTSK_BondedStatus.Checked = False

        ' The serial page uses the same two-stage rule, based on its location, pallet and zone
        ' fields.
        If txtTIS_Location.Text = "" And txtTIS_PalletNo.Text = "" And txtTIS_WOZoneFrom.Text = "" Then
            cboTIS_PackPalletNo.Text = ""
            cboTIS_PackPalletNo.SelectedIndex = -1
        End If
        txtTIS_Location.Text = ""
        txtTIS_PalletNo.Text = ""
        txtTIS_WOZoneFrom.Text = ""
        txtTIS_ItemNo.Text = ""
        txtTIS_SerialNo.Text = ""
    End Sub

    Private Function TIS_PostTrx_Processing() As Integer
        Sound_Error()
        WarningMsgBox("Under development.", "Warning!")
        Return (-1)
    End Function

    Private Function PickSO_ItemSerial() As Integer
        Return 0
    End Function

    Private Function PickWO_ItemSerial() As Integer
        Return 0
    End Function

    ''' <summary>
    ''' Each attribute page clear also hides its acknowledge checkbox, undoing
    ''' ShowAcknowledgeCheckbox.
    ''' </summary>
    Private Sub ClearAttr1Page()
        txtA1_BatchNo.Text = ""
        txtA1_LotNo.Text = ""
        txtA1_ExpiryDate.Text = ""
        txtA1_MfgDate.Text = ""
        txtA1_ItemClass.Text = ""
        txtA1_ItemColor.Text = ""
        txtA1_ItemSize.Text = ""
        txtA1_CountryOrigin.Text = ""
        txtA1_CustomLotNo.Text = ""
        chkA1_Acknowledge.Visible = False
    End Sub

    Private Sub ClearAttr2Page()
        txtA2_CatchWeight.Text = ""
        txtA2_ItemHeight.Text = ""
        txtA2_ItemWidth.Text = ""
        txtA2_ItemDepth.Text = ""
        txtA2_ItemWeight.Text = ""
        txtA2_PPQPacking.Text = ""
        txtA2_PPQQty.Text = ""
        txtA2_Supplier.Text = ""
        txtA2_Owner.Text = ""
        chkA2_Acknowledge.Visible = False
    End Sub

    Private Sub ClearAttr3Page()
        txtA3_UDF1.Text = ""
        txtA3_UDF2.Text = ""
        txtA3_UDF3.Text = ""
        txtA3_UDF4.Text = ""
        txtA3_UDF5.Text = ""
        chkA3_Acknowledge.Visible = False
    End Sub

    Private Sub ClearAttr4Page()
        txtA4_LineRemark.Text = ""
        chkA4_Acknowledge.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the checkbox unchecked and on a red background, so the operator has to tick it on
    ''' purpose.
    ''' </summary>
    Private Sub ShowAcknowledgeCheckbox(ByRef InCheckBox As CheckBox)
        InCheckBox.Checked = False
        InCheckBox.BackColor = Color.Red
        InCheckBox.Visible = True
    End Sub

    Private Sub btnH_Client_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles btnH_Client.Click
        ' The button's name is recorded before the popup opens, so the form knows which control
        ' was last active.
        m_LastActiveControlName = CType(sender, Button).Name
        Dim PickStrategy As String
        ' The strategy code passed to the client popup follows the pick mode: "PS" when picking by
        ' SO, "PW" otherwise.
        If rbH_PickBySO.Checked = True Then
            PickStrategy = "PS"
        Else
            PickStrategy = "PW"
        End If
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_WONo, g_UserProfile.UserID, PickStrategy)
    End Sub

    Private Sub ClearTrxHistoryPage()
        txtTH_WONo.Text = ""
        txtTH_ItemNo.Text = ""
        txtTH_Qty.Text = ""
        txtTH_SCPNo.Text = ""
    End Sub

    Private Sub btnH_WONo_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles btnH_WONo.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' The open pick list popup is filtered by the client currently typed and the user, and
        ' writes its choice into txtH_WONo.
        g_frmPopup.PopupOpenPickLists(Me, txtH_WONo, txtH_Client.Text, g_UserProfile.UserID)
    End Sub

    Private Sub GetWORecord()
        ' Both checks run before any state is touched. A missing client or WO number leaves the
        ' screen as it was and puts focus on the empty field.
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        If txtH_WONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Work Order No must be specified.", Me.Text)
            SetFocusTextbox(txtH_WONo, False)
            Exit Sub
        End If

        ' The WO number is assigned first, and the status read next comes from that same object.
        ' Customer fields are blanked here and refilled from the first pick line.
        m_WOInfo.WONo = txtH_WONo.Text
        txtH_Status.Text = m_WOInfo.Status
        txtH_Customer.Text = ""
        txtH_CustomerName.Text = ""

        ClearDetailPage()
        lvwOI_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()
        ClearTrxPage()
        ClearTrxHistoryPage()
        ' The pick count restarts at zero for every newly loaded order.
        m_CurrentPickCount = 0

        RF3_PICK_GET_PICK_ORDER()
        ' If the query failed, nothing further runs: pallets are not loaded, the WO number is not
        ' saved to the user config and the mode stays unlocked.
        If m_PickOrderFailed Then
            Exit Sub
        End If
        RF3_PICK_GET_PACKING_PALLET()
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PICK_WO_NO", txtH_WONo.Text)
        SetRecordRead(True)
    End Sub

    Private Sub GetSORecord()
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        If txtH_SONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Sales Order No must be specified.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Exit Sub
        End If

        ' Client and SO number are assigned before the header fields are read from m_SOHeader.
        m_SOHeader.Client = txtH_Client.Text
        m_SOHeader.SONo = txtH_SONo.Text
        txtH_Status.Text = m_SOHeader.Status2
        txtH_Customer.Text = m_SOHeader.Customer
        txtH_CustomerName.Text = m_SOHeader.CustomerName
        dtpH_DlvrDate.Value = m_SOHeader.DeliveryDate
        ClearDetailPage()
        ClearTrxPage()
        ClearTrxHistoryPage()
        m_CurrentPickCount = 0


        ' Either of two customisation codes selects the alternative detail loader. Every other
        ' client uses the standard one.
        If m_ClientInfo.CustomisationCode = "BELDAVIK" Or m_ClientInfo.CustomisationCode = "2" Then
            RF3_PICK_GET_SO_DETAIL_beldavik()
        Else
            RF3_PICK_GET_SO_DETAIL()
        End If

        ' The record is marked read, locking the mode, before the status checks. A rejected sales
        ' order still leaves the radio buttons disabled until the header is cleared.
        SetRecordRead(True)

        ' A status of "PT GEN" means the order must be picked by WO, so pallets are not loaded and
        ' the SO number is not saved.
        If m_SOHeader.Status2 = "PT GEN" Then
            Sound_Error()
            ErrorMsgBox("Pick tasks have been created for sales order " & txtH_SONo.Text & _
                        ". Picking by WO is required for this sales order.", Me.Text)
            Exit Sub
        End If

        ' Only WAITING and PICKING continue. For example, any other status shows the error naming
        ' that status and stops here.
        If Not (m_SOHeader.Status2 = "WAITING") And Not (m_SOHeader.Status2 = "PICKING") Then
            Sound_Error()
            ErrorMsgBox("Sales order " & txtH_SONo.Text & " is currently in " & m_SOHeader.Status2 & " status. Only sales orders in WAITING or PICKING status can be picked.", Me.Text)
            Exit Sub
        End If

        RF3_PICK_GET_PACKING_PALLET()
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PICK_SO_NO", txtH_SONo.Text)
    End Sub

    ''' <summary>
    ''' Routes the header load by the SO radio button; an unchecked SO button means WO mode.
    ''' </summary>
    Private Sub GetRecord()
        If rbH_PickBySO.Checked = True Then
            GetSORecord()
        Else
            GetWORecord()
        End If
    End Sub

    ''' <summary>
    ''' While a record is loaded, neither mode button can be changed, so the loaded lines always
    ''' match the selected mode.
    ''' </summary>
    Private Sub SetRecordRead(ByVal InReadFlag As Boolean)
        m_RecordRead = InReadFlag
        If m_RecordRead = True Then
            rbH_PickBySO.Enabled = False
            rbH_PickByWO.Enabled = False
        Else
            rbH_PickBySO.Enabled = True
            rbH_PickByWO.Enabled = True
        End If
    End Sub

    Private Sub RF3_PICK_GET_PICK_ORDER()
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        Dim li As ListViewItem
        Dim li_priv As ListViewItem
        Dim activity_no As Integer
        Dim item_qty As Double
        Dim item_qty_moved As Double
        Dim item_qty_balance As Double

        Dim Err_String As String
        Dim accepted_cnt As Integer
        Dim task_no As Integer
        Dim uid As Integer

        TestConnection(cmd)
        ShowWaitCursor()
        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_get_pick_order"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))
        End With

        accepted_cnt = 0
        item_qty = 0
        item_qty_moved = 0
        item_qty_balance = 0
        Err_String = ""
        ' The failure flag is reset on every call, so an earlier failure does not block a later
        ' successful load.
        m_PickOrderFailed = False

        ' Both lists are emptied before the query runs, so a failed query leaves them empty rather
        ' than showing the previous order.
        lvwOI_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()

        ' If the query cannot run, both lists stay empty and the operator is told of the error.
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            m_PickOrderFailed = True
            m_tabDetail_Dirty = False
            HideWaitCursor()
            Sound_Error()
            ErrorMsgBox("Unable to load work order " & txtH_WONo.Text & ". " & ex.Message, Me.Text)
            Exit Sub
        End Try

        ' An error while reading is reported, and the rows already added stay listed.
        Try
            While dr.Read

                accepted_cnt = accepted_cnt + 1

                ' Header fields are filled from the first returned row only; later rows are
                ' assumed to share the same header.
                If accepted_cnt = 1 Then
                    txtH_Status.Text = dr.Item("status").ToString
                    txtH_Customer.Text = dr.Item("customer").ToString
                    txtH_CustomerName.Text = dr.Item("customer_name").ToString
                    dtpH_DlvrDate.Value = CType(dr.Item("dlvr_date"), Date)
                End If

                li = New ListViewItem
                With li

                    ' Column positions follow the order of these Add calls, so inserting or
                    ' removing one shifts every later index.
                    .Text = CStr(accepted_cnt)
                    .SubItems.Add(dr.Item("item_no").ToString)
                    item_qty = DBDouble(dr.Item("qty"))
                    item_qty_moved = DBDouble(dr.Item("qty_moved"))
                    ' Balance is ordered minus moved. For example, qty 10 with 4 moved gives a
                    ' balance of 6.
                    item_qty_balance = item_qty - item_qty_moved
                    .SubItems.Add(item_qty.ToString)
                    .SubItems.Add(item_qty_moved.ToString)
                    .SubItems.Add(item_qty_balance.ToString)

                    .SubItems.Add(dr.Item("uom").ToString)
                    .SubItems.Add(dr.Item("grade").ToString)
                    .SubItems.Add(dr.Item("lot_no").ToString)
                    .SubItems.Add(dr.Item("batch_no").ToString)
                    .SubItems.Add(dr.Item("custom_lot_no").ToString)
                    .SubItems.Add(dr.Item("pallet_no_from").ToString)
                    .SubItems.Add(dr.Item("area_from").ToString)
                    .SubItems.Add(dr.Item("location_from").ToString)
                    .SubItems.Add(dr.Item("item_description").ToString)
                    .SubItems.Add(dr.Item("rec_num").ToString)
                    .SubItems.Add(dr.Item("despatch_station").ToString)
                    .SubItems.Add(dr.Item("pallet_no_to").ToString)
                    .SubItems.Add(dr.Item("item_size").ToString)
                    .SubItems.Add(dr.Item("item_color").ToString)
                    .SubItems.Add(dr.Item("item_class").ToString)
                    .SubItems.Add(dr.Item("supplier").ToString)
                    .SubItems.Add(dr.Item("owner").ToString)
                    .SubItems.Add(dr.Item("country_origin").ToString)
                    .SubItems.Add(dr.Item("ppq_packing").ToString)
                    .SubItems.Add(dr.Item("ppq_qty").ToString)
                    .SubItems.Add(dr.Item("udf1").ToString)
                    .SubItems.Add(dr.Item("udf2").ToString)
                    .SubItems.Add(dr.Item("udf3").ToString)
                    .SubItems.Add(dr.Item("udf4").ToString)
                    .SubItems.Add(dr.Item("udf5").ToString)
                    .SubItems.Add(TextDate(dr.Item("expiry_date"), g_UserProfile.DateFormat))
                    .SubItems.Add(TextDate(dr.Item("mfg_date"), g_UserProfile.DateFormat))
                    task_no = CType(dr.Item("task_no"), Integer)
                    activity_no = CType(dr.Item("activity_no"), Integer)
                    ' Combines task and activity into one key. Task 12 with activity 3 gives
                    ' 120003. Keys stay distinct only while activity_no is below 10000.
                    uid = (task_no * 10000) + activity_no
                    .SubItems.Add(uid.ToString)
                    .SubItems.Add(task_no.ToString)
                    .SubItems.Add(activity_no.ToString())
                    .SubItems.Add(dr.Item("remark").ToString)
                    .SubItems.Add(dr.Item("so_no").ToString)
                    .SubItems.Add(dr.Item("so_line_no").ToString)
                    .SubItems.Add(dr.Item("catch_weight").ToString)
                End With

                ' The private list receives a clone of every row whatever the display filter is,
                ' so it always holds the full order.
                li_priv = New ListViewItem
                li_priv = CType(li.Clone, ListViewItem)
                m_lvwD_ListviewPrivate.Items.Add(li_priv)

                ' Display mode 0 shows lines with a balance above zero, 1 shows fully moved lines
                ' (balance exactly 0), and 2 shows all. A line with balance 6 appears in modes 0
                ' and 2 only.
                Select Case cboOI_ItemDisplayMode.SelectedIndex
                    Case 0
                        If item_qty_balance > 0 Then
                            lvwOI_Listview.Items.Add(li)
                        End If
                    Case 1
                        If item_qty_balance = 0 Then
                            lvwOI_Listview.Items.Add(li)
                        End If
                    Case 2
                        lvwOI_Listview.Items.Add(li)
                End Select
            End While
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox("Work order " & txtH_WONo.Text & " could not be read in full. " & ex.Message, Me.Text)
        End Try
        ' An error while closing the reader is ignored, so the cleanup below always runs.
        Try
            dr.Close()
        Catch ex As SqlException
        End Try
exit_sub:
        ' The detail tab is marked clean whether or not every row was read.
        m_tabDetail_Dirty = False
        HideWaitCursor()
        ' With no rows the status is still blank, so it falls back to the work order object. If
        ' that is blank too, the order is reported as missing.
        If txtH_Status.Text = "" Then
            txtH_Status.Text = m_WOInfo.Status
        End If
        If txtH_Status.Text = "" Then
            InfoMsgBox("Work Order " & txtH_WONo.Text & " does not exist.", Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns the rec_num values that match the pallet and SKU typed on the SKU page.
    ''' </summary>
    Private Function RF3_PICK_FIND_RECNUM_MATCHING_SKU() As ArrayList
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing

        TestConnection(cmd)

        ShowWaitCursor()

        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_find_recnum_matching_sku"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@pallet_no", txtTSK_PalletNo.Text))
            .Parameters.Add(New SqlParameter("@sku_no", txtTSK_SkuNo.Text))
        End With
        Dim arrL As New ArrayList

        Try
            ' If the query cannot run, an empty list is returned, the same result as finding no
            ' match.
            dr = cmd.ExecuteReader
        Catch ex As Exception
            GoTo exit_sub
        End Try
        Try
            ' A read error ends the loop silently, and the values collected so far are returned.
            While dr.Read
                arrL.Add(dr.Item("rec_num"))
            End While
        Catch ex As Exception
        End Try
        Try
            dr.Close()
        Catch ex As SqlException
        End Try
exit_sub:
        ' The wait cursor is hidden on every path before the list is returned.
        HideWaitCursor()
        Return arrL
    End Function
End Class
