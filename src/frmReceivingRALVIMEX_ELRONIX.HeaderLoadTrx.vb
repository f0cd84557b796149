' Handles the header and transaction pages of a receiving form. The header lookup checks the
' client and receipt number, clears the other pages, loads the receipt master through a stored
' procedure, saves the last accessed receipt and PO to the user config and then refreshes. The
' other readers fill the item listview, whose column positions T_DisplayItemQty depends on, and
' the two pallet combo boxes, which are filled according to pallet status. Each query method
' passes a new SqlCommand to TestConnection before setting it up, and shows the wait cursor while
' it runs. The Enter key in the carton field and the Add button both lead to AddCartonToPallet.
#Region "Imports"
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports NetworkPrintingHelper
Imports WMS_RF3_ClassLibrary
#End Region

Partial Public Class frmReceivingRALVIMEX_ELRONIX
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

#End Region

#Region "T Page Display SOH info"

    ''' <summary>
    ''' Adds up the requested and received quantities from every listview row whose item column
    ''' matches txtT_ItemNo, then shows the balance as requested minus received. For example, two
    ''' rows for the item with 10/4 and 5/5 give 15 requested, 9 received and a balance of 6.
    ''' Returns True if at least one row matched.
    ''' </summary>
    Private Function T_DisplayItemQty(Optional ByVal InRefreshListview As Boolean = True) As Boolean
        Dim bFoundItemRow As Boolean = False

        ' Resetting the mode to index 0 makes the refresh below send mode "O". This happens even
        ' when InRefreshListview is False, although the listview is then left as it was.
        If cboD_ItemDisplayMode.SelectedIndex > 0 Then cboD_ItemDisplayMode.SelectedIndex = 0

        '------------------------------------------------------------------------
        ' Refresh the listview first before displaying the item qty
        '------------------------------------------------------------------------
        If InRefreshListview Then RF3_RECEIPT_GET_ASN_ITEM_QTY()

        Dim ASNQtyRcvd As Integer
        Dim ASNQtyReq As Integer = 0
        Dim ASNQtyBal As Integer = 0

        ASNQtyRcvd = 0
        ASNQtyReq = 0
        ASNQtyBal = 0

        ' Reads columns 1, 2, 3, 6 and 9, so it expects the ten-column rows built by
        ' RF3_RECEIPT_GET_ASN_ITEM_QTY.
        For Each lvwl As ListViewItem In lvwD_Listview.Items
            If lvwl.SubItems(1).Text = txtT_ItemNo.Text Then
                ASNQtyReq += CInt2(lvwl.SubItems(2).Text)
                ASNQtyRcvd += CInt2(lvwl.SubItems(3).Text)

                ' The description is set only while it is empty, so it comes from the first
                ' matching row.
                If txtT_ItemDescription.Text = "" Then
                    txtT_ItemDescription.Text = lvwl.SubItems(9).Text
                End If

                ' Every matching row overwrites the grade and m_T_PreviousGrade, so the last
                ' matching row decides both.
                txtT_Grade.Text = lvwl.SubItems(6).Text
                m_T_PreviousGrade = txtT_Grade.Text
                bFoundItemRow = True
            End If
        Next lvwl

        ASNQtyBal = ASNQtyReq - ASNQtyRcvd

        ' Integers are assigned straight to Text, which relies on VB's implicit conversion to
        ' String.
        txtT_ASNQtyReq.Text = ASNQtyReq
        txtT_ASNQtyRcvd.Text = ASNQtyRcvd
        txtT_ASNQtyBal.Text = ASNQtyBal

        Return bFoundItemRow

    End Function

#End Region

    Private Sub btnClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Client.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' Stores which button opened the popup before the client picker is shown.
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_ReceiptNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub btnReceiptNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_ReceiptNo.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenReceipts(Me, txtH_ReceiptNo, txtH_Client.Text, Me.txtH_ReceiptNo.Text, "NORMAL")
    End Sub

    Private Sub btnH_Get_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Get.Click
        GetReceiptRecord()
    End Sub

    ''' <summary>
    ''' Both fields are checked before anything is cleared, so bad input leaves the pages as they
    ''' were. Status is then emptied and used as the found flag: RF_GET_RECEIPT_MASTER fills it only
    ''' when a row comes back. The config values and D_Refresh are reached only after a successful
    ''' lookup.
    ''' </summary>
    Private Sub GetReceiptRecord()
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If
        If txtH_ReceiptNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Receipt No must be specified.", Me.Text)
            SetFocusTextbox(txtH_ReceiptNo, False)
            Exit Sub
        End If

        ShowWaitCursor()

        ClearDetailPage()
        ClearTrxPage()
        ClearTrxHistoryPage()
        ClearUndoPage()

        txtT_Location.Text = ""

        ' Clears the completion flags so nothing carries over from the previously loaded receipt.
        m_bASNCompleted = False
        m_bPOCompleted = False

        ' Query the Receipt Details in the database ...
        txtH_Status.Text = ""
        ' If no row is returned, or an error happens before status is read, txtH_Status stays
        ' empty and the check below rejects the receipt.
        RF_GET_RECEIPT_MASTER()

        HideWaitCursor()

        If txtH_Status.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Invalid Receipt No. Please create Receipt ASN first.", Me.Text)
            Exit Sub
        End If

        ' Save the accessed rcpt to config table
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RECEIPT_NO", Me.txtH_ReceiptNo.Text)
        ' Saves whatever txtH_PONo holds after the lookup. If the read failed on the receipt date,
        ' this is the previous PO value.
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PO_NO", Me.txtH_PONo.Text)

        D_Refresh()
    End Sub

    ''' <summary>
    ''' Only the first row is used. Any error is reported, and fields not yet reached keep their
    ''' previous values.
    ''' </summary>
    Private Sub RF_GET_RECEIPT_MASTER()
        Dim oCmd As New SqlCommand
        Dim intCnt As Int32
        Dim strTemp As String
        Dim oReader As SqlDataReader = Nothing

        TestConnection(oCmd)

        ShowWaitCursor()

        oCmd.CommandType = CommandType.StoredProcedure
        oCmd.CommandText = "rf_get_receipt_master"

        oCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        oCmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))


        intCnt = 0
        Try
            oReader = oCmd.ExecuteReader()

            While oReader.Read()

                txtH_Status.Text = oReader("status").ToString
                txtH_Supplier.Text = oReader("supplier").ToString
                ' A null receipt_date fails the conversion here, and the Catch then skips
                ' the PO and reference fields.
                dtpH_ExpReceiptDate.Value = CType(oReader("receipt_date"), Date)

                strTemp = oReader("client_po_no").ToString
                If strTemp <> txtH_PONo.Text Then txtH_PONo.Text = strTemp

                strTemp = oReader("receipt_ref_no").ToString
                If strTemp <> txtH_DocRefNo.Text Then txtH_DocRefNo.Text = strTemp

                Exit While
            End While
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox(ex.Message, Me.Text)
        End Try

        ' Closing here runs whether or not the read failed. If ExecuteReader threw, oReader is
        ' still Nothing and the check skips the close.
        If oReader IsNot Nothing Then oReader.Close()

        HideWaitCursor()
    End Sub

    Private Sub RF3_RECEIPT_GET_ASN_ITEM_QTY()
        Dim strStockAttr As String
        Dim oCmd As New SqlCommand
        Dim intCnt As Int32
        Dim oReader As SqlDataReader = Nothing
        Dim strMode As String

        strMode = ""
        strStockAttr = ""

        TestConnection(oCmd)

        ShowWaitCursor()

        oCmd.CommandType = CommandType.StoredProcedure
        oCmd.CommandText = "rf3_receipt_get_asn_item_qty"

        oCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        oCmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))

        Select Case cboD_ItemDisplayMode.SelectedIndex
            Case 0 ' ASN
                strMode = "O" 'original qty
            Case 1 ' Received
                strMode = "R"
            Case 2 ' NEW
                strMode = ""
            Case Else
        End Select

        oCmd.Parameters.Add(New SqlParameter("@mode", strMode))

        strStockAttr = "*"
        oCmd.Parameters.Add(New SqlParameter("@attr", strStockAttr))


        intCnt = 0
        ' The list is cleared before the query, so an error part way through leaves only the rows
        ' already read.
        lvwD_Listview.Items.Clear()
        Dim lvwl As ListViewItem
        Try
            oReader = oCmd.ExecuteReader()

            While oReader.Read()
                intCnt = intCnt + 1

                lvwl = New ListViewItem

                With lvwl
                    ' The row number becomes the text through implicit conversion, giving 1, 2, 3
                    ' and so on.
                    .Text = intCnt
                    .SubItems.Add(oReader("item_no").ToString) 'item_no
                    .SubItems.Add(CDbl2(oReader("qty_requested").ToString)) 'qty_requested
                    .SubItems.Add(CDbl2(oReader("qty_received").ToString)) 'qty_received
                    .SubItems.Add(CDbl2(oReader("qty_outstanding").ToString)) 'qty_outstanding
                    .SubItems.Add(oReader("uom").ToString) 'UOM
                    .SubItems.Add(oReader("grade").ToString) 'grade
                    .SubItems.Add(oReader("lot_no").ToString)
                    .SubItems.Add(oReader("batch_no").ToString)
                    .SubItems.Add(oReader("item_description").ToString)
                End With

                lvwD_Listview.Items.Add(lvwl)

            End While
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox(ex.Message, Me.Text)
        End Try

        If oReader IsNot Nothing Then oReader.Close()

        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' Sorts each pallet on the receipt into the combo boxes by the PL_Status that palletInfo
    ''' reports after PalletNo is set. "CHECK IN" goes only to cboU_PalletNo, "DATA ENTRY" goes to
    ''' both, and an empty status goes only to cboT_PalletNo. Any other status is left out.
    ''' </summary>
    Private Sub RF3_RECEIPT_GET_RECEIPT_PALLET()
        Dim strStockAttr As String
        Dim oCmd As New SqlCommand
        Dim intCnt As Int32
        Dim oReader As SqlDataReader = Nothing
        Dim strMode As String

        strMode = ""
        strStockAttr = ""

        TestConnection(oCmd)

        ShowWaitCursor()

        oCmd.CommandType = CommandType.StoredProcedure
        oCmd.CommandText = "rf3_receipt_get_receipt_pallet"

        oCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        oCmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        oCmd.Parameters.Add(New SqlParameter("@mode", ""))

        intCnt = 0
        Dim strPalletNo As String = ""

        'initialise Pallet info object
        Dim palletInfo As clsPalletInfo = New clsPalletInfo("")

        palletInfo.Client = txtH_Client.Text

        Try
            oReader = oCmd.ExecuteReader()

            While oReader.Read()

                strPalletNo = oReader("pallet_no").ToString

                palletInfo.PalletNo = strPalletNo

                If palletInfo.PL_Status = "CHECK IN" Or palletInfo.PL_Status = "DATA ENTRY" Then
                    ' The combo boxes are never cleared here, so the Contains checks are what stop
                    ' repeated calls from adding the same pallet twice.
                    If Not cboU_PalletNo.Items.Contains(strPalletNo) Then
                        cboU_PalletNo.Items.Add(strPalletNo)
                    End If
                End If

                If palletInfo.PL_Status = "DATA ENTRY" Or palletInfo.PL_Status = "" Then
                    If Not cboT_PalletNo.Items.Contains(strPalletNo) Then
                        cboT_PalletNo.Items.Add(strPalletNo)
                    End If
                End If

            End While
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox(ex.Message, Me.Text)
        End Try

        If oReader IsNot Nothing Then oReader.Close()

        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' Fills the listview with a six-column layout: line number, item, qty, received, UOM and
    ''' batch. This differs from the layout RF3_RECEIPT_GET_ASN_ITEM_QTY builds.
    ''' </summary>
    Private Sub RF_GET_RECEIPT_ASN_ITEM()
        Dim oCmd As New SqlCommand
        Dim intCnt As Int32
        Dim oReader As SqlDataReader = Nothing

        TestConnection(oCmd)

        ShowWaitCursor()

        oCmd.CommandType = CommandType.StoredProcedure
        oCmd.CommandText = "rf_get_receipt_asn_item"

        oCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        oCmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))

        intCnt = 0
        lvwD_Listview.Items.Clear()
        Dim lvwl As ListViewItem
        ' An exception ends the read with no sound or message and keeps whatever rows were already
        ' added.
        Try
            oReader = oCmd.ExecuteReader()

            While oReader.Read()
                intCnt = intCnt + 1

                lvwl = New ListViewItem
                With lvwl
                    .Text = oReader("line_no").ToString
                    .SubItems.Add(oReader("item_no").ToString)
                    .SubItems.Add(oReader("qty").ToString)
                    .SubItems.Add(oReader("qty_received").ToString)
                    .SubItems.Add(oReader("uom").ToString)
                    .SubItems.Add(oReader("batch").ToString)
                End With

                lvwD_Listview.Items.Add(lvwl)

            End While
        Catch ex As Exception
        End Try

        If oReader IsNot Nothing Then oReader.Close()

        HideWaitCursor()
    End Sub

    Private Sub RF_NEXT_RECEIPT_NUM()
        Dim oCmd As New SqlCommand
        Dim strUserID As String = ""

        TestConnection(oCmd)

        ShowWaitCursor()

        oCmd.CommandType = CommandType.StoredProcedure
        oCmd.CommandText = "rf_next_receipt_num"

        oCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        oCmd.Parameters.Add(New SqlParameter("@userid", g_UserProfile.UserID))
        oCmd.Parameters.Add(New SqlParameter("@receipt", SqlDbType.NVarChar, 50))
        oCmd.Parameters("@receipt").Direction = ParameterDirection.Output

        oCmd.ExecuteNonQuery()

        ' Calling ToString on a DBNull output gives an empty receipt number.
        txtH_ReceiptNo.Text = oCmd.Parameters("@receipt").Value.ToString

        HideWaitCursor()
    End Sub

#Region "Menu"

    ''' <summary>
    ''' Needs a client, and needs the receipt field to be empty, so that a generated number never
    ''' replaces one already entered.
    ''' </summary>
    Private Sub btnH_NewReceiptNo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Receipt No")
            Exit Sub
        End If
        If txtH_ReceiptNo.Text <> "" Then
            Sound_Error()
            ErrorMsgBox("Please CLEAR the 'Rcpt #' field first if you want to generate a new Receipt Number.", "New Receipt No")
            Exit Sub
        End If
        RF_NEXT_RECEIPT_NUM()
    End Sub

    Private Sub btnH_PONo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_PONo.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenReceiptsByPO(Me, txtH_PONo, txtH_Client.Text, Me.txtH_PONo.Text)
    End Sub

#End Region

#Region "New Pallet - T Page"
    ''' <summary>
    ''' Without a client, the form goes back to page 0 and puts focus on the client field. Otherwise
    ''' it takes a new pallet number, clears the location and shows that pallet's carton count.
    ''' </summary>
    Private Sub btnT_NewPallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_NewPallet.Click

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Pallet No")
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        cboT_PalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")

        txtT_Location.Text = ""

        CurrentPalletNo = cboT_PalletNo.Text
        ' An empty pallet number skips the count query and shows 0.
        If CurrentPalletNo = "" Then
            CurrentPalletCartonCount = 0
        Else
            CurrentPalletCartonCount = SP_RF3_QUERY_PALLET_CARTON_COUNT(txtH_Client.Text, CurrentPalletNo)
        End If
        txtT_PalletCartonCount.Text = CurrentPalletCartonCount

        'Point focus to the next needed entry
        If txtT_ItemNo.Text = "" Then
            SetFocusTextbox(txtT_ItemNo, False)
        ElseIf txtT_CartonNo.Text = "" Then
            SetFocusTextbox(txtT_CartonNo, False)
        Else
            SetFocusTextbox(txtT_Grade, False)
        End If

    End Sub
#End Region
#Region "Tabcontrol "

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Saves the current page as the previous page before SwitchTabPage is called with the
        ' newly selected index.
        PreviousTabControlPage = CurrentTabControlPage

        SwitchTabPage(TabControl1.SelectedIndex, False)
    End Sub

#End Region

#Region "Change in textboxes"

    Private Sub txtT_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_CartonNo.KeyUp
        Dim strInput As String
        Dim strFieldName As String

        strInput = CType(sender, TextBox).Text
        strFieldName = CType(sender, TextBox).Name.ToString

        ' Acts only on Enter with a carton number present, so normal typing and an empty Enter do
        ' nothing.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If txtT_CartonNo.Text = "" Then Exit Sub

        'Adds Carton to Carton table and the pallet table

        AddCartonToPallet()
    End Sub

    Private Sub txtT_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_ItemNo.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' Product limits are reloaded only when the item number differs from m_ProductInfo.ItemNo,
        ' so pressing Enter again on the same item skips GetOuterCartonLimits. Focus moves to the
        ' carton field either way. VB's And evaluates both comparisons.
        If txtT_ItemNo.Text <> "" And txtT_ItemNo.Text <> m_ProductInfo.ItemNo Then
            ShowWaitCursor()
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = txtT_ItemNo.Text
            GetOuterCartonLimits()

            HideWaitCursor()
        End If

        SetFocusTextbox(txtT_CartonNo, False)

    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Takes the same path as Enter in the carton field, but this handler makes no empty-carton
    ''' check before calling AddCartonToPallet.
    ''' </summary>
    Private Sub btnT_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_Add.Click
        AddCartonToPallet()

    End Sub

#End Region

End Class
