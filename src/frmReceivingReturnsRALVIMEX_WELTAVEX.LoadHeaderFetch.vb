' Drives the header and detail side of receiving returns on a handheld form. On load it reads
' label settings and sets defaults. Fetching a receipt validates the client and receipt number,
' loads the receipt master and checks that the receipt's status and type allow receiving. It then
' refreshes the item list and the pallet lists from stored procedures, and selecting an item
' carries it to the transaction page. GetReceiptRecord must run RF_GET_RECEIPT_MASTER before
' D_Refresh, because the status and type checks read the header boxes that call fills. Every query
' reads the client and receipt number straight from the header text boxes.
Option Explicit On 

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Imports WMS_RF3_ClassLibrary
Imports NetworkPrintingHelper

Partial Public Class frmReceivingReturnsRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------
    ' Form Name: frmReceivingReturnsRALVIMEX_WELTAVEX
    ' Purpose:   PDA module form for the receiving of shipment carton
    '-------------------------------------------------------------

    ' Menu controls
    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Set to the Name of the button that opened a popup (client, receipt or PO) just before
    ''' g_frmPopup is shown.
    ''' </summary>
    Private m_LastActiveControlName As String ' Capture the last active conrol name before the main menu is tapped

    ' Local Vars
    Private CurrentPalletCartonCount As Integer
    Private CurrentPalletNo As String
    Private CurrentPalletStatus As String


    ''' <summary>
    ''' Grade of the detail row last selected, copied to the transaction page on Select.
    ''' </summary>
    ''' <summary>
    ''' Grade last set on the transaction page.
    ''' </summary>


    Private Sub frmReceivingCarton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Control positioning and size 
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        InitListView()
        ' The order of these entries matters: RF3_RECEIPT_GET_ASN_ITEM_QTY maps index 0 to mode
        ' "O", 1 to "R" and 2 to "".
        With cboD_ItemDisplayMode
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Add(ML_Text("Open Items"))
            .Items.Add(ML_Text("Received Items"))
            .Items.Add(ML_Text("All Items"))
        End With
        ' Changing SelectedIndex from its initial -1 raises SelectedIndexChanged, so D_Refresh
        ' runs here against whatever the header boxes hold at this point.
        cboD_ItemDisplayMode.SelectedIndex = 0 ' Initialize

        ' Select the first item
        If lvwD_Listview.Items.Count > 0 Then
            lvwD_Listview.Items(0).Selected = True
        End If

        ' Access level 40 or higher enables adding on the transaction page; the same threshold
        ' gates removal on the Undo page below.
        If g_UserProfile.UserAccessLevel >= 40 Then
            btnT_Add.Enabled = True
        Else
            btnT_Add.Enabled = False
        End If
        ' The previous grade is seeded with the same "01" default as the grade box, so the two
        ' start in step.
        m_T_PreviousGrade = "01"
        txtT_Grade.Text = "01"

        lblT_UnclosePallets.Text = ""
        If g_UserProfile.UserAccessLevel >= 40 Then
            btnU_Remove.Enabled = True
        Else
            btnU_Remove.Enabled = False
        End If

        ' Clear Undo page
        cboU_PalletNo.Items.Clear()

        ' Clear all listview and combo box objects
        lvwD_Listview.Items.Clear()
        lvwTH_Listview.Items.Clear()

        ' Clear all text boxes
        ClearHeaderPage()
        ClearDetailPage()
        ClearTrxPage()
        ClearTrxHistoryPage()
        ClearUndoPage()

        txtH_Client.Text = g_Client
        ' Get the report label type and mode based on the global variable for Receive Return
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        If m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then
                m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
            End If
        End If

        ' Pallet label selection follows the same ALT/STD rule as the carton label above.
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        If m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then
                m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL"
            End If
        End If

        ' Only in debug mode, the receipt and PO numbers saved for this user by GetReceiptRecord
        ' are restored.
        If clsDebugInfo.DebugEnabled Then
            txtH_ReceiptNo.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RETURNS_RECEIPT_NO")
            txtH_PONo.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RETURNS_PO_NO")
        End If


        SetFocusTextbox(txtH_Client, False)

        ML_InitCaptions(Me)
    End Sub

    Private Sub frmReceivingCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' Let the menu module handle the form close
        If Me.MinimizeBox = False Then CloseForm(Me)

    End Sub

    ''' <summary>
    ''' Column layout comes from RF3_RECEIPT_GET_ASN_ITEM_QTY: 0 is the row counter, 1 item_no, 2
    ''' qty_requested, 3 qty_received, 4 qty_outstanding, 5 uom, 6 grade, 7 lot_no, 8 batch_no and 9
    ''' description. If several rows are selected, the last one in SelectedIndices wins. m_D_Grade
    ''' is kept for btnD_Select_Click.
    ''' </summary>
    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        Dim i As Integer

        For Each i In lvwD_Listview.SelectedIndices

            ' Display the selected item
            txtD_ItemNo.Text = lvwD_Listview.Items(i).SubItems(1).Text
            txtD_ItemDescription.Text = lvwD_Listview.Items(i).SubItems(9).Text ' Item description
            txtD_QtyReq.Text = CDbl2(lvwD_Listview.Items(i).SubItems(2).Text)
            txtD_QtyRcvd.Text = CDbl2(lvwD_Listview.Items(i).SubItems(3).Text)
            txtD_QtyBal.Text = CDbl2(lvwD_Listview.Items(i).SubItems(4).Text)
            lblD_UOM.Text = lvwD_Listview.Items(i).SubItems(5).Text
            m_D_Grade = lvwD_Listview.Items(i).SubItems(6).Text
        Next

    End Sub

    ''' <summary>
    ''' Clears only the visible detail fields; m_D_Grade keeps its value until another row is
    ''' selected.
    ''' </summary>
    Private Sub D_ClearTextBoxes()
        txtD_ItemNo.Text = ""
        txtD_ItemDescription.Text = ""
        txtD_QtyReq.Text = ""
        txtD_QtyRcvd.Text = ""
        txtD_QtyBal.Text = ""
        lblD_UOM.Text = ""
        txtD_BatchNo.Text = ""
    End Sub

    Private Sub cboReceiptItemDisplayMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboD_ItemDisplayMode.SelectedIndexChanged
        D_Refresh()
    End Sub

    Private Sub btnD_Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD_Refresh.Click
        D_Refresh()
    End Sub

    ''' <summary>
    ''' Both pallet combo boxes are emptied first, because RF3_RECEIPT_GET_RECEIPT_PALLET only adds
    ''' entries it does not already hold. Without this step, pallets from a previously fetched
    ''' receipt would remain. The item list is reloaded before the pallets, and the detail page is
    ''' then marked clean.
    ''' </summary>
    Private Sub D_Refresh()
        D_ClearTextBoxes()

        cboT_PalletNo.Items.Clear()
        cboU_PalletNo.Items.Clear()

        RF3_RECEIPT_GET_ASN_ITEM_QTY() ' Get the receipt details
        RF3_RECEIPT_GET_RECEIPT_PALLET()
        m_btabDetail_Dirty = False
    End Sub

    ''' <summary>
    ''' Moves the selected detail item to the transaction page (tab index 2). It stops if no item is
    ''' shown, if the outstanding balance is zero, or if the product is not flagged as
    ''' serial-numbered.
    ''' </summary>
    Private Sub btnD_Select_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD_Select.Click

        If txtD_ItemNo.Text = "" Then Exit Sub

        ' Trap for exception in qty bal
        If CDbl2(txtD_QtyBal.Text) = 0 Then
            Sound_Error()
            ErrorMsgBox("Item " & txtD_ItemNo.Text & " has been fully received.", Me.Text)
            Exit Sub
        End If

        ' Client and item number in m_ProductInfo are replaced only when either differs from the
        ' header client and selected item.
        If (m_ProductInfo.Client <> txtH_Client.Text) Or (m_ProductInfo.ItemNo <> txtD_ItemNo.Text) Then

            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = txtD_ItemNo.Text

        End If

        ' The serial-number test reads SerialNoFlag as it already stands in m_ProductInfo. Both
        ' "N" and an empty flag count as not serial-numbered.
        If m_ProductInfo.SerialNoFlag = "N" Or m_ProductInfo.SerialNoFlag = "" Then
            Sound_Error()
            ErrorMsgBox("Item No " & m_ProductInfo.ItemNo & " is not defined as a Serial No product.", Me.Text)
            Exit Sub
        End If

        ' The detail grade becomes both the current and the previous transaction grade, so the
        ' transaction page starts with no grade change.
        txtT_ItemNo.Text = txtD_ItemNo.Text
        txtT_Grade.Text = m_D_Grade
        m_T_PreviousGrade = m_D_Grade

        ' Initialize basic carton data relating to the selected item
        T_DisplayItemQty(False)

        txtT_ItemNo.Tag_Validating = txtT_ItemNo.Text

        'Select case status first
        TabControl1.SelectedIndex = 2

    End Sub

    ' Secondary functions
    Private Sub btnClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Client.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_ReceiptNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub btnReceiptNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_ReceiptNo.Click

        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenReceipts(Me, txtH_ReceiptNo, txtH_Client.Text, txtH_ReceiptNo.Text, "RETURNS")

    End Sub

    Private Sub btnH_Get_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Get.Click
        GetReceiptRecord()
    End Sub

    ''' <summary>
    ''' Validation checks the client first, then the receipt number, and focuses the first empty
    ''' one. All pages below the header are cleared before the master is queried, so no data from an
    ''' earlier receipt remains.
    ''' </summary>
    Private Sub GetReceiptRecord()
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub

        ElseIf txtH_ReceiptNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Receipt No must be specified.", Me.Text)
            SetFocusTextbox(txtH_ReceiptNo, False)
            Exit Sub

        End If

        ClearDetailPage()
        ClearTrxPage()
        ClearTrxHistoryPage()
        ClearUndoPage()

        txtT_Location.Text = ""
        m_bASNCompleted = False
        m_bPOCompleted = False

        ' RF_GET_RECEIPT_MASTER writes the status only when it reads a row. Blanking it first lets
        ' an empty status below mean that no master row was found or the read failed.
        txtH_Status.Text = ""
        RF_GET_RECEIPT_MASTER()

        If txtH_Status.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Invalid Receipt No. Please create Receipt ASN first.", Me.Text)
            Exit Sub
        ElseIf txtH_Status.Text = "ASN ENTRY" Then
            Sound_Error()
            ErrorMsgBox("Warning: Receipt is in ASN ENTRY status and is not ready for receiving. It must be updated to DATA ENTRY status first!", Me.Text)
            Exit Sub

        ElseIf txtH_ReceiptType.Text <> "RETURNS" Then
            Sound_Error()
            ErrorMsgBox("Error. This program can only be used to check in receipts with type RETURNS." & vbCrLf & vbCrLf & _
            txtH_ReceiptNo.Text & " is of type " & txtH_ReceiptType.Text & " and cannot be checked in using the Returns Receiving program.", Me.Text)
            Exit Sub

        Else
            ' Remember last selection for user convenience
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RETURNS_RECEIPT_NO", txtH_ReceiptNo.Text)
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RETURNS_PO_NO", txtH_PONo.Text)

            D_Refresh()

        End If
    End Sub

    ''' <summary>
    ''' Fills the header boxes from the first row of rf_get_receipt_master and stops reading after
    ''' it. PO and document reference boxes are overwritten with the server values only when they
    ''' differ. If an error occurs partway through a row, fields set before it keep their new values
    ''' and the error is ignored.
    ''' </summary>
    Private Sub RF_GET_RECEIPT_MASTER()
        Dim SQLCmd As New SqlCommand
        Dim SQLParam As SqlParameter
        Dim i As Integer
        Dim strPONo As String
        Dim strDocRefNo As String

        Dim SQLReader As SqlDataReader = Nothing
        ' check if connection is still working, reopen if necessary
        TestConnection(SQLCmd)

        ShowWaitCursor()

        ' Setting the command object properties
        SQLCmd.CommandType = CommandType.StoredProcedure
        SQLCmd.CommandText = "rf_get_receipt_master"

        SQLParam = New SqlParameter("@client", txtH_Client.Text)
        SQLCmd.Parameters.Add(SQLParam)
        SQLParam = New SqlParameter("@receipt_no", txtH_ReceiptNo.Text)
        SQLCmd.Parameters.Add(SQLParam)

        i = 0
        Try
            SQLReader = SQLCmd.ExecuteReader
            While SQLReader.Read
                txtH_Status.Text = SQLReader.Item("status").ToString()
                txtH_ReceiptType.Text = SQLReader.Item("receipt_type").ToString()
                txtH_Supplier.Text = SQLReader.Item("supplier").ToString()
                dtpH_ExpReceiptDate.Value = CType(SQLReader.Item("receipt_date"), Date)
                strPONo = SQLReader.Item("client_po_no").ToString()
                If strPONo <> txtH_PONo.Text Then
                    txtH_PONo.Text = strPONo
                End If

                strDocRefNo = SQLReader.Item("receipt_ref_no").ToString()
                If strDocRefNo <> txtH_DocRefNo.Text Then
                    txtH_DocRefNo.Text = strDocRefNo
                End If
                Exit While
            End While
        Catch ex As Exception
            ' Do nothing
        End Try
        ' The reader is closed after the Try whether or not reading succeeded; it stays Nothing if
        ' ExecuteReader itself failed.
        If Not SQLReader Is Nothing Then SQLReader.Close()
        HideWaitCursor()
    End Sub

    Private Sub RF3_RECEIPT_GET_ASN_ITEM_QTY()
        Dim SQLCmd As New SqlCommand
        Dim SQLParam As SqlParameter
        Dim i As Integer
        Dim newItem As ListViewItem
        Dim mode As String
        Dim attr As String
        Dim SQLReader As SqlDataReader = Nothing

        mode = ""
        attr = ""

        ' check if connection is still working, reopen if necessary
        TestConnection(SQLCmd)

        ShowWaitCursor()

        ' Setting the command object properties
        SQLCmd.CommandType = CommandType.StoredProcedure
        SQLCmd.CommandText = "rf3_receipt_get_asn_item_qty"

        SQLParam = New SqlParameter("@client", txtH_Client.Text)
        SQLCmd.Parameters.Add(SQLParam)
        SQLParam = New SqlParameter("@receipt_no", txtH_ReceiptNo.Text)
        SQLCmd.Parameters.Add(SQLParam)

        ' If no entry is selected (index -1), no case matches and mode stays "", the same as "All
        ' Items".
        Select Case cboD_ItemDisplayMode.SelectedIndex
            Case 0  ' Show unreceived items
                mode = "O"
            Case 1  ' Show received items
                mode = "R"
            Case 2 ' Show all items
                mode = ""
        End Select
        SQLParam = New SqlParameter("@mode", mode)
        SQLCmd.Parameters.Add(SQLParam)
        attr = "*"
        SQLParam = New SqlParameter("@attr", attr)
        SQLCmd.Parameters.Add(SQLParam)

        i = 0
        lvwD_Listview.Items.Clear()
        Try
            SQLReader = SQLCmd.ExecuteReader
            While SQLReader.Read
                newItem = New ListViewItem
                With newItem
                    ' Column 0 holds a running row counter, not a database line number; for
                    ' example, the third row read shows "2".
                    .Text = i
                    .SubItems.Add(SQLReader.Item("item_no").ToString())
                    .SubItems.Add(CDbl2(SQLReader.Item("qty_requested").ToString()))
                    .SubItems.Add(CDbl2(SQLReader.Item("qty_received").ToString()))
                    .SubItems.Add(CDbl2(SQLReader.Item("qty_outstanding").ToString()))
                    .SubItems.Add(SQLReader.Item("uom").ToString())
                    .SubItems.Add(SQLReader.Item("grade").ToString())
                    .SubItems.Add(SQLReader.Item("lot_no").ToString())
                    .SubItems.Add(SQLReader.Item("batch_no").ToString())
                    .SubItems.Add(SQLReader.Item("item_description").ToString()) ' Item Desc
                End With

                lvwD_Listview.Items.Add(newItem)
                i = i + 1
            End While
        Catch ex As Exception
            ' Do nothing
        End Try
        If Not SQLReader Is Nothing Then SQLReader.Close()
        HideWaitCursor()

    End Sub

    ''' <summary>
    ''' Works in two passes. The first collects each distinct, non-empty pallet_no of the receipt
    ''' into the Undo combo box. The second asks for each pallet's status and copies those in
    ''' "BEFORE CHECK IN" into the transaction combo box. It ends by updating the unclosed-pallet
    ''' count from the transaction list.
    ''' </summary>
    Private Sub RF3_RECEIPT_GET_RECEIPT_PALLET()
        Dim SQLCmd As New SqlCommand
        Dim SQLParam As SqlParameter
        Dim i As Integer
        Dim mode As String
        Dim attr As String
        Dim SQLReader As SqlDataReader = Nothing

        Dim StrPalletNo As String, StrPalletStatus As String

        mode = ""
        attr = ""

        ' check if connection is still working, reopen if necessary
        TestConnection(SQLCmd)

        ShowWaitCursor()

        ' Setting the command object properties
        SQLCmd.CommandType = CommandType.StoredProcedure
        SQLCmd.CommandText = "rf3_receipt_get_receipt_pallet"

        SQLParam = New SqlParameter("@client", txtH_Client.Text)
        SQLCmd.Parameters.Add(SQLParam)
        SQLParam = New SqlParameter("@receipt_no", txtH_ReceiptNo.Text)
        SQLCmd.Parameters.Add(SQLParam)
        SQLParam = New SqlParameter("@mode", "")
        SQLCmd.Parameters.Add(SQLParam)

        i = 0

        Try
            SQLReader = SQLCmd.ExecuteReader

            While SQLReader.Read
                StrPalletNo = SQLReader.Item("pallet_no").ToString()

                If StrPalletNo <> "" Then

                    If Not (cboU_PalletNo.Items.Contains(StrPalletNo)) Then
                        cboU_PalletNo.Items.Add(StrPalletNo)
                    End If

                End If
            End While
        Catch ex As Exception
            ' Do nothing
        End Try
        If Not SQLReader Is Nothing Then SQLReader.Close()

        ' Refresh the open pallet records for the selected receipt, Check all the pallet no whether is before check in, then it can added into the combo box.
        StrPalletStatus = ""

        ' Entries in the Undo list are all strings added by the first pass, so they bind to the
        ' String loop variable.
        For Each StrPalletNo In cboU_PalletNo.Items

            ' Get the pallet status
            SP_RF3_QUERY_PALLET_STATUS(txtH_Client.Text, StrPalletNo, StrPalletStatus)

            If StrPalletStatus = "BEFORE CHECK IN" Then

                If Not cboT_PalletNo.Items.Contains(StrPalletNo) Then
                    cboT_PalletNo.Items.Add(StrPalletNo)
                End If

            End If

        Next

        T_RefreshUnclosePallets()

        HideWaitCursor()

    End Sub

    ' Refresh the no of unclose pallets after the carton is being undone
    Private Sub T_RefreshUnclosePallets()
        If cboT_PalletNo.Items.Count > 0 Then
            lblT_UnclosePallets.Text = cboT_PalletNo.Items.Count
        Else
            lblT_UnclosePallets.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Loads lvwD_Listview from rf_get_receipt_asn_item using a different column layout. The row
    ''' text is line_no, followed by item_no, qty, qty_received, uom and batch, with no quantity
    ''' formatting.
    ''' </summary>
    Private Sub RF_GET_RECEIPT_ASN_ITEM()
        Dim SQLCmd As New SqlCommand
        Dim SQLParam As SqlParameter
        Dim i As Integer
        Dim newItem As ListViewItem
        Dim SQLReader As SqlDataReader = Nothing

        ' check if connection is still working, reopen if necessary
        TestConnection(SQLCmd)

        ShowWaitCursor()

        ' Setting the command object properties
        SQLCmd.CommandType = CommandType.StoredProcedure
        SQLCmd.CommandText = "rf_get_receipt_asn_item"

        SQLParam = New SqlParameter("@client", txtH_Client.Text)
        SQLCmd.Parameters.Add(SQLParam)
        SQLParam = New SqlParameter("@receipt_no", txtH_ReceiptNo.Text)
        SQLCmd.Parameters.Add(SQLParam)
        i = 0
        lvwD_Listview.Items.Clear()
        Try
            SQLReader = SQLCmd.ExecuteReader
            While SQLReader.Read
                newItem = New ListViewItem
                With newItem
                    .Text = SQLReader.Item("line_no").ToString()
                    .SubItems.Add(SQLReader.Item("item_no").ToString())
                    .SubItems.Add(SQLReader.Item("qty").ToString())
                    .SubItems.Add(SQLReader.Item("qty_received").ToString())
                    .SubItems.Add(SQLReader.Item("uom").ToString())
                    .SubItems.Add(SQLReader.Item("batch").ToString())
                End With

                lvwD_Listview.Items.Add(newItem)
                i = i + 1
            End While
        Catch ex As Exception
            ' Do nothing
        End Try
        If Not SQLReader Is Nothing Then SQLReader.Close()
        HideWaitCursor()

    End Sub

    Private Sub RF_NEXT_RECEIPT_NUM()
        Dim SQLCmd As New SqlCommand
        Dim SQLParam As SqlParameter
        Dim str_cartonNo As String = ""

        ' check if connection is still working, reopen if necessary
        TestConnection(SQLCmd)

        ShowWaitCursor()

        ' Setting the command object properties
        SQLCmd.CommandType = CommandType.StoredProcedure
        SQLCmd.CommandText = "rf_next_receipt_num"

        SQLParam = New SqlParameter("@client", txtH_Client.Text)
        SQLCmd.Parameters.Add(SQLParam)
        SQLParam = New SqlParameter("@userid", g_UserProfile.UserID)
        SQLCmd.Parameters.Add(SQLParam)

        SQLParam = New SqlParameter("@receipt", SqlDbType.NVarChar, 50)
        SQLParam.Direction = ParameterDirection.Output
        SQLCmd.Parameters.Add(SQLParam)

        SQLCmd.ExecuteNonQuery()

        txtH_ReceiptNo.Text = SQLCmd.Parameters("@receipt").Value.ToString()
        HideWaitCursor()

    End Sub

    Private Sub btnH_PONo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_PONo.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenReceiptsByPO(Me, txtH_PONo, txtH_Client.Text, txtH_PONo.Text)
    End Sub

    ''' <summary>
    ''' Issues a new pallet number for the header client and makes it the current pallet on the
    ''' transaction page. It then loads that pallet's carton count and status and moves focus to the
    ''' first empty required field: item, then carton, otherwise grade.
    ''' </summary>
    Private Sub btnT_NewPallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_NewPallet.Click

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Pallet No")
            ' Without a client, the header tab (index 0) is shown so the user can enter one.
            TabControl1.SelectedIndex = 0 ' Tap to Header page
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        ' Retrieve pallet number
        cboT_PalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")

        ' Default to empty location
        txtT_Location.Text = ""

        CurrentPalletNo = cboT_PalletNo.Text

        ' An empty pallet number skips both server queries and shows a carton count of 0.
        If CurrentPalletNo = "" Then
            CurrentPalletCartonCount = 0
            CurrentPalletStatus = ""
        Else
            ' Retrieve the pallet carton count and pallet status so that the carton no given by the user can be checked against cartons added before
            CurrentPalletCartonCount = SP_RF3_QUERY_PALLET_CARTON_COUNT(txtH_Client.Text, CurrentPalletNo)

            SP_RF3_QUERY_PALLET_STATUS(txtH_Client.Text, CurrentPalletNo, CurrentPalletStatus)
        End If
        txtT_PalletCartonCount.Text = CurrentPalletCartonCount

        ' Move cursor to the next required field

        If txtT_ItemNo.Text = "" Then
            SetFocusTextbox(txtT_ItemNo, False)
            Exit Sub
        End If

        If txtT_CartonNo.Text = "" Then
            SetFocusTextbox(txtT_CartonNo, False)
            Exit Sub
        End If

        SetFocusTextbox(txtT_Grade, False)

    End Sub

End Class
