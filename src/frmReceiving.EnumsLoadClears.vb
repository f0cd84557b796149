Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Tab and mode enumerations"

    ''' <summary>
    ''' Tab indexes and these values are used interchangeably (see SwitchTabPage), so each member
    ''' takes the value of the TAB_ constant for its page. Pages above ExternalLocate are not pages
    ''' of this form: SwitchTabPage sends them back to the previous page.
    ''' </summary>
    Private Enum EnumTabSubFunction As Integer
        ''' <summary>
        ''' Header through ExternalLocate reuse the page constants, so a tab index cast to this
        ''' enum, or an enum value used as a tab index, is the same number; for example Detail and
        ''' TAB_ASN_DETAILS are one value, and a change to a TAB_ constant moves its member with it.
        ''' </summary>
        Header = TAB_HEADER
        Detail = TAB_ASN_DETAILS
        Pallet = TAB_TRX
        PO_View = TAB_PO_DETAIL
        PO_SelectSKU = TAB_PO_LIST
        QtyTypeNew = TAB_TRX_QTY
        QtyType_SKUs = TAB_TRX_SKU
        QtyTaskEntry = TAB_TRX_SERIAL
        QtyType_PPQ = TAB_TRX_PPQ_CTN
        PalletBeldaVik = TAB_TRX_BELDAVIK
        ExitReprint = TAB_OTHERS_BELDAVIK
        ExternalLocate = TAB_LAST
        ''' <summary>
        ''' The six members after ExternalLocate count up from TAB_LAST in steps of one, from
        ''' PackOutData at TAB_LAST + 1 to ExitPallet at TAB_LAST + 6; if TAB_LAST were 11 they
        ''' would run 12 to 17. They therefore sit above every value that the members up to
        ''' ExternalLocate take.
        ''' </summary>
        PackOutData = TAB_LAST + 1
        PackOutPallet = TAB_LAST + 2
        PO_ViewCarton = TAB_LAST + 3
        PO_ViewSKU = TAB_LAST + 4
        PO_SelectPalletNo = TAB_LAST + 5
        ExitPallet = TAB_LAST + 6
    End Enum

    ''' <summary>
    ''' Each member takes the value of its TAB_ constant. T_Qty shares TAB_TRX_QTY with
    ''' EnumTabSubFunction.QtyTypeNew and TABEnum.P05, so all three name the same page.
    ''' </summary>
    Private Enum TabNum As Integer
        H = TAB_HEADER
        A1 = TAB_ATTRIBUTE1
        A2 = TAB_ATTRIBUTE2
        T_Qty = TAB_TRX_QTY
    End Enum

    ''' <summary>
    ''' P05 is the quantity page that holds the pallet, item, grade and UOM the serial page uses.
    ''' </summary>
    Private Enum TABEnum As Integer
        P05 = TAB_TRX_QTY
    End Enum

    ''' <summary>
    ''' Positions in the action-mode combos; Add is the first entry.
    ''' </summary>
    Private Enum ActionEnum As Integer
        ''' <summary>
        ''' A SelectedIndex of 0 in an action-mode combo therefore equals ActionEnum.Add.
        ''' </summary>
        Add = 0
    End Enum

    ''' <summary>
    ''' States of m_ASNLineNo_Matched next to those MatchReceiptASNLine sets (1, 0, -1, -2, -3).
    ''' </summary>
    Private Enum MatchReturnCodeEnum As Integer
        ''' <summary>
        ''' -4 carries on the negative run below -3, so it cannot be mistaken for any of the codes
        ''' MatchReceiptASNLine sets.
        ''' </summary>
        ExcessQtyAlreadyReceived = -4
    End Enum

    ''' <summary>
    ''' Clear leaves the pallet's carton, serial and item lists unloaded.
    ''' </summary>
    Private Enum EnumPalletInfoProcessingMode As Integer
        Clear = clsPalletInfo.ListProcessingModes.None
    End Enum

#End Region

#Region "Form events"

    ''' <summary>
    ''' Load builds the member objects, reads the label settings, clears every page and validates
    ''' the client, all before the first page is shown. The wait cursor is shown only while the
    ''' objects are built and the pages are cleared.
    ''' </summary>
    Private Sub frmReceiving_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowWaitCursor()
        ' Each info object is created with blank keys here, so none of these fields is Nothing
        ' when ClearAll, the client check or any later handler of this form reads them.
        m_ReceiptHeader = New clsReceiptHeader("", "")
        m_PalletInfo = New clsPalletInfo("")
        m_ProductInfo = New clsProductInfo("", "", 15)
        m_ReceiptASNLineProductInfo = New clsProductInfo("", "", 15)
        m_SKUInfo = New clsSkuInfo("", "")
        m_ClientInfo = New clsClientInfo()
        m_CartonASNInfo = New clsCartonASNInfo("", "")
        m_SOHeader = New clsSOHeader("", "")
        m_ReceiptASNLine = New clsReceiptASNLineConsol
        m_CartonInfo = New clsCartonInfo("", "", "")
        m_SerialInfo = New clsSerialInfo("", "")

        InitFormSize(Me)
        InitMainMenu1(MainMenu1, PanelA, PanelB)
        ' Only the client and receipt boxes follow the device's EscCodeEnabled setting.
        txtH_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtH_ReceiptNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        InitListView()
        InitTabCaptions()
        Init_cboH_ReceiptType()

        ' Retrieve the Print option from SYSCONFIG
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        ' Pallet label rule: "OFF" gives a blank name, "ALT" reads the ALT setting as it stands,
        ' and any other mode, including a blank one, reads the STD setting. Only the STD branch
        ' falls back to the built-in report name when its setting is blank, so an empty ALT
        ' setting also leaves the name blank.
        If m_PalletLabelMode = "OFF" Then
            m_PalletLabelName = ""
        ElseIf m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL"
        End If
        ' The carton label name follows the same three-way rule as the pallet label: OFF, ALT, or
        ' STD with its own built-in fallback.
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        If m_CartonLabelMode = "OFF" Then
            m_CartonLabelName = ""
        ElseIf m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
        End If

        ' ClearAll runs before the client check. ClearHeaderPage leaves txtH_Client alone, so
        ' whatever the client check puts there survives the clearing.
        ClearAll()
        Process_frm_Load_ClientValidation(txtH_Client, m_ClientInfo)
        HideWaitCursor()

        ' The current-page field is set to the header before SwitchTabPage runs, so the switch
        ' starts with the header already recorded as the current page.
        m_CurrentTabControlPage = TAB_HEADER
        SwitchTabPage(TAB_HEADER, True)
        ' Focus goes to the client box only if the client check left it blank; otherwise the user
        ' can scan a receipt number straight away.
        If txtH_Client.Text = "" Then
            SetFocusTextbox(txtH_Client, False)
        Else
            SetFocusTextbox(txtH_ReceiptNo, False)
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' The left key does what SwitchTabPage named it for the current page.
        Select Case m_CurrentTabControlPage
            Case TAB_HEADER
                ' ClearAll keeps the client, so focus moves to the receipt number for the next
                ' receipt of the same client.
                ClearAll()
                SetFocusTextbox(txtH_ReceiptNo, False)
            Case TAB_ASN_DETAILS
                ' This takes the same ASN or non-ASN branch as the Refresh button.
                btnD_Refresh_Click(sender, e)
            Case TAB_TRX_QTY
                ' The first press clears the item and its attributes but keeps the pallet. A
                ' second press, made once the item is blank, also clears the pallet; see
                ' ClearFields_TQ.
                ClearFields_TQ()
            Case TAB_TRX_PPQ_CTN
                ClearFields_TPC()
            Case TAB_TRX_BELDAVIK
                ' Unlike the quantity page, this key never clears the HB pallet. It clears only
                ' the carton, item and attribute fields; a pallet is dropped when it is closed.
                ClearTrxHBPage(False)
                ClearAttr1Page()
                ClearAttr2Page()
                ClearAttr3Page()
                ClearAttr4Page()
                If cboTHB_PalletNo.Text = "" Then cboTHB_PalletNo.Focus() Else SetFocusTextbox(txtTHB_CartonNo, False)
            ' On the PO detail page the key blanks only the item, grade, lot, batch and expiry
            ' boxes. Any other state on that page is left as it is.
            Case TAB_PO_DETAIL
                txtP_ItemNo.Text = ""
                txtP_Grade.Text = ""
                txtP_LotNo.Text = ""
                txtP_BatchNo.Text = ""
                txtP_ExpiryDate.Text = ""
            ' These three pages have no clearing of their own here; the key returns to the header
            ' instead.
            Case TAB_TRX_SKU, TAB_TRX_SERIAL, TAB_PO_LIST
                SwitchTabPage(TAB_HEADER, True)
        End Select
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' On the header the right key fetches the receipt; on any other page it goes back to
        ' m_PreviousTabControlPage.
        If m_CurrentTabControlPage = TAB_HEADER Then
            GetReceiptRecord()
        Else
            SwitchTabPage(m_PreviousTabControlPage, True)
        End If
    End Sub

#End Region

#Region "Header"

    Private Sub btnH_Client_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Client.Click
        ' The name of the button that opened the popup is stored before the popup opens.
        ' btnTQ_ItemNo_Click shows this name is also read to tell apart the two buttons sharing
        ' one handler.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_ReceiptNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub btnH_ReceiptNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_ReceiptNo.Click
        ' If the client fails validation, the handler exits before any name is stored or popup
        ' opened, so receipts are listed only for a validated client.
        If Not Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, Me) Then Exit Sub
        m_LastActiveControlName = CType(sender, Button).Name
        ' The receipt box's current text goes to the popup as the starting value. The doc ref
        ' button passes "" in this place instead.
        g_frmPopup.PopupOpenReceipts(Me, txtH_ReceiptNo, txtH_Client.Text, txtH_ReceiptNo.Text, "NORMAL")
    End Sub

    ''' <summary>
    ''' The receipt list carries the receipt, PO and doc ref numbers; Activated takes all three.
    ''' </summary>
    Private Sub btnH_DocRefNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_DocRefNo.Click
        If Not Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, Me) Then Exit Sub
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenReceipts(Me, txtH_DocRefNo, txtH_Client.Text, "", "NORMAL")
    End Sub

    Private Sub btnH_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Get.Click
        GetReceiptRecord()
    End Sub

    Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_Client.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' ProcessText2 runs on the scanned text before the client is looked up.
            ProcessText2(txtH_Client)
            Process_txtClient_KeyUp_Event(txtH_Client, txtH_ReceiptNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtH_ReceiptNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_ReceiptNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtH_ReceiptNo)
            ' Enter on a blank receipt number does nothing.
            If txtH_ReceiptNo.Text <> "" Then GetReceiptRecord()
        End If
    End Sub

    ''' <summary>
    ''' Clears every page with the pallet flags set. It then empties the four open-pallet combos and
    ''' refreshes their count labels. Finally it marks the detail page for reloading.
    ''' </summary>
    Private Sub ClearAll()
        ClearHeaderPage()
        ClearDetailPage()
        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()
        ClearTrxQtyPage(True)
        ClearTrxSKUPage(True)
        ClearTrxPPQCTNPage(True)
        ClearTrxSerialPage()
        ClearTrxHBPage(True)
        ' The ClearTrx calls above blank only each combo's text and selection. The lists of open
        ' pallets are emptied here.
        cboTQ_PalletNo.Items.Clear()
        cboTSK_PalletNo.Items.Clear()
        cboTPC_PalletNo.Items.Clear()
        cboTHB_PalletNo.Items.Clear()
        ' These refreshes come after the combos are emptied, so each count label shows blank
        ' rather than a stale count.
        TQ_RefreshUnclosePallets()
        TSK_RefreshUnclosePallets()
        TPC_RefreshUnclosePallets()
        THB_RefreshUnclosePallets()
        ' Set to True so the detail page counts as stale; D_Refresh and D_Refresh_ASN are the
        ' places that reset it to False.
        m_btabDetail_Dirty = True
    End Sub

    ''' <summary>
    ''' The client stays, so the next receipt can be taken for the same client.
    ''' </summary>
    Private Sub ClearHeaderPage()
        txtH_ReceiptNo.Text = ""
        txtH_PONo.Text = ""
        txtH_DocRefNo.Text = ""
        txtH_Status.Text = ""
        txtH_Supplier.Text = ""
        txtH_Remark.Text = ""
        lblH_ASN.Text = ""
        ' The shipment fields of the S1 and S2 pages belong to the receipt, so they are cleared
        ' along with the header.
        txtS1_ShipmentNo.Text = ""
        txtS1_ETADate.Text = ""
        txtS1_ShippingMode.Text = ""
        txtS1_Carrier.Text = ""
        txtS1_Trucker.Text = ""
        txtS1_VehicleNo.Text = ""
        txtS1_VesselNo.Text = ""
        txtS1_ContainerNo.Text = ""
        txtS1_Supplier.Text = ""
        txtS2_AWBNo.Text = ""
        txtS2_HAWBNo.Text = ""
        txtS2_BOLNo.Text = ""
        txtS2_RcWarehouse.Text = ""
        txtS2_RcCheckinStation.Text = ""
    End Sub

#End Region

#Region "Details"

    Private Sub ClearDetailPage()
        lvwD_Listview.Items.Clear()
        txtD_ItemNo.Text = ""
        txtD_ItemDescription.Text = ""
        txtD_QtyReq.Text = ""
        txtD_QtyRcvd.Text = ""
        txtD_QtyBal.Text = ""
        lblD_UOM.Text = ""
    End Sub

    Private Sub btnD_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Refresh.Click
        ' Only an ASNFlag of exactly "Y" skips reloading the pallets. Any other value, including
        ' blank, reloads both the lines and the open pallets.
        If m_ReceiptHeader.ASNFlag = "Y" Then
            D_Refresh_ASN()
        Else
            D_Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the detail lines and the receipt's open pallets.
    ''' </summary>
    Private Sub D_Refresh()
        ClearDetailPage()
        RF3_RECEIPT_GET_ASN_ITEM_QTY()
        RF3_RECEIPT_GET_RECEIPT_PALLET()
        ' Clearing the flag records that the detail page matches the database as of this refresh.
        m_btabDetail_Dirty = False
    End Sub

    ''' <summary>
    ''' Reloads only the ASN lines, so the balances used for matching are current.
    ''' </summary>
    Private Sub D_Refresh_ASN()
        ClearDetailPage()
        RF3_RECEIPT_GET_ASN_ITEM_QTY()
        m_btabDetail_Dirty = False
    End Sub

    ''' <summary>
    ''' Fills lvwD_Listview in the D_LV_ column order, filtered by the display mode: outstanding
    ''' (ASN receipts), received, or all lines.
    ''' </summary>
    Private Sub RF3_RECEIPT_GET_ASN_ITEM_QTY()
        Dim objItem As ListViewItem
        Dim sCommand As New SqlCommand
        Dim drReceive As SqlDataReader = Nothing
        Dim sMode As String = ""
        Dim i As Integer = 0

        TestConnection(sCommand)
        ShowWaitCursor()
        sCommand.CommandType = CommandType.StoredProcedure
        sCommand.CommandText = "rf3_receipt_get_asn_item_qty"
        sCommand.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        sCommand.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        ' Display-mode index 0 sends "O" and index 1 sends "R". Any other index, including -1 when
        ' nothing is selected, sends "" and lists all lines.
        Select Case cboD_ItemDisplayMode.SelectedIndex
            Case 0 'Outstanding Only
                sMode = "O"
            Case 1 'Received Only
                sMode = "R"
            Case Else 'All
                sMode = ""
        End Select
        sCommand.Parameters.Add(New SqlParameter("@mode", sMode))
        sCommand.Parameters.Add(New SqlParameter("@attr", "*"))

        lvwD_Listview.Items.Clear()
        Try
            drReceive = sCommand.ExecuteReader
            Do While drReceive.Read
                objItem = New ListViewItem
                With objItem
                    ' The first column holds the zero-based row counter i, not a database value,
                    ' so the first line shows "0", the next "1", and so on.
                    .Text = CStr(i)
                    .SubItems.Add(drReceive("item_no").ToString)                     'D_LV_ITEM_NO
                    ' Quantities go through DBDouble and then back to text.
                    ' lvwD_Listview_SelectedIndexChanged turns them into numbers again with CDbl2.
                    .SubItems.Add(CStr(DBDouble(drReceive("qty_requested"))))       'D_LV_QTY_REQ
                    .SubItems.Add(CStr(DBDouble(drReceive("qty_received"))))        'D_LV_QTY_RCVD
                    .SubItems.Add(CStr(DBDouble(drReceive("qty_outstanding"))))     'D_LV_QTY_BAL
                    .SubItems.Add(drReceive("uom").ToString)                         'D_LV_UOM
                    .SubItems.Add(drReceive("grade").ToString)                       'D_LV_GRADE
                    .SubItems.Add(drReceive("lot_no").ToString)                      'D_LV_LOT_NO
                    .SubItems.Add(drReceive("batch_no").ToString)                    'D_LV_BATCH_NO
                    .SubItems.Add(drReceive("item_description").ToString)            'D_LV_ITEM_DESC
                    .SubItems.Add(drReceive("item_size").ToString)                   'D_LV_ITEM_SIZE
                    .SubItems.Add(drReceive("item_color").ToString)                  'D_LV_ITEM_COLOR
                    .SubItems.Add(drReceive("item_class").ToString)                  'D_LV_ITEM_CLASS
                    .SubItems.Add(drReceive("supplier").ToString)                    'D_LV_SUPPLIER
                    .SubItems.Add(drReceive("owner").ToString)                       'D_LV_OWNER
                    .SubItems.Add(drReceive("country_origin").ToString)              'D_LV_COUNTRY_ORIGIN
                    .SubItems.Add(drReceive("ppq_packing").ToString)                 'D_LV_PPQ_PACKING
                    .SubItems.Add(CStr(DBDouble(drReceive("ppq_qty"))))             'D_LV_PPQ_QTY
                    .SubItems.Add(drReceive("remark").ToString)                      'D_LV_REMARKS
                    .SubItems.Add(drReceive("udf1").ToString)                        'D_LV_UDF1
                    ' udf1 to udf5 are read by name directly. udf6 to udf10 go through ReaderText
                    ' because the result may not contain them.
                    .SubItems.Add(drReceive("udf2").ToString)
                    .SubItems.Add(drReceive("udf3").ToString)
                    .SubItems.Add(drReceive("udf4").ToString)
                    .SubItems.Add(drReceive("udf5").ToString)
                    .SubItems.Add(ReaderText(drReceive, "udf6"))
                    .SubItems.Add(ReaderText(drReceive, "udf7"))
                    .SubItems.Add(ReaderText(drReceive, "udf8"))
                    .SubItems.Add(ReaderText(drReceive, "udf9"))
                    .SubItems.Add(ReaderText(drReceive, "udf10"))                   'D_LV_UDF10
                    ' Dates are written in the user's DateFormat.
                    ' lvwD_Listview_SelectedIndexChanged parses them back with DBDateFromText and
                    ' the same format, so the two must keep using one format.
                    .SubItems.Add(TextDate(drReceive("expiry_date"), g_UserProfile.DateFormat))  'D_LV_EXPIRY_DATE
                    .SubItems.Add(TextDate(drReceive("prod_date"), g_UserProfile.DateFormat))    'D_LV_MFG_DATE
                End With
                lvwD_Listview.Items.Add(objItem)
                i = i + 1
            Loop
        Catch ex As Exception
        End Try
        ' The reader is closed after the Try, whether or not reading finished. It stays Nothing if
        ' ExecuteReader itself threw, hence the check.
        If drReceive IsNot Nothing Then drReceive.Close()
        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' UDF6 to UDF10 are not in every result; a missing column reads as "".
    ''' </summary>
    Private Function ReaderText(ByVal InReader As SqlDataReader, ByVal InColumn As String) As String
        ' Each column name is compared without regard to case, so a column named "UDF6" matches
        ' "udf6", and the first match wins. Looking up a missing name through the reader's indexer
        ' would throw IndexOutOfRangeException. This scan returns "" instead.
        For i As Integer = 0 To InReader.FieldCount - 1
            If String.Compare(InReader.GetName(i), InColumn, True) = 0 Then Return InReader(i).ToString
        Next
        Return ""
    End Function

    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        ' Every selected row overwrites the same boxes and the same m_ReceiptASNLine, so with
        ' several rows selected the last one in SelectedIndices wins. With no row selected,
        ' nothing changes.
        For Each i As Integer In lvwD_Listview.SelectedIndices
            txtD_ItemNo.Text = lvwD_Listview.Items(i).SubItems(D_LV_ITEM_NO).Text
            txtD_ItemDescription.Text = lvwD_Listview.Items(i).SubItems(D_LV_ITEM_DESCRIPTION).Text
            txtD_QtyReq.Text = lvwD_Listview.Items(i).SubItems(D_LV_QTY_REQ).Text
            txtD_QtyRcvd.Text = lvwD_Listview.Items(i).SubItems(D_LV_QTY_RCVD).Text
            txtD_QtyBal.Text = lvwD_Listview.Items(i).SubItems(D_LV_QTY_BAL).Text
            lblD_UOM.Text = lvwD_Listview.Items(i).SubItems(D_LV_UOM).Text
            ' The selected row is the ASN line btnD_Select takes.
            With lvwD_Listview.Items(i)
                ' The fields are taken from the row by the D_LV_ column constants. Those constants
                ' must match the order in which RF3_RECEIPT_GET_ASN_ITEM_QTY adds the subitems, or
                ' values land in the wrong properties.
                m_ReceiptASNLine.ItemNo = .SubItems(D_LV_ITEM_NO).Text
                m_ReceiptASNLine.ItemDescription = .SubItems(D_LV_ITEM_DESCRIPTION).Text
                ' Quantities are parsed back to numbers with CDbl2 from the text the list shows.
                m_ReceiptASNLine.QtyReq = CDbl2(.SubItems(D_LV_QTY_REQ).Text)
                m_ReceiptASNLine.QtyRcvd = CDbl2(.SubItems(D_LV_QTY_RCVD).Text)
                m_ReceiptASNLine.QtyBal = CDbl2(.SubItems(D_LV_QTY_BAL).Text)
                m_ReceiptASNLine.UOM = .SubItems(D_LV_UOM).Text
                m_ReceiptASNLine.Grade = .SubItems(D_LV_GRADE).Text
                m_ReceiptASNLine.LotNo = .SubItems(D_LV_LOT_NO).Text
                m_ReceiptASNLine.BatchNo = .SubItems(D_LV_BATCH_NO).Text
                m_ReceiptASNLine.ItemSize = .SubItems(D_LV_ITEM_SIZE).Text
                m_ReceiptASNLine.ItemColor = .SubItems(D_LV_ITEM_COLOR).Text
                m_ReceiptASNLine.ItemClass = .SubItems(D_LV_ITEM_CLASS).Text
                m_ReceiptASNLine.Supplier = .SubItems(D_LV_SUPPLIER).Text
                m_ReceiptASNLine.Owner = .SubItems(D_LV_OWNER).Text
                m_ReceiptASNLine.CountryOrigin = .SubItems(D_LV_COUNTRY_ORIGIN).Text
                m_ReceiptASNLine.PPQPacking = .SubItems(D_LV_PPQ_PACKING).Text
                m_ReceiptASNLine.PPQQty = CDbl2(.SubItems(D_LV_PPQ_QTY).Text)
                m_ReceiptASNLine.Remarks = .SubItems(D_LV_REMARKS).Text
                m_ReceiptASNLine.UDF1 = .SubItems(D_LV_UDF1).Text
                m_ReceiptASNLine.UDF2 = .SubItems(D_LV_UDF2).Text
                m_ReceiptASNLine.UDF3 = .SubItems(D_LV_UDF3).Text
                m_ReceiptASNLine.UDF4 = .SubItems(D_LV_UDF4).Text
                m_ReceiptASNLine.UDF5 = .SubItems(D_LV_UDF5).Text
                m_ReceiptASNLine.UDF6 = .SubItems(D_LV_UDF6).Text
                m_ReceiptASNLine.UDF7 = .SubItems(D_LV_UDF7).Text
                m_ReceiptASNLine.UDF8 = .SubItems(D_LV_UDF8).Text
                m_ReceiptASNLine.UDF9 = .SubItems(D_LV_UDF9).Text
                m_ReceiptASNLine.UDF10 = .SubItems(D_LV_UDF10).Text
                ' Dates are parsed back with the user's DateFormat, the same format TextDate used
                ' to write them.
                m_ReceiptASNLine.ExpiryDate = DBDateFromText(.SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat)
                m_ReceiptASNLine.MfgDate = DBDateFromText(.SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Columns as InitListView sets them: #, item, req, rcvd, bal, UOM, batch, description.
    ''' </summary>
    Private Sub lvwP_Listview_old_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwP_Listview_old.SelectedIndexChanged
        For Each i As Integer In lvwP_Listview_old.SelectedIndices
            ' Columns 1 to 6 are read by fixed position. Column 7, the description, is not copied
            ' to any box.
            txtP_ItemNo.Text = lvwP_Listview_old.Items(i).SubItems(1).Text
            txtP_QtyReq_old.Text = lvwP_Listview_old.Items(i).SubItems(2).Text
            txtP_QtyRcvd_old.Text = lvwP_Listview_old.Items(i).SubItems(3).Text
            txtP_QtyBal_old.Text = lvwP_Listview_old.Items(i).SubItems(4).Text
            lblP_UOM.Text = lvwP_Listview_old.Items(i).SubItems(5).Text
            txtP_BatchNo.Text = lvwP_Listview_old.Items(i).SubItems(6).Text
        Next
    End Sub

#End Region

#Region "Attributes"

    Private Sub ClearAttr1Page()
        txtA1_BatchNo.Text = ""
        txtA1_LotNo.Text = ""
        txtA1_ExpiryDate.Text = ""
        txtA1_MfgDate.Text = ""
        txtA1_ItemSize.Text = ""
        txtA1_ItemColor.Text = ""
        txtA1_ItemClass.Text = ""
        txtA1_CountryOrigin.Text = ""
        txtA2_Owner.Text = ""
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
    End Sub

    ''' <summary>
    ''' User fields are kept while their page's Keep Values box is checked.
    ''' </summary>
    Private Sub ClearAttr3Page()
        ' The two Keep Values boxes act on their own, so UDF1 to UDF5 can be kept while UDF6 to
        ' UDF10 are cleared, or the other way round.
        If Not chkA3_KeepValues.Checked Then
            txtA3_UDF1.Text = ""
            txtA3_UDF2.Text = ""
            txtA3_UDF3.Text = ""
            txtA3_UDF4.Text = ""
            txtA3_UDF5.Text = ""
        End If
        If Not chkA3a_KeepValues.Checked Then
            txtA3a_UDF6.Text = ""
            txtA3a_UDF7.Text = ""
            txtA3a_UDF8.Text = ""
            txtA3a_UDF9.Text = ""
            txtA3a_UDF10.Text = ""
        End If
    End Sub

    Private Sub ClearAttr4Page()
        txtA4_LineRemark.Text = ""
    End Sub

#End Region

#Region "Transaction pages"

    ''' <summary>
    ''' True also clears the pallet and its location, for a new pallet.
    ''' </summary>
    Private Sub ClearTrxQtyPage(Optional ByVal InClearPalletFlag As Boolean = False)
        If InClearPalletFlag = True Then
            cboTQ_PalletNo.Text = ""
            ' Both the text and the selection are reset, so the combo shows nothing and has no
            ' selected item.
            cboTQ_PalletNo.SelectedIndex = -1
            txtTQ_Location.Text = ""
        End If
        txtTQ_ItemNo.Text = ""
        txtTQ_ItemDescription.Text = ""
        txtTQ_Qty.Text = ""
        txtTQ_UOM.Text = ""
        txtTQ_Grade.Text = ""
        txtTQ_ASNQty.Text = ""
        lblTQ_ASNUOM.Text = ""
        ' The serial button is hidden on every clear, whatever the pallet flag.
        btnTQ_Serial.Visible = False
        chkTQ_BondedStatus.Checked = False
        ' The bonded box was just unchecked, so this call passes False for the custom lot box's
        ' enabled state.
        EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)
    End Sub

    Private Sub ClearFields_TQ()
        ' The pallet is cleared only once the item is already blank.
        If txtTQ_ItemNo.Text = "" Then
            ClearTrxQtyPage(True)
        Else
            ClearTrxQtyPage(False)
        End If
        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()
        ' Focus goes to the pallet combo if it is now blank, otherwise to the item box for the
        ' next item on the same pallet.
        If cboTQ_PalletNo.Text = "" Then
            cboTQ_PalletNo.Focus()
        Else
            SetFocusTextbox(txtTQ_ItemNo, False)
        End If
    End Sub

    Private Sub btnTQ_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Clear.Click
        ClearFields_TQ()
    End Sub

    ''' <summary>
    ''' Both item buttons share this handler. The stored button name decides whether the popup fills
    ''' the PPQ carton page's item box or the quantity page's item box.
    ''' </summary>
    Private Sub btnTQ_ItemNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_ItemNo.Click, btnTPC_ItemNo.Click
        If Not Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, Me) Then Exit Sub
        m_LastActiveControlName = CType(sender, Button).Name
        If m_LastActiveControlName = "btnTPC_ItemNo" Then
            g_frmPopup.PopupProductList(Me, txtTPC_ItemNo, txtH_Client.Text, txtTPC_ItemNo.Text, "Y", "1", "N", "N")
        Else
            g_frmPopup.PopupProductList(Me, txtTQ_ItemNo, txtH_Client.Text, txtTQ_ItemNo.Text, "Y", "1", "N", "N")
        End If
    End Sub

    Private Sub ClearTrxSKUPage(Optional ByVal InClearPalletFlag As Boolean = False)
        ' ResetTrxSKUPage runs first. After it the carton number is blanked, and the pallet too
        ' only when the flag is set.
        ResetTrxSKUPage()
        txtTSK_CartonNo.Text = ""
        If InClearPalletFlag = True Then
            cboTSK_PalletNo.Text = ""
            cboTSK_PalletNo.SelectedIndex = -1
            txtTSK_Location.Text = ""
        End If
    End Sub

    Private Sub ClearTrxPPQCTNPage(Optional ByVal InClearPalletFlag As Boolean = False)
        ResetTrxPPQCTNPage()
        txtTPC_ItemNo.Text = ""
        txtTPC_PPQPacking.Text = ""
        txtTPC_PPQQty.Text = ""
        If InClearPalletFlag = True Then
            cboTPC_PalletNo.Text = ""
            cboTPC_PalletNo.SelectedIndex = -1
            txtTPC_Location.Text = ""
        End If
    End Sub

    Private Sub ClearTrxSerialPage()
        ResetTrxSerialPage()
        txtTS_CartonNo.Text = ""
    End Sub

    Private Sub ClearTrxHBPage(Optional ByVal InClearPalletFlag As Boolean = False)
        If InClearPalletFlag = True Then
            cboTHB_PalletNo.Text = ""
            cboTHB_PalletNo.SelectedIndex = -1
            txtTHB_Location.Text = ""
        End If
        txtTHB_CartonNo.Text = ""
        txtTHB_ItemNo.Text = ""
        txtTHB_ItemDescription.Text = ""
        txtTHB_Grade.Text = ""
        txtTHB_UOM.Text = ""
        txtTHB_Qty.Text = ""
        txtTHB_ASNQtyReq.Text = ""
        txtTHB_ASNQtyRcvd.Text = ""
        ' The custom lot and bonded box are cleared with each carton, even when the pallet is
        ' kept.
        txtTHB_CustomLotNo.Text = ""
        chkTHB_BondedStatus.Checked = False
    End Sub

    ''' <summary>
    ''' Each label shows how many pallets its list holds; blank when none.
    ''' </summary>
    Private Sub TQ_RefreshUnclosePallets()
        ' For example, three open pallets in the combo show "3", and an empty combo shows a blank
        ' label rather than "0".
        If cboTQ_PalletNo.Items.Count > 0 Then lblTQ_UnclosePallets.Text = CStr(cboTQ_PalletNo.Items.Count) Else lblTQ_UnclosePallets.Text = ""
    End Sub

    Private Sub TSK_RefreshUnclosePallets()
        If cboTSK_PalletNo.Items.Count > 0 Then lblTSK_UnclosePallets.Text = CStr(cboTSK_PalletNo.Items.Count) Else lblTSK_UnclosePallets.Text = ""
    End Sub

    Private Sub TPC_RefreshUnclosePallets()
        If cboTPC_PalletNo.Items.Count > 0 Then lblTPC_UnclosePallets.Text = CStr(cboTPC_PalletNo.Items.Count) Else lblTPC_UnclosePallets.Text = ""
    End Sub

    Private Sub THB_RefreshUnclosePallets()
        If cboTHB_PalletNo.Items.Count > 0 Then lblTHB_UnclosePallets.Text = CStr(cboTHB_PalletNo.Items.Count) Else lblTHB_UnclosePallets.Text = ""
    End Sub

#End Region

#Region "Transaction HB (carton)"

    Private Sub btnTHB_ItemNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTHB_ItemNo.Click
        If Not Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, Me) Then Exit Sub
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupProductList(Me, txtTHB_ItemNo, txtH_Client.Text, txtTHB_ItemNo.Text, "Y", "1", "N", "N")
    End Sub

    Private Sub txtTHB_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTHB_CartonNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtTHB_CartonNo)
            ' A blank carton number keeps focus in the carton box.
            If txtTHB_CartonNo.Text <> "" Then SetFocusTextbox(txtTHB_ItemNo, False)
        End If
    End Sub

    Private Sub txtTHB_Qty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTHB_Qty.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtTHB_Qty)
            ' Enter on a non-blank quantity acts as a press of Add, with the Add button passed as
            ' the sender.
            If txtTHB_Qty.Text <> "" Then btnTHB_Add_Click(btnTHB_Add, EventArgs.Empty)
        End If
    End Sub

    Private Sub btnTHB_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTHB_Add.Click
        Dim strMissing As String = ""
        ' Fields are checked in screen order and only the first missing one is named. For example,
        ' a pallet with a blank carton gives "Carton No must be specified." A quantity that CDbl2
        ' reads as zero or less fails as "Qty".
        If cboTHB_PalletNo.Text = "" Then
            strMissing = "Pallet No"
        ElseIf txtTHB_CartonNo.Text = "" Then
            strMissing = "Carton No"
        ElseIf txtTHB_ItemNo.Text = "" Then
            strMissing = "Item No"
        ElseIf txtTHB_Grade.Text = "" Then
            strMissing = "Grade"
        ElseIf txtTHB_UOM.Text = "" Then
            strMissing = "UOM"
        ElseIf CDbl2(txtTHB_Qty.Text) <= 0 Then
            strMissing = "Qty"
        End If
        If strMissing <> "" Then
            Sound_Error()
            ErrorMsgBox(strMissing & " must be specified.", Me.Text)
            Exit Sub
        End If

        ' A result of zero or more counts as success. The pallet number is put first in the
        ' open-pallet list only if it is not already there, so scanning more cartons onto one
        ' pallet adds no duplicates.
        If RF3_RECEIPT_ADD_ITEM_TO_PALLET_beldavik() >= 0 Then
            If Not cboTHB_PalletNo.Items.Contains(cboTHB_PalletNo.Text) Then
                cboTHB_PalletNo.Items.Insert(0, cboTHB_PalletNo.Text)
                THB_RefreshUnclosePallets()
            End If
            m_btabDetail_Dirty = True
            ' The pallet is kept (flag False), so the next carton goes onto the same pallet with
            ' focus back on the carton box.
            ClearTrxHBPage(False)
            SetFocusTextbox(txtTHB_CartonNo, False)
        End If
    End Sub

    Private Sub btnTHB_ClosePallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTHB_ClosePallet.Click
        If cboTHB_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboTHB_PalletNo.Focus()
            Exit Sub
        End If
        ' On success the pallet is removed from the open list while its number is still in the
        ' combo text. ClearTrxHBPage(True) blanks that text afterwards, so this order must stay.
        ' Then the count label is refreshed and the detail page is marked stale.
        If RF3_RECEIPT_CHECKIN_PALLET_beldavik() >= 0 Then
            Sound_OK()
            cboTHB_PalletNo.Items.Remove(cboTHB_PalletNo.Text)
            ClearTrxHBPage(True)
            THB_RefreshUnclosePallets()
            m_btabDetail_Dirty = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Loads the SKU into the given object for the header client. With InShowErrorFlag an unknown
    ''' SKU is reported, and with InSetFocusFlag focus returns to the SKU box.
    ''' </summary>
    Private Function Load_SKUInfo_ForObject(ByVal InSkuNo As String, ByRef InSkuInfo As clsSkuInfo, ByVal InShowErrorFlag As Boolean, ByVal InSetFocusFlag As Boolean) As Boolean
        ' The client comes from the header box, not from the SKU object. RecordExists is read only
        ' after both the client and the SKU number are set.
        InSkuInfo.Client = txtH_Client.Text
        InSkuInfo.SkuNo = InSkuNo
        If Not InSkuInfo.RecordExists Then
            If InShowErrorFlag Then
                Sound_Error()
                ErrorMsgBox("No such SKU " & InSkuNo & ".", Me.Text)
            End If
            ' Focus returns to txtTSK_SkuNo whichever SKU object was passed in.
            If InSetFocusFlag Then SetFocusTextbox(txtTSK_SkuNo, False)
        End If
        ' RecordExists is read again for the result, so the caller gets True only for a known SKU,
        ' whether or not an error was shown.
        Return InSkuInfo.RecordExists
    End Function

End Class
