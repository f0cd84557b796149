' Header and detail handling for a work-order picking form: the user picks a client and work
' order, the open pick lines are loaded into the detail list, and each tab can be reset. A client
' or work order can come from the popup buttons or be typed; either way GetWORecord checks both
' fields, clears the dependent pages, runs RF3_PICK_GET_PICK_ORDER and
' RF3_PICK_GET_PACKING_PALLET, and saves the work order as the user's last accessed one. Popup
' buttons store their own name in m_LastActiveControlName, and the Activated handler reads it when
' the form regains focus to apply the popup's result. bD_Expanded tracks whether the detail list
' is at its tall or short height. The Clear routines for each tab are shared by the menu items,
' the panels and the header buttons.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports NetworkPrintingHelper
Imports WMS_RF3_ClassLibrary

#End Region

Partial Public Class frmPickingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    'Expand/Contract flag

    'Trx vars

    'Dirty Flag

    Private Sub frmPickingCarton_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Activated fires again when a popup closes, and m_LastActiveControlName tells which
        ' button opened it, so only that popup's result is applied.
        If m_LastActiveControlName <> "" Then

            Select Case m_LastActiveControlName

                Case "btnH_Client"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' A different client invalidates everything loaded for the old one, so the
                        ' header, the detail page, the pick list and the pack pallet choices are
                        ' wiped before the new client is stored. Picking the same client changes
                        ' nothing.
                        If g_frmPopup.SelectedResult <> txtH_Client.Text Then
                            ClearHeaderPage()
                            ClearDetailPage()
                            lvwD_Listview.Items.Clear()
                            cboT_PackPalletNo.Items.Clear()
                            txtH_Client.Text = g_frmPopup.SelectedResult
                            RememberClient(txtH_Client.Text)
                        End If
                    End If
                    g_FocusControl = txtH_Client

                Case "btnH_WONo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' Choosing the same work order again is ignored. A new one clears the
                        ' header first, so its number is written back after the clear and then
                        ' loaded only if a client is present.
                        If g_frmPopup.SelectedResult <> txtH_WONo.Text Then
                            ClearHeaderPage()
                            ClearDetailPage()
                            txtH_WONo.Text = g_frmPopup.SelectedResult
                            If txtH_Client.Text <> "" And txtH_WONo.Text <> "" Then GetWORecord()
                        End If
                    End If
                    g_FocusControl = txtH_WONo

                Case "btnCartonDetails"
                    m_LastActiveControlName = ""
                    g_FocusControl = txtT_CartonNo

                Case "btnPalletDetails"
                    m_LastActiveControlName = ""
                    g_FocusControl = txtT_PalletNo

            End Select

            ' Cleared once more so that any later ordinary activation, such as switching back from
            ' another window, does not rerun a popup case. This also covers names that match no
            ' case.
            m_LastActiveControlName = ""
        End If

    End Sub

    Private Sub frmPickingCarton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ClearHeaderPage leaves the client box alone, so the g_Client default set just after this
        ' survives the clearing further down.
        Call InitFormSize(Me)

        Call InitMainMenu1(mainMenu1, PanelA, PanelB)

        'default info
        txtH_Client.Text = g_Client
        rbT_CartonNo.Checked = True

        ' The list columns must exist before any rows are added, because the other methods read
        ' and write the sub-items by column position.
        Call D_InitListView()
        Call TH_InitListView()

        If lvwD_Listview.Items.Count > 0 Then
            lvwD_Listview.Items.Item(0).Selected = True
        End If

        ClearHeaderPage()
        ClearDetailPage()
        lvwD_Listview.Items.Clear()
        ClearTrxPage()
        ClearTrxHistoryPage()
        lvwTH_Listview.Items.Clear()

        'Pallet Label
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_MODE")(1)
        ' Mode "ALT" takes its label name straight from the ALT setting. Any other mode reads the
        ' STD setting and falls back to the built-in report name when that setting is blank. The
        ' ALT path has no such default.
        If m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then
                m_PalletLabelName = "SYSRPT - RF PICKING DESPATCH PALLET LABEL"
            End If
        End If

        ' In debug mode the work order box is prefilled with the value that GetWORecord saves on
        ' every load.
        If clsDebugInfo.DebugEnabled Then
            txtH_WONo.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_PICK_WO_NO")
        End If

        ML_InitCaptions(Me)

    End Sub

    Private Sub frmPickingCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' CloseForm is called only when the form has no minimize box.
        If Not Me.MinimizeBox Then CloseForm(Me)
    End Sub

    ''' <summary>
    ''' Column positions 0 to 11 are relied on by the selection handler and by the order in which
    ''' RF3_PICK_GET_PICK_ORDER adds sub-items, so a new or moved column must be changed in all
    ''' three places. RecNum has width 0 and stays hidden.
    ''' </summary>
    Private Sub D_InitListView()

        With lvwD_Listview

            With .Columns
                .Add(LV_GridColumnHeader("#"))                 '0
                .Add(LV_GridColumnHeader("Item No"))           '1
                .Add(LV_GridColumnHeader("Qty Req"))           '2
                .Add(LV_GridColumnHeader("Qty Picked"))        '3
                .Add(LV_GridColumnHeader("Qty Open"))          '4
                .Add(LV_GridColumnHeader("UOM"))               '5
                .Add(LV_GridColumnHeader("Batch", 15))         '6
                .Add(LV_GridColumnHeader("Pallet No"))         '7
                .Add(LV_GridColumnHeader("Zone"))      '8
                .Add(LV_GridColumnHeader("Location"))           '9
                .Add(LV_GridColumnHeader("Item Desc"))           '10
                .Add(LV_GridColumnHeader("RecNum", 0))           '11
            End With

            .FullRowSelect = True
            .View = View.Details

        End With

    End Sub

    Private Sub lvwD_Listview_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwD_Listview.ColumnClick
        If bD_Expanded Then D_Contract()
    End Sub

    Private Sub lvwD_Listview_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwD_Listview.ItemActivate
        If bD_Expanded Then D_Contract()
    End Sub

    ''' <summary>
    ''' Each selected row overwrites the text boxes, so with several rows selected the last one's
    ''' values remain. The balance is worked out from the text, not read from the list: Qty Req 10
    ''' and Qty Picked 4 give 6.
    ''' </summary>
    Private Sub lvwD_Item_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        Dim iIndex As Integer
        For Each iIndex In lvwD_Listview.SelectedIndices
            txtD_PalletNo.Text = lvwD_Listview.Items(iIndex).SubItems(7).Text
            txtD_Zone.Text = lvwD_Listview.Items(iIndex).SubItems(8).Text
            txtD_Location.Text = lvwD_Listview.Items(iIndex).SubItems(9).Text
            txtD_ItemNo.Text = lvwD_Listview.Items(iIndex).SubItems(1).Text
            txtD_BatchNo.Text = lvwD_Listview.Items(iIndex).SubItems(6).Text
            txtD_QtyReq.Text = lvwD_Listview.Items(iIndex).SubItems(2).Text
            txtD_QtyPicked.Text = lvwD_Listview.Items(iIndex).SubItems(3).Text
            txtD_QtyBal.Text = CDbl2(txtD_QtyReq.Text) - CDbl2(txtD_QtyPicked.Text)
            lblD_UOM.Text = lvwD_Listview.Items(iIndex).SubItems(5).Text
        Next
        ' Picking a row collapses an expanded list so the detail text boxes below it show again.
        If bD_Expanded Then D_Contract()
    End Sub

    ''' <summary>
    ''' The heights are design values scaled for the device. With YScaling 2 the list is 174 high
    ''' when contracted and 456 when expanded.
    ''' </summary>
    Private Sub D_Contract()
        With lvwD_Listview
            .Height = 87 * g_DeviceInfo.YScaling
        End With
        bD_Expanded = False
    End Sub

    Private Sub D_Expand()
        bD_Expanded = True
        With lvwD_Listview
            .Height = 228 * g_DeviceInfo.YScaling
            ' Brought to the front so the taller list covers the detail controls instead of
            ' sliding under them.
            .BringToFront()
        End With
    End Sub

    Private Sub btnD_Expand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Expand.Click
        Call D_Expand()
    End Sub

    Private Sub btnD_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Refresh.Click
        ' The boxes are cleared first because the reload rebuilds the list, so the old selection
        ' no longer matches any row.
        D_ClearTextBoxes()
        D_Refresh()
    End Sub

    Private Sub D_ClearTextBoxes()
        txtD_PalletNo.Text = ""
        txtD_Zone.Text = ""
        txtD_Location.Text = ""
        txtD_ItemNo.Text = ""
        txtD_BatchNo.Text = ""
        txtD_QtyReq.Text = ""
        txtD_QtyPicked.Text = ""
        txtD_QtyBal.Text = ""
        lblD_UOM.Text = ""
    End Sub

    Private Sub D_Refresh()

        Call RF3_PICK_GET_PICK_ORDER()
        ' The dirty flag is reset only after a reload, whether or not the reload reported an
        ' error.
        btabDetail_Dirty = False

    End Sub

    Private Sub btnH_Client_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Client.Click
        ' Only the button's name is stored here. The popup's choice is applied later by the
        ' Activated handler.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_WONo, g_UserProfile.UserID, "")
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Acts on the current tab. Tab 0 resets everything, tab 1 does nothing, tab 2 clears the
        ' transaction fields, and tab 3 asks before emptying the history list. The history text
        ' boxes are cleared whatever the answer.
        Select Case TabControl1.SelectedIndex
            Case 0
                ClearAll()
                SetFocusTextbox(txtH_WONo, False)
            Case 1 'detail
            Case 2
                ClearTrxPage()
                SetFocusTextbox(txtT_ItemNo, False)
            Case 3
                Sound_Attention()
                If YesNoMsgBox("Are you sure you want to clear the transaction history?", "Confirm", 1) = MsgBoxResult.Yes Then
                    lvwTH_Listview.Items.Clear()
                End If
                ClearTrxHistoryPage()
        End Select

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        Select Case TabControl1.SelectedIndex
            Case 0
                GetWORecord()
            Case 1
            Case 2
                ' A blank pallet clears the quantity box. Otherwise the box shows the serial count
                ' the query returns for this client and pallet.
                LastPackedPallet = cboT_PackPalletNo.Text
                If LastPackedPallet = "" Then
                    txtT_PackPalletQty.Text = ""
                Else
                    txtT_PackPalletQty.Text = SP_RF3_QUERY_PALLET_SERIAL_COUNT(txtH_Client.Text, LastPackedPallet).ToString
                End If
            Case 3
        End Select

    End Sub

    ''' <summary>
    ''' Existing items and columns are removed first, so calling this again does not duplicate
    ''' columns.
    ''' </summary>
    Private Sub TH_InitListView()

        With lvwTH_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#"))                 '0
                .Add(LV_GridColumnHeader("Item No", 10))      '1
                .Add(LV_GridColumnHeader("Type"))             '2 
                .Add(LV_GridColumnHeader("P/C/S No", 10))      '3
                .Add(LV_GridColumnHeader("Qty"))               '4
                .Add(LV_GridColumnHeader("WO No"))               '5
                .Add(LV_GridColumnHeader("Time"))               '6
                .Add(LV_GridColumnHeader("UOM"))               '7
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

    End Sub

#Region "Controls"

    ''' <summary>
    ''' Goes further than GetWORecord's clearing: it also drops the pack pallet choices, the undo
    ''' fields and PackPalletPrintedList.
    ''' </summary>
    Private Sub ClearAll()
        ClearHeaderPage()
        ClearDetailPage()
        lvwD_Listview.Items.Clear()
        ClearTrxPage()
        cboT_PackPalletNo.Items.Clear()
        ClearUndoPage()
        PackPalletPrintedList.Clear()
    End Sub

    Private Sub ClearUndoPage()
        txtU_PackPalletNo.Text = ""
        txtU_CartonNo.Text = ""
        txtU_CartonQty.Text = ""
    End Sub

#Region "Header Page"

    ''' <summary>
    ''' The client box is deliberately kept, so it persists across work-order resets.
    ''' </summary>
    Private Sub ClearHeaderPage()
        txtH_WONo.Text = ""
        txtH_Status.Text = ""
        txtH_Customer.Text = ""
        txtH_CustomerName.Text = ""
    End Sub

#End Region

#Region "Detail Page"

    Private Sub ClearDetailPage()
        txtD_PalletNo.Text = ""
        txtD_Zone.Text = ""
        txtD_Location.Text = ""
        txtD_ItemNo.Text = ""
        txtD_BatchNo.Text = ""
        txtD_QtyReq.Text = ""
        txtD_QtyPicked.Text = ""
        txtD_QtyBal.Text = ""
        lblD_UOM.Text = ""
    End Sub

#End Region

#Region "Trx Page"

    Private Sub ClearTrxPage()
        cboT_PackPalletNo.Text = ""
        txtT_ItemNo.Text = ""
        txtT_WOQtyOpen.Text = ""
        txtT_SerialNo.Text = ""
        txtT_CartonNo.Text = ""
        txtT_CartonQty.Text = ""
        txtT_PalletNo.Text = ""
        txtT_PalletQty.Text = ""
        txtT_PackPalletQty.Text = ""
        txtT_BatchNo.Text = ""
        txtT_LastItemNo.Text = ""
        txtT_LastBatchNo.Text = ""
        txtT_LastCartonNo.Text = ""
        txtT_LastQty.Text = ""
    End Sub

#End Region

#Region "Trx History Page"

    Private Sub ClearTrxHistoryPage()
        txtTH_WONo.Text = ""
        txtTH_ItemNo.Text = ""
        txtTH_Qty.Text = ""
        txtTH_SCPNo.Text = ""
    End Sub

#End Region

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
        SetFocusTextbox(txtH_WONo, False)
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetWORecord()
    End Sub

    Private Sub btnH_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Clear.Click
        ClearAll()
        SetFocusTextbox(txtH_WONo, False)
    End Sub

    Private Sub btnH_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Get.Click
        GetWORecord()
    End Sub

    ''' <summary>
    ''' The client is checked first, then the work order. Each failure sounds an error, shows a
    ''' message, focuses the missing field and returns before any data is touched.
    ''' </summary>
    Private Sub GetWORecord()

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

        ' The status box is cleared on purpose: RF3_PICK_GET_PICK_ORDER treats a still-blank
        ' status as "no order found".
        txtH_Status.Text = ""
        txtH_Customer.Text = ""
        txtH_CustomerName.Text = ""

        Call ClearDetailPage()
        lvwD_Listview.Items.Clear()
        Call ClearTrxPage()
        Call ClearTrxHistoryPage()
        ' The picked carton counter starts again at zero for each work order loaded.
        CurrentPickCount = 0
        txtT_PickedCartonCount.Text = CStr(CurrentPickCount)

        Call RF3_PICK_GET_PICK_ORDER()
        Call RF3_PICK_GET_PACKING_PALLET()
        ' The work order is saved after both loads, even when it turned out not to exist.
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PICK_WO_NO", txtH_WONo.Text)

    End Sub

    ''' <summary>
    ''' Runs the stored procedure rf3_pick_get_pick_order for the client and work order. The first
    ''' row also fills the header fields, and every row becomes one list line with its open quantity
    ''' computed here.
    ''' </summary>
    Private Sub RF3_PICK_GET_PICK_ORDER()

        Dim sp As New SqlCommand
        TestConnection(sp)
        Dim dr As SqlDataReader = Nothing
        Dim i As Integer
        Dim qty As Double, qty_moved As Double, qty_open As Double
        Dim pallet As String
        ShowWaitCursor()

        With sp
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_get_pick_order"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))
        End With

        i = 0
        qty = 0
        qty_moved = 0
        qty_open = 0
        pallet = ""

        lvwD_Listview.Items.Clear()

        Try
            dr = sp.ExecuteReader()
            While dr.Read()
                i = i + 1
                If i = 1 Then
                    txtH_Status.Text = dr("status").ToString
                    txtH_Customer.Text = dr("customer").ToString
                    txtH_CustomerName.Text = dr("customer_name").ToString
                    ' A null dlvr_date makes CDate throw. Control then goes to the Catch after the
                    ' status and customer are already set, and no row is added.
                    dtpH_DlvrDate.Value = CDate(dr("dlvr_date"))
                End If

                Dim item As New ListViewItem
                With item
                    ' The first column is the row's position in the result, counted from 1.
                    .Text = i
                    .SubItems.Add(dr("item_no").ToString)
                    qty = DBDouble(dr("qty"))
                    qty_moved = DBDouble(dr("qty_moved"))
                    ' Open quantity equals the required quantity minus the quantity moved: 12
                    ' required with 5 moved gives 7.
                    qty_open = qty - qty_moved
                    .SubItems.Add(qty.ToString)
                    .SubItems.Add(qty_moved.ToString)
                    .SubItems.Add(qty_open.ToString)
                    .SubItems.Add(dr("uom").ToString)
                    .SubItems.Add(dr("batch_no").ToString)
                    pallet = dr("pallet_from").ToString
                    ' A pallet value longer than one character loses its last character, so "ABC1"
                    ' becomes "ABC". A single character is kept as it is.
                    If Len(pallet) > 1 Then pallet = Mid(pallet, 1, Len(pallet) - 1)

                    .SubItems.Add(pallet)

                    .SubItems.Add(dr("area_from").ToString)
                    .SubItems.Add(dr("location_from").ToString)
                    .SubItems.Add(dr("item_description").ToString)
                    .SubItems.Add(dr("rec_num").ToString)

                End With

                lvwD_Listview.Items.Add(item)

            End While

        Catch ex As Exception
            ' The error is shown, and any rows read before the failure stay in the list.
            Sound_Error()
            ErrorMsgBox(ex.Message, Me.Text)

        End Try

        ' The reader is closed after the Try in both outcomes.
        If dr IsNot Nothing Then dr.Close()
        HideWaitCursor()
        ' When no row set a status, RF_GET_WO is tried next. The order is reported missing only if
        ' the status is still blank after that.
        If txtH_Status.Text = "" Then
            RF_GET_WO()
        End If

        If txtH_Status.Text = "" Then
            InfoMsgBox("Work Order " & txtH_WONo.Text & " does not exist.", Me.Text)
        End If

    End Sub

    Private Sub btnH_WONo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_WONo.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' The popup offers open pick lists filtered by the current client. The Activated handler
        ' applies the choice and loads it.
        g_frmPopup.PopupOpenPickLists(Me, txtH_WONo, txtH_Client.Text, "")
    End Sub

#End Region

End Class
