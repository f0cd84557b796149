' Loads a pick order into the picking screen and moves the operator from the header to a task
' page. rbH_PickBySO sets one of two modes: GetRecord sends the request to GetSORecord or
' GetWORecord, which check client and order number, clear the lower pages and call the matching
' rf3_pick_* procedure to fill the detail lists. Every detail row goes into the hidden
' m_lvwD_ListviewPrivate, and into lvwD_Listview when it passes the display mode filter, all in
' one shared column layout. btnD_Select_Click then copies the line in m_PickLinePrivate into
' m_PickLine, fills the transaction and attribute pages from it and switches to the task tab its
' transaction method calls for. Once a record is read, SetRecordRead locks the pick mode buttons.
Imports System.Data.SqlClient

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " AttributesPage Methods"

    ''' <summary>
    ''' Empties the second attribute page and hides its acknowledge box;
    ''' RefreshAcknowledgementCheckboxes shows it again when a selected line needs it.
    ''' </summary>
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

    ''' <summary>
    ''' Empties the five UDF boxes and hides the page 3 acknowledge box, whose visibility is later
    ''' decided by whether these same boxes hold text.
    ''' </summary>
    Private Sub ClearAttr3Page()

        txtA3_UDF1.Text = ""
        txtA3_UDF2.Text = ""
        txtA3_UDF3.Text = ""
        txtA3_UDF4.Text = ""
        txtA3_UDF5.Text = ""
        chkA3_Acknowledge.Visible = False

    End Sub


    ''' <summary>
    ''' Empties the line remark and hides its acknowledge box; page 4 shows the box again only when
    ''' a remark is filled in.
    ''' </summary>
    Private Sub ClearAttr4Page()

        txtA4_LineRemark.Text = ""
        chkA4_Acknowledge.Visible = False
    End Sub


    ''' <summary>
    ''' Each call unticks the box and colours it red, so a box ticked for an earlier line must be
    ''' ticked again for the new one.
    ''' </summary>
    Private Sub ShowAcknowledgeCheckbox(ByRef InCheckBox As System.Windows.Forms.CheckBox)

        InCheckBox.Checked = False
        InCheckBox.BackColor = Color.Red
        InCheckBox.Visible = True

    End Sub


#End Region

    Private Sub btnH_Client_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Client.Click

        ' The button's name is kept as the control last used, as the work order popup button also
        ' does.
        m_LastActiveControlName = CType(sender, Button).Name

        Dim l_WOType As String

        ' The popup gets the order type PS when picking by sales order and PW when picking by work
        ' order.
        If rbH_PickBySO.Checked = True Then
            l_WOType = "PS"
        Else
            l_WOType = "PW"
        End If

        Call g_frmPopup.PopupClient(Me, txtH_Client, txtH_WONo, g_UserProfile.UserID, l_WOType)

    End Sub

    ''' <summary>
    ''' Empties the transaction history page; both Get*Record methods call it so history from the
    ''' order read before does not stay on screen.
    ''' </summary>
    Private Sub ClearTrxHistoryPage()

        txtTH_WONo.Text = ""
        txtTH_ItemNo.Text = ""
        txtTH_Qty.Text = ""
        txtTH_SCPNo.Text = ""

    End Sub

    Private Sub btnH_WONo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_WONo.Click

        ' The button's name is kept as the control last used, as the client popup button also
        ' does.
        m_LastActiveControlName = CType(sender, Button).Name

        ' The open pick lists offered depend on the text in txtH_Client and the current user; an
        ' empty client is passed as it stands.
        Call g_frmPopup.PopupOpenPickLists(Me, txtH_WONo, txtH_Client.Text, g_UserProfile.UserID)

    End Sub

    ''' <summary>
    ''' Reads a work order: client and number must both be filled, else the operator hears the error
    ''' sound, sees the message, the empty box gets focus and nothing is loaded or cleared.
    ''' </summary>
    Private Sub GetWORecord()

        If txtH_Client.Text = "" Then
            Call modSound.Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        If txtH_WONo.Text = "" Then
            Call modSound.Sound_Error()
            ErrorMsgBox("Work Order No must be specified.", Me.Text)
            SetFocusTextbox(txtH_WONo, False)
            Exit Sub
        End If

        ' txtH_Status first shows what m_WOInfo reports once WONo is set; RF3_PICK_GET_PICK_ORDER
        ' overwrites it from its first row and falls back to m_WOInfo.Status when no row comes
        ' back.
        m_WOInfo.WONo = txtH_WONo.Text
        txtH_Status.Text = m_WOInfo.Status

        ' The customer fields are emptied here because a work order gets them only from the first
        ' row that rf3_pick_get_pick_order returns.
        txtH_Customer.Text = ""
        txtH_CustomerName.Text = ""

        Call ClearDetailPage()

        lvwD_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()

        Call ClearTrxPage()
        Call ClearTrxHistoryPage()


        ' The pick count starts from zero for each order read.
        m_CurrentPickCount = 0


        Call RF3_PICK_GET_PICK_ORDER()

        ' Packing pallets are loaded after the detail lines, and the number is stored as
        ' LAST_ACCESSED_PICK_WO_NO in the user's config even when the work order turned out not to
        ' exist.
        Call RF3_PICK_GET_PACKING_PALLET()

        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PICK_WO_NO", txtH_WONo.Text)


        ' The pick mode buttons are locked whether or not the read succeeded.
        Call SetRecordRead(True)


    End Sub

    ''' <summary>
    ''' Reads a sales order with the same checks as GetWORecord, but the header fields come from
    ''' m_SOHeader, and its Status2 decides whether picking may go on.
    ''' </summary>
    Private Sub GetSORecord()



        If txtH_Client.Text = "" Then
            Call modSound.Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        If txtH_SONo.Text = "" Then
            Call modSound.Sound_Error()
            ErrorMsgBox("Sales Order No must be specified.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Exit Sub
        End If

        ' Client is set before SONo, and the header fields below are read from m_SOHeader only
        ' after both are set.
        m_SOHeader.Client = txtH_Client.Text
        m_SOHeader.SONo = txtH_SONo.Text

        txtH_Status.Text = m_SOHeader.Status2
        txtH_Customer.Text = m_SOHeader.Customer
        txtH_CustomerName.Text = m_SOHeader.CustomerName
        dtpH_DlvrDate.Value = m_SOHeader.DeliveryDate

        Call ClearDetailPage()
        Call ClearTrxPage()
        Call ClearTrxHistoryPage()


        m_CurrentPickCount = 0


        ' One customisation code gets its own procedure, which returns pallet, zone and location
        ' per line; every other client uses rf3_pick_get_so_detail.
        If m_ClientInfo.CustomisationCode = "BELDAVIK" Then
            Call RF3_PICK_GET_SO_DETAIL_beldavik()
        Else
            Call RF3_PICK_GET_SO_DETAIL()
        End If


        ' The record is marked read, and the mode buttons locked, before the status check, so an
        ' order in a status that can't be picked still stays loaded with the buttons locked.
        Call SetRecordRead(True)


        ' PT GEN means pick tasks exist, so the operator is sent to pick by WO: the lines stay
        ' shown, but no packing pallets are loaded and the SO number is not stored. Status WAITING
        ' or PICKING takes the middle branch; any other status, an empty one too, gets the last
        ' message.
        If m_SOHeader.Status2 = "PT GEN" Then
            Call modSound.Sound_Error()
            ErrorMsgBox("Pick tasks have been created for sales order " & txtH_SONo.Text & ". Picking by WO is required for this sales order.", Me.Text)


        ElseIf m_SOHeader.Status2 = "WAITING" Or m_SOHeader.Status2 = "PICKING" Then

            ' Only a pickable sales order gets its packing pallets loaded and is stored as the
            ' user's LAST_ACCESSED_PICK_SO_NO.
            Call RF3_PICK_GET_PACKING_PALLET()
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PICK_SO_NO", txtH_SONo.Text)

        Else
            Call modSound.Sound_Error()
            ErrorMsgBox("Sales order " & txtH_SONo.Text & " is currently in " & m_SOHeader.Status2 & " status. Only sales orders in WAITING or PICKING status can be picked.", Me.Text)

        End If


    End Sub

    Private Sub GetRecord()

        ' The radio button picks the route. SetRecordRead disables both buttons after a read, so
        ' the route stays the same until they are enabled again.
        If rbH_PickBySO.Checked = True Then
            Call GetSORecord()
        Else
            Call GetWORecord()

        End If

    End Sub

    ''' <summary>
    ''' Keeps m_RecordRead and the enabled state of both pick mode buttons in step: True locks the
    ''' buttons, and only False frees them.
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

    ''' <summary>
    ''' Fills both detail lists from rf3_pick_get_pick_order for the work order in txtH_WONo, one
    ''' row per task activity, and sets the header from the first row.
    ''' </summary>
    Private Sub RF3_PICK_GET_PICK_ORDER()

        Dim oSQL As New SqlCommand

        Dim oDataReader As SqlDataReader = Nothing
        Dim oRow As ListViewItem
        Dim oPrivateRow As ListViewItem
        Dim i As Integer
        Dim l_Index As Integer
        Dim l_TaskNo As Integer
        Dim l_ActivityNo As Integer

        Dim l_QtyToPick As Double
        Dim l_QtyPicked As Double
        Dim l_QtyOutstanding As Double

        TestConnection(oSQL)

        ' The wait cursor stays on from here until after the read, whether or not an error is
        ' caught.
        ShowWaitCursor()

        With oSQL
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_get_pick_order"

            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))

        End With

        ' Here i counts every row read, shown or not, so it numbers each row by its place in the
        ' result.
        i = 0

        l_QtyToPick = 0
        l_QtyPicked = 0
        l_QtyOutstanding = 0

        Dim l_LineRemark As String = ""

        ' Both lists are emptied before the read, so after an error they hold only the rows read
        ' before it.
        lvwD_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()
        Try
            ' If an error is caught below, the operator is told, the rows read so far stay in both
            ' lists, and the detail tab is still marked clean.
            oDataReader = oSQL.ExecuteReader()

            While oDataReader.Read()

                i = i + 1
                ' Only the first row sets the header: status, customer, name and delivery date are
                ' taken as the same for the whole work order.
                If i = 1 Then

                    txtH_Status.Text = oDataReader("status").ToString
                    txtH_Customer.Text = oDataReader("customer").ToString
                    txtH_CustomerName.Text = oDataReader("customer_name").ToString
                    dtpH_DlvrDate.Value = oDataReader("dlvr_date")


                End If

                oRow = New ListViewItem

                '1 row for each unique Line:
                With oRow

                    ' The number is set before the filter, so the visible list can show gaps. For
                    ' example, with rows 1 and 3 outstanding and row 2 fully picked, mode 0 shows
                    ' rows numbered 1 and 3.
                    .Text = CStr(i)
                    .SubItems.Add(oDataReader("item_no").ToString)

                    ' Val reads the leading number of the text and gives 0 when there is none, so
                    ' an empty qty counts as 0. For example, qty 10 and qty_moved 4 give
                    ' outstanding 6.
                    l_QtyToPick = Val(oDataReader("qty").ToString)
                    l_QtyPicked = Val(oDataReader("qty_moved").ToString)
                    l_QtyOutstanding = l_QtyToPick - l_QtyPicked


                    ' The subitems from here on must keep this order, because the two SO layouts
                    ' fill the same positions, with blanks where they have no data.
                    .SubItems.Add(l_QtyToPick.ToString)
                    .SubItems.Add(l_QtyPicked.ToString)
                    .SubItems.Add(l_QtyOutstanding.ToString)
                    .SubItems.Add(oDataReader("uom").ToString)
                    .SubItems.Add(oDataReader("grade").ToString)
                    .SubItems.Add(oDataReader("lot_no").ToString)
                    .SubItems.Add(oDataReader("batch_no").ToString)
                    .SubItems.Add(oDataReader("custom_lot_no").ToString)
                    .SubItems.Add(oDataReader("pallet_no_from").ToString)
                    .SubItems.Add(oDataReader("area_from").ToString)
                    .SubItems.Add(oDataReader("location_from").ToString)
                    .SubItems.Add(oDataReader("item_description").ToString)
                    .SubItems.Add(oDataReader("rec_num").ToString)
                    .SubItems.Add(oDataReader("despatch_station").ToString)
                    .SubItems.Add(oDataReader("pallet_no_to").ToString)
                    .SubItems.Add(oDataReader("item_size").ToString)
                    .SubItems.Add(oDataReader("item_color").ToString)
                    .SubItems.Add(oDataReader("item_class").ToString)

                    .SubItems.Add(oDataReader("supplier").ToString)
                    .SubItems.Add(oDataReader("owner").ToString)
                    .SubItems.Add(oDataReader("country_origin").ToString)
                    .SubItems.Add(oDataReader("ppq_packing").ToString)
                    .SubItems.Add(oDataReader("ppq_qty").ToString)
                    .SubItems.Add(oDataReader("udf1").ToString)
                    .SubItems.Add(oDataReader("udf2").ToString)
                    .SubItems.Add(oDataReader("udf3").ToString)
                    .SubItems.Add(oDataReader("udf4").ToString)
                    .SubItems.Add(oDataReader("udf5").ToString)
                    ' Dates go through DBDate and then CStr, so the column holds the date as text
                    ' in the current culture's format.
                    .SubItems.Add(CStr(DBDate(oDataReader("expiry_date"))))
                    .SubItems.Add(CStr(DBDate(oDataReader("mfg_date"))))

                    l_TaskNo = CInt(oDataReader("task_no"))
                    l_ActivityNo = CInt(oDataReader("activity_no"))
                    ' Packs task and activity into one number: task 12, activity 3 gives 120003.
                    ' Each pair stays distinct only while activity_no is below 10000, and the
                    ' result must fit an Integer, whose maximum is 2147483647.
                    l_Index = l_TaskNo * 10000 + l_ActivityNo

                    .SubItems.Add(l_Index.ToString)
                    .SubItems.Add(l_TaskNo.ToString)
                    .SubItems.Add(l_ActivityNo.ToString)

                    .SubItems.Add(oDataReader("remark").ToString)

                    ' so_no and so_line_no tie the work order line back to the sales order line it
                    ' serves.
                    .SubItems.Add(oDataReader("so_no").ToString)
                    .SubItems.Add(oDataReader("so_line_no").ToString)
                    .SubItems.Add(oDataReader("so_udf1").ToString)
                    .SubItems.Add(oDataReader("so_udf2").ToString)
                    .SubItems.Add(oDataReader("so_udf3").ToString)
                    .SubItems.Add(oDataReader("so_udf4").ToString)
                    .SubItems.Add(oDataReader("so_udf5").ToString)
                    .SubItems.Add(oDataReader("so_udf6").ToString)
                    .SubItems.Add(oDataReader("so_udf7").ToString)
                    .SubItems.Add(oDataReader("so_udf8").ToString)
                    .SubItems.Add(oDataReader("so_udf9").ToString)
                    .SubItems.Add(oDataReader("so_udf10").ToString)
                    .SubItems.Add(oDataReader("sd_udf1").ToString)
                    .SubItems.Add(oDataReader("sd_udf2").ToString)
                    .SubItems.Add(oDataReader("sd_udf3").ToString)
                    .SubItems.Add(oDataReader("sd_udf4").ToString)
                    .SubItems.Add(oDataReader("sd_udf5").ToString)
                    .SubItems.Add(oDataReader("sd_udf6").ToString)
                    .SubItems.Add(oDataReader("sd_udf7").ToString)
                    .SubItems.Add(oDataReader("sd_udf8").ToString)
                    .SubItems.Add(oDataReader("sd_udf9").ToString)
                    .SubItems.Add(oDataReader("sd_udf10").ToString)
                    .SubItems.Add(oDataReader("receipt_no").ToString)
                    .SubItems.Add(oDataReader("serial_no_flag").ToString)
                    .SubItems.Add(oDataReader("sd_serial_no").ToString)

                End With


                oPrivateRow = New ListViewItem
                ' A clone goes into the private list because a ListViewItem can belong to only one
                ' ListView; the clone keeps the row number set above.
                oPrivateRow = oRow.Clone()
                m_lvwD_ListviewPrivate.Items.Add(oPrivateRow)


                '1 row for each unique Line:
                Select Case cboD_ItemDisplayMode.SelectedIndex
                    ' Display mode 0 shows lines with something left to pick, 1 shows fully picked
                    ' lines and 2 shows all. A line picked beyond its qty (outstanding below 0)
                    ' appears only in mode 2, and any other index adds nothing to the visible
                    ' list.
                    Case 0
                        If l_QtyOutstanding > 0 Then lvwD_Listview.Items.Add(oRow)
                    Case 1
                        If l_QtyOutstanding = 0 Then lvwD_Listview.Items.Add(oRow)
                    Case 2
                        lvwD_Listview.Items.Add(oRow)
                End Select


            End While

            oDataReader.Close()

        Catch oExcept As Exception

            'If there is a network or database error, the exception will be caught here.
            Call modSound.Sound_Error()
            ' The message names the work order and adds the exception's own text.
            ErrorMsgBox("Work order " & txtH_WONo.Text & " could not be read in full. " & oExcept.Message, Me.Text)

        End Try


        m_tabDetail_Dirty = False


        HideWaitCursor()

        ' No row read means the procedure gave no status, so m_WOInfo's status is used; when both
        ' are empty, the work order is reported as unknown.
        If txtH_Status.Text = "" Then txtH_Status.Text = m_WOInfo.Status

        If txtH_Status.Text = "" Then
            InfoMsgBox("Work Order " & txtH_WONo.Text & " does not exist.", Me.Text)
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the rec_num values found for the SKU in txtTSK_SkuNo on the pallet in
    ''' txtTSK_PalletNo for the header client, in the order the reader gives them.
    ''' </summary>
    Private Function RF3_PICK_FIND_RECNUM_MATCHING_SKU() As ArrayList

        Dim oSQL As New SqlCommand
        Dim oDataReader As SqlDataReader = Nothing

        TestConnection(oSQL)

        ShowWaitCursor()

        With oSQL
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_find_recnum_matching_sku"

            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@pallet_no", txtTSK_PalletNo.Text))
            .Parameters.Add(New SqlParameter("@sku_no", txtTSK_SkuNo.Text))

        End With


        ' The list holds the raw field values as objects. It is empty both when nothing matches
        ' and when the read fails, because errors are swallowed, so callers can't tell the two
        ' apart.
        Dim aRecordList As New ArrayList

        Try
            oDataReader = oSQL.ExecuteReader()

            While oDataReader.Read()

                aRecordList.Add(oDataReader("rec_num"))

            End While

            oDataReader.Close()

        Catch oExcept As Exception

            'If there is a network or database error, the exception will be caught here.

        End Try

        HideWaitCursor()
        Return aRecordList

    End Function


    ''' <summary>
    ''' Fills both detail lists from rf3_pick_get_so_detail. This procedure gives no pallet,
    ''' location or task data, so those positions hold blanks.
    ''' </summary>
    Private Sub RF3_PICK_GET_SO_DETAIL()

        Dim oSQL As New SqlCommand

        Dim oDataReader As SqlDataReader = Nothing
        Dim oRow As ListViewItem
        Dim oPrivateRow As ListViewItem
        Dim i As Integer

        Dim l_QtyToPick As Double
        Dim l_QtyPicked As Double
        Dim l_QtyOutstanding As Double

        Dim l_LineRemark As String


        TestConnection(oSQL)

        ShowWaitCursor()

        With oSQL
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_get_so_detail"

            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))

        End With

        ' Here i counts only rows added to the visible list, so the shown numbers run without
        ' gaps.
        i = 0

        l_QtyToPick = 0
        l_QtyPicked = 0
        l_QtyOutstanding = 0

        l_LineRemark = ""


        lvwD_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()
        Try
            oDataReader = oSQL.ExecuteReader()

            While oDataReader.Read()


                oRow = New ListViewItem

                '1 row for each unique Line:
                With oRow

                    ' No Text is set before the clone is taken, so the private rows of a sales
                    ' order keep an empty Text, unlike those of a work order.
                    .SubItems.Add(oDataReader("item_no").ToString)

                    l_QtyToPick = Val(oDataReader("qty").ToString)
                    l_QtyPicked = Val(oDataReader("qty_picked").ToString)
                    l_QtyOutstanding = l_QtyToPick - l_QtyPicked


                    .SubItems.Add(l_QtyToPick.ToString)
                    .SubItems.Add(l_QtyPicked.ToString)
                    .SubItems.Add(l_QtyOutstanding.ToString)
                    .SubItems.Add(oDataReader("uom").ToString)
                    .SubItems.Add(oDataReader("grade").ToString)
                    .SubItems.Add(oDataReader("lot_no").ToString)
                    .SubItems.Add(oDataReader("batch_no").ToString)
                    ' The SO procedure names this column custom_lot, while the work order
                    ' procedure calls it custom_lot_no.
                    .SubItems.Add(oDataReader("custom_lot").ToString)
                    ' Blanks fill the pallet from, area and location positions.
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(oDataReader("item_description").ToString)
                    ' Blanks fill the rec_num, despatch station and pallet to positions.
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(oDataReader("item_size").ToString)
                    .SubItems.Add(oDataReader("item_color").ToString)
                    .SubItems.Add(oDataReader("item_class").ToString)
                    .SubItems.Add(oDataReader("supplier").ToString)
                    .SubItems.Add(oDataReader("owner").ToString)
                    ' origin_country fills the position that country_origin fills for work orders.
                    .SubItems.Add(oDataReader("origin_country").ToString)
                    .SubItems.Add(oDataReader("ppq_packing").ToString)
                    .SubItems.Add(oDataReader("ppq_qty").ToString)


                    .SubItems.Add(oDataReader("udf1").ToString)
                    .SubItems.Add(oDataReader("udf2").ToString)
                    .SubItems.Add(oDataReader("udf3").ToString)
                    .SubItems.Add(oDataReader("udf4").ToString)
                    .SubItems.Add(oDataReader("udf5").ToString)
                    .SubItems.Add(CStr(DBDate(oDataReader("expiry_date"))))
                    ' prod_date fills the mfg date position.
                    .SubItems.Add(CStr(DBDate(oDataReader("prod_date"))))
                    ' line_no sits in the task-activity index position, and the task and activity
                    ' numbers stay blank.
                    .SubItems.Add(oDataReader("line_no").ToString)
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(oDataReader("remarks").ToString)
                    ' The SO number comes from the header box because the procedure returns none,
                    ' and line_no is repeated as the SO line number.
                    .SubItems.Add(txtH_SONo.Text)
                    .SubItems.Add(oDataReader("line_no").ToString)
                    .SubItems.Add(oDataReader("so_udf1").ToString)
                    .SubItems.Add(oDataReader("so_udf2").ToString)
                    .SubItems.Add(oDataReader("so_udf3").ToString)
                    .SubItems.Add(oDataReader("so_udf4").ToString)
                    .SubItems.Add(oDataReader("so_udf5").ToString)
                    .SubItems.Add(oDataReader("so_udf6").ToString)
                    .SubItems.Add(oDataReader("so_udf7").ToString)
                    .SubItems.Add(oDataReader("so_udf8").ToString)
                    .SubItems.Add(oDataReader("so_udf9").ToString)
                    .SubItems.Add(oDataReader("so_udf10").ToString)
                    .SubItems.Add(oDataReader("sd_udf1").ToString)
                    .SubItems.Add(oDataReader("sd_udf2").ToString)
                    .SubItems.Add(oDataReader("sd_udf3").ToString)
                    .SubItems.Add(oDataReader("sd_udf4").ToString)
                    .SubItems.Add(oDataReader("sd_udf5").ToString)
                    .SubItems.Add(oDataReader("sd_udf6").ToString)
                    .SubItems.Add(oDataReader("sd_udf7").ToString)
                    .SubItems.Add(oDataReader("sd_udf8").ToString)
                    .SubItems.Add(oDataReader("sd_udf9").ToString)
                    .SubItems.Add(oDataReader("sd_udf10").ToString)
                    .SubItems.Add(oDataReader("receipt_no").ToString)
                    .SubItems.Add(oDataReader("serial_no_flag").ToString)
                    .SubItems.Add(oDataReader("sd_serial_no").ToString)

                End With


                oPrivateRow = New ListViewItem
                ' The clone is taken before the row number is set, so the private copy stays
                ' unnumbered.
                oPrivateRow = oRow.Clone()
                m_lvwD_ListviewPrivate.Items.Add(oPrivateRow)


                '1 row for each unique Line:
                Select Case cboD_ItemDisplayMode.SelectedIndex
                    ' Same filter as for work orders, but i and Text change only for rows that are
                    ' shown.
                    Case 0
                        If l_QtyOutstanding > 0 Then
                            i = i + 1
                            oRow.Text = CStr(i)
                            lvwD_Listview.Items.Add(oRow)
                        End If
                    Case 1
                        If l_QtyOutstanding = 0 Then
                            i = i + 1
                            oRow.Text = CStr(i)
                            lvwD_Listview.Items.Add(oRow)
                        End If
                    Case 2
                        i = i + 1
                        oRow.Text = CStr(i)
                        lvwD_Listview.Items.Add(oRow)
                End Select

            End While

            oDataReader.Close()

        Catch oExcept As Exception

            'If there is a network or database error, the exception will be caught here.
            Call modSound.Sound_Error()
            ErrorMsgBox("Sales order " & txtH_SONo.Text & " could not be read in full. " & oExcept.Message, Me.Text)

        End Try


        ' The detail tab is marked clean even when the read stopped on an error.
        m_tabDetail_Dirty = False

        HideWaitCursor()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Variant of RF3_PICK_GET_SO_DETAIL for one customisation code: its procedure gives pallet,
    ''' zone, location and rec_num per line, but no attribute, UDF, SO/SD UDF, receipt or serial
    ''' columns.
    ''' </summary>
    Private Sub RF3_PICK_GET_SO_DETAIL_beldavik()

        Dim oSQL As New SqlCommand

        Dim oDataReader As SqlDataReader = Nothing
        Dim oRow As ListViewItem
        Dim oPrivateRow As ListViewItem
        Dim i As Integer
        Dim l_Column As Integer

        Dim l_QtyToPick As Double
        Dim l_QtyPicked As Double
        Dim l_QtyOutstanding As Double

        Dim l_LineRemark As String


        TestConnection(oSQL)

        ShowWaitCursor()

        With oSQL
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_get_so_detail_beldavik"

            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))

        End With

        ' As in RF3_PICK_GET_SO_DETAIL, i counts only the rows shown.
        i = 0

        l_QtyToPick = 0
        l_QtyPicked = 0
        l_QtyOutstanding = 0

        l_LineRemark = ""


        lvwD_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()
        Try
            oDataReader = oSQL.ExecuteReader()

            While oDataReader.Read()


                oRow = New ListViewItem

                '1 row for each unique Line:
                With oRow

                    .SubItems.Add(oDataReader("item_no").ToString)

                    l_QtyToPick = Val(oDataReader("qty").ToString)
                    l_QtyPicked = Val(oDataReader("qty_picked").ToString)
                    l_QtyOutstanding = l_QtyToPick - l_QtyPicked


                    .SubItems.Add(l_QtyToPick.ToString)
                    .SubItems.Add(l_QtyPicked.ToString)
                    .SubItems.Add(l_QtyOutstanding.ToString)
                    .SubItems.Add(oDataReader("uom").ToString)
                    .SubItems.Add(oDataReader("grade").ToString)
                    .SubItems.Add(oDataReader("lot_no").ToString)
                    .SubItems.Add(oDataReader("batch_no").ToString)
                    .SubItems.Add(oDataReader("custom_lot").ToString)
                    ' zone and location fill the area and location positions of the work order
                    ' layout.
                    .SubItems.Add(oDataReader("pallet_no").ToString)
                    .SubItems.Add(oDataReader("zone").ToString)
                    .SubItems.Add(oDataReader("location").ToString)
                    .SubItems.Add(oDataReader("item_description").ToString)
                    .SubItems.Add(oDataReader("rec_num").ToString)

                    ' Column 15 is the first one after rec_num, which sits at subitem 14. Blanks
                    ' are added through D_LV_PH_UDF5 so that the date, line and remark columns below
                    ' land at the same positions as in the other layouts.
                    For l_Column = 15 To D_LV_PH_UDF5

                        .SubItems.Add("")

                    Next

                    ' No dates come back, so both date positions get 1 January 1900, turned to
                    ' text by CStr in the current culture.
                    .SubItems.Add(CStr(#1/1/1900#))
                    .SubItems.Add(CStr(#1/1/1900#))
                    ' line_no goes into the index position, with task and activity left blank, as
                    ' in RF3_PICK_GET_SO_DETAIL.
                    .SubItems.Add(oDataReader("line_no").ToString)
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(oDataReader("remarks").ToString)
                    .SubItems.Add(txtH_SONo.Text)
                    .SubItems.Add(oDataReader("line_no").ToString)
                    ' This procedure returns no SO/SD udf, receipt or serial columns, so blanks
                    ' fill them up to D_LV_SD_SERIAL_NO.
                    For l_Column = D_LV_SO_UDF1 To D_LV_SD_SERIAL_NO
                        .SubItems.Add("")
                    Next

                End With


                oPrivateRow = New ListViewItem
                ' The clone is taken before numbering, so the private copy has no row number.
                oPrivateRow = oRow.Clone()
                m_lvwD_ListviewPrivate.Items.Add(oPrivateRow)


                '1 row for each unique Line:
                Select Case cboD_ItemDisplayMode.SelectedIndex
                    Case 0
                        If l_QtyOutstanding > 0 Then
                            i = i + 1
                            oRow.Text = CStr(i)
                            lvwD_Listview.Items.Add(oRow)
                        End If
                    Case 1
                        If l_QtyOutstanding = 0 Then
                            i = i + 1
                            oRow.Text = CStr(i)
                            lvwD_Listview.Items.Add(oRow)
                        End If
                    Case 2
                        i = i + 1
                        oRow.Text = CStr(i)
                        lvwD_Listview.Items.Add(oRow)
                End Select

            End While

            oDataReader.Close()

        Catch oExcept As Exception

            'If there is a network or database error, the exception will be caught here.
            Call modSound.Sound_Error()
            ErrorMsgBox("Sales order " & txtH_SONo.Text & " could not be read in full. " & oExcept.Message, Me.Text)

        End Try


        ' The detail tab is marked clean whether or not the read completed.
        m_tabDetail_Dirty = False

        HideWaitCursor()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Loads the pack pallet choices of the current order into the quantity page and history page
    ''' combo boxes.
    ''' </summary>
    Private Sub RF3_PICK_GET_PACKING_PALLET()
        ' Purpose : to get packing pallet list
        Dim cmd As New SqlClient.SqlCommand
        Dim rs As SqlClient.SqlDataReader = Nothing

        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_pick_get_packing_pallet"
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@client", txtH_Client.Text))
        ' Under pick by SO, the sales order number is passed as @wo_no; @mode is always sent
        ' empty.
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@wo_no", CStr(IIf(rbH_PickBySO.Checked, txtH_SONo.Text, txtH_WONo.Text))))
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mode", ""))
        ' Both boxes are cleared and refilled with the same list; a read error is swallowed and
        ' leaves only the pallets read before it.
        cboTQ_PackPalletNo.Items.Clear()
        cboTHB_PackPalletNo.Items.Clear()
        Try
            rs = cmd.ExecuteReader()
            Do While rs.Read
                cboTQ_PackPalletNo.Items.Add(rs("pallet_no").ToString)
                cboTHB_PackPalletNo.Items.Add(rs("pallet_no").ToString)
            Loop
        Catch ex As Exception
        End Try
        If rs IsNot Nothing Then rs.Close()
        HideWaitCursor()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Every tab change goes through SwitchTabPage with False as the second argument, while
        ' btnD_Select_Click passes True.
        SwitchTabPage(TabControl1.SelectedIndex, False)

    End Sub

    Private Sub btnH_Get_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Get.Click
        GetRecord()
    End Sub

    Private Sub btnH_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Clear.Click
        ' After ClearAll the cursor goes to the work order box, whichever pick mode is set.
        ClearAll()
        SetFocusTextbox(txtH_WONo, False)

    End Sub

    Private Sub btnD_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Select.Click
        ' The line held in m_PickLinePrivate is copied field by field into m_PickLine, then
        ' m_PickLinePrivate is cleared below, so each selection is used once.
        With m_PickLine
            .Clear()
            .ItemNo = m_PickLinePrivate.ItemNo
            .ItemDescription = m_PickLinePrivate.ItemDescription
            ' TaskActivityNo is copied along with TaskNo and ActivityNo, and is later kept as
            ' m_Previous_TaskActivityNo.
            .TaskActivityNo = m_PickLinePrivate.TaskActivityNo
            .TaskNo = m_PickLinePrivate.TaskNo
            .ActivityNo = m_PickLinePrivate.ActivityNo
            .PalletNoFrom = m_PickLinePrivate.PalletNoFrom
            .ZoneFrom = m_PickLinePrivate.ZoneFrom
            .LocationFrom = m_PickLinePrivate.LocationFrom
            .QtyReq = m_PickLinePrivate.QtyReq
            .QtyPicked = m_PickLinePrivate.QtyPicked
            .QtyBal = m_PickLinePrivate.QtyBal
            .UOM = m_PickLinePrivate.UOM
            .PalletNoTo = m_PickLinePrivate.PalletNoTo
            .DespatchStation = m_PickLinePrivate.DespatchStation
            .Grade = m_PickLinePrivate.Grade
            .LotNo = m_PickLinePrivate.LotNo
            .BatchNo = m_PickLinePrivate.BatchNo
            .CustomLotNo = m_PickLinePrivate.CustomLotNo
            .RecNum = m_PickLinePrivate.RecNum
            .ItemSize = m_PickLinePrivate.ItemSize
            .ItemColor = m_PickLinePrivate.ItemColor
            .ItemClass = m_PickLinePrivate.ItemClass
            .Supplier = m_PickLinePrivate.Supplier
            .Owner = m_PickLinePrivate.Owner
            .CountryOrigin = m_PickLinePrivate.CountryOrigin
            .PPQPacking = m_PickLinePrivate.PPQPacking
            .PPQQty = m_PickLinePrivate.PPQQty
            .PH_UDF1 = m_PickLinePrivate.PH_UDF1
            .PH_UDF2 = m_PickLinePrivate.PH_UDF2
            .PH_UDF3 = m_PickLinePrivate.PH_UDF3
            .PH_UDF4 = m_PickLinePrivate.PH_UDF4
            .PH_UDF5 = m_PickLinePrivate.PH_UDF5
            .Remark = m_PickLinePrivate.Remark
            .ExpiryDate = m_PickLinePrivate.ExpiryDate
            .MfgDate = m_PickLinePrivate.MfgDate
            .SONo = m_PickLinePrivate.SONo
            .SOLineNo = m_PickLinePrivate.SOLineNo
        End With
        m_PickLinePrivate.Clear()

        ' Under this customisation code the attributes page opens at once, and none of the
        ' transaction or attribute fields below are filled.
        If m_ClientInfo.CustomisationCode = "BELDAVIK" Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabPageEnum.WO_Attributes, True)
        Else
            ' Client and ItemNo are reassigned only when one of them differs from the selected
            ' line, so choosing another line of the same item leaves m_ProductInfo untouched.
            If (m_ProductInfo.Client <> txtH_Client.Text) Or (m_ProductInfo.ItemNo <> m_PickLine.ItemNo) Then
                m_ProductInfo.Client = txtH_Client.Text
                m_ProductInfo.ItemNo = m_PickLine.ItemNo
            End If

            ' An ITEMQTY or SKU choice already made carries over to the next line; otherwise the
            ' client's DefaultTrxMethod decides. For example, tab ITEMSERIAL with default SKU
            ' gives SKU, and a blank or unknown default gives ITEMQTY.
            If m_SelectedTrxTab <> TrxStateEnum.ITEMQTY Then
                If m_SelectedTrxTab <> TrxStateEnum.SKU Then
                    If m_ClientInfo.DefaultTrxMethod = "SKU" Then
                        m_SelectedTrxTab = TrxStateEnum.SKU
                    ElseIf m_ClientInfo.DefaultTrxMethod = "ITEMSERIAL" Then
                        m_SelectedTrxTab = TrxStateEnum.ITEMSERIAL
                    Else
                        m_SelectedTrxTab = TrxStateEnum.ITEMQTY
                    End If
                End If
            End If

            With m_PickLine
                Select Case m_SelectedTrxTab
                    Case TrxStateEnum.SKU
                        ' Only this branch sets m_Location; the other branch leaves it as it was,
                        ' and both copy it into m_PickingLocation below.
                        txtTSK_PalletNo.Text = .PalletNoFrom
                        txtTSK_Location.Text = .LocationFrom
                        txtTSK_WOZoneFrom.Text = .ZoneFrom
                        m_Location = .LocationFrom

                        ' A pack pallet already chosen carries over to the next line; the line's
                        ' PalletNoTo is used only when the box is empty.
                        If cboTSK_PackPalletNo.Text = "" Then
                            cboTSK_PackPalletNo.Text = .PalletNoTo
                        End If

                    Case Else
                        ' As on the SKU page, the line's PalletNoTo goes in only when no pack
                        ' pallet is chosen yet.
                        If cboTQ_PackPalletNo.Text = "" Then
                            cboTQ_PackPalletNo.Text = .PalletNoTo
                        End If
                        ' The quantity page shows the line's source pallet, location and zone next
                        ' to the pack pallet.
                        txtTQ_WOPalletFrom.Text = .PalletNoFrom
                        txtTQ_WOLocationFrom.Text = .LocationFrom
                        txtTQ_WOZoneFrom.Text = .ZoneFrom

                        ' Only a serial flag starting with Y, T or R shows the item number on the
                        ' serial tab. Any other flag, an empty one too, shows "-".
                        If Mid(m_ProductInfo.SerialNoFlag, 1, 1) <> "" AndAlso InStr("YTR", Mid(m_ProductInfo.SerialNoFlag, 1, 1)) > 0 Then
                            lblTS_ItemNo.Text = m_ProductInfo.ItemNo
                        Else
                            lblTS_ItemNo.Text = "-"
                        End If
                End Select

                ' The warehouse always comes from the user profile; the location is whatever
                ' m_Location holds at this point.
                m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                m_PickingLocation.Location = m_Location

                ' The attribute pages show the selected line's values. The UDF and remark boxes
                ' must be filled before RefreshAcknowledgementCheckboxes reads them.
                txtA1_LotNo.Text = .LotNo

                txtA1_BatchNo.Text = .BatchNo
                txtA1_ExpiryDate.DateValue = .ExpiryDate
                txtA1_MfgDate.DateValue = .MfgDate
                txtA1_ItemClass.Text = .ItemClass
                txtA1_ItemColor.Text = .ItemColor
                txtA1_ItemSize.Text = .ItemSize
                txtA1_CountryOrigin.Text = .CountryOrigin

                txtA2_Owner.Text = .Owner
                txtA1_CustomLotNo.Text = .CustomLotNo
                txtA3_UDF1.Text = .PH_UDF1
                txtA3_UDF2.Text = .PH_UDF2
                txtA3_UDF3.Text = .PH_UDF3
                txtA3_UDF4.Text = .PH_UDF4
                txtA3_UDF5.Text = .PH_UDF5
                txtA4_LineRemark.Text = .Remark

                'check if orders belongs to same activity type
                m_Previous_TaskActivityNo = .TaskActivityNo

            End With

            ' Must come after the fields are filled, because pages 3 and 4 decide by the text just
            ' set.
            RefreshAcknowledgementCheckboxes()


            ' The page being left is remembered before switching.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            If m_SelectedTrxTab = TrxStateEnum.SKU Then
                SwitchTabPage(TabPageEnum.Task_SKU, True)
                ' Focus goes to the pack pallet first, then to the first empty field in scan
                ' order: location, pallet, SKU. If all are filled, focus does not
                ' move.
                If cboTSK_PackPalletNo.Text = "" Then
                    cboTSK_PackPalletNo.Focus()
                Else
                    If txtTSK_Location.Text = "" Then
                        SetFocusTextbox(txtTSK_Location, False)
                    ElseIf txtTSK_PalletNo.Text = "" Then
                        SetFocusTextbox(txtTSK_PalletNo, False)
                    ElseIf txtTSK_SkuNo.Text = "" Then
                        SetFocusTextbox(txtTSK_SkuNo, False)
                    End If
                End If
            Else
                ' On the quantity page, focus moves only when the pack pallet is empty; otherwise
                ' it stays where it was.
                SwitchTabPage(TabPageEnum.Task_Qty, True)
                If cboTQ_PackPalletNo.Text = "" Then
                    cboTQ_PackPalletNo.Focus()
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Shows the acknowledge box of each attribute page that has something to acknowledge for the
    ''' current line, and hides the others.
    ''' </summary>
    Private Sub RefreshAcknowledgementCheckboxes()

        'turn off acknowledge checkbox for empty fields
        If m_ProductInfo.BatchNoFlag = "Y" Or _
        m_ProductInfo.LotNoFlag = "Y" Or _
        m_ProductInfo.ExpiryDateFlag = "Y" Or _
        m_ProductInfo.MfgDateFlag = "Y" Or _
        m_ProductInfo.ItemSizeFlag = "Y" Or _
        m_ProductInfo.ItemColorFlag = "Y" Or _
        m_ProductInfo.ItemClassFlag = "Y" Or _
        m_ProductInfo.CountryOriginFlag = "Y" Then
            ' Page 1 is decided by the product flags, not by what the boxes hold: any of the eight
            ' flags set to Y shows the box, even when every field on the page is empty.
            ShowAcknowledgeCheckbox(chkA1_Acknowledge)
        Else
            chkA1_Acknowledge.Visible = False
        End If

        ' Page 2 likewise follows the five product flags for catch weight, dimensions,
        ' non-standard pack, supplier and owner.
        If m_ProductInfo.CatchWeightFlag = "Y" Or _
        m_ProductInfo.DimensionsFlag = "Y" Or _
        m_ProductInfo.NonStandardPackFlag = "Y" Or _
        m_ProductInfo.SupplierFlag = "Y" Or _
        m_ProductInfo.OwnerFlag = "Y" Then
            ShowAcknowledgeCheckbox(chkA2_Acknowledge)
        Else
            chkA2_Acknowledge.Visible = False
        End If

        ' Page 3 shows its box when any of the five UDF boxes holds text, whatever the product
        ' flags say.
        If txtA3_UDF1.Text <> "" Or txtA3_UDF2.Text <> "" Or txtA3_UDF3.Text <> "" Or _
            txtA3_UDF4.Text <> "" Or txtA3_UDF5.Text <> "" Then
            ShowAcknowledgeCheckbox(chkA3_Acknowledge)
        Else
            chkA3_Acknowledge.Visible = False
        End If

        ' Page 4 shows its box only for a non-empty line remark.
        If txtA4_LineRemark.Text <> "" Then
            ShowAcknowledgeCheckbox(chkA4_Acknowledge)
        Else
            chkA4_Acknowledge.Visible = False
        End If

    End Sub
End Class
