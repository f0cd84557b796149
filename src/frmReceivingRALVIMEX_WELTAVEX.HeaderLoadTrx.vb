' Drives the header and transaction pages of a receiving form on a handheld client. A client and
' receipt number are looked up through stored procedures on the shared SQL connection. The results
' fill the header boxes, the detail item list and the pallet drop-downs. GetReceiptRecord runs the
' header load first and then refuses closed, cancelled, ASN-entry, returns or other-warehouse
' receipts before refreshing the detail page. Tab changes, the new-pallet button and carton entry
' read and update shared form state such as m_ReceiptHeader, CurrentTabControlPage and the
' CurrentPallet fields.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports System.String

Partial Public Class frmReceivingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"

    'Pallet Info

#End Region

#Region "Controls"

#End Region

#Region "Receipt Header Get"

    Private Sub GetReceiptRecord()
        If Me.txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(Me.txtH_Client, False)
            Exit Sub
        End If

        If Me.txtH_ReceiptNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Receipt No must be specified.", Me.Text)
            SetFocusTextbox(Me.txtH_ReceiptNo, False)
            Exit Sub
        End If

        ' Earlier pages are emptied before the lookup, so a rejected or missing receipt leaves no
        ' lines from the previous receipt on screen.
        ClearDetailPage()
        ClearTrxPage()
        ClearTrxHistoryPage()
        ClearUndoPage()

        Me.txtT_Location.Text = ""
        m_bASNCompleted = False
        m_bPOCompleted = False
        m_bReceiptHeaderChanged = False
        Me.btnH_SaveReceiptHeader.Visible = False

        ' The status box is blanked before loading because an empty status afterwards is the only
        ' sign that no row came back. The load does not change it when the reader yields nothing
        ' or fails.
        Me.txtH_Status.Text = ""
        RF3_RECEIPT_GET_RECEIPT_MASTER()


        ' Only Client and ReceiptNo are stored here. The closed, cancelled and warehouse checks
        ' below read m_ReceiptHeader.Status and Warehouse, which the header load in this file does
        ' not assign. The ASN ENTRY and RETURNS checks read the boxes the load just filled.
        m_ReceiptHeader.Client = Me.txtH_Client.Text
        m_ReceiptHeader.ReceiptNo = Me.txtH_ReceiptNo.Text

        ' The not-found branch has no Exit Sub, but control simply falls to the end, so D_Refresh
        ' and the saved settings are reached only when every check passes.
        If Me.txtH_Status.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Invalid Receipt No. Please create Receipt ASN first.", Me.Text)
        Else
            If m_ReceiptHeader.Status = "CLOSED" Then
                Sound_Error()
                ErrorMsgBox("Receipt already closed. No transactions can be added to this receipt.", "Receiving")
                Exit Sub
            End If
            If m_ReceiptHeader.Status = "CANCELLED" Then
                Sound_Error()
                ErrorMsgBox("Receipt already cancelled. No transactions allowed for this receipt.", "Receiving")
                Exit Sub
            End If
            If Me.txtH_Status.Text = "ASN ENTRY" Then
                Sound_Error()
                ErrorMsgBox("Warning: Receipt is in ASN ENTRY status and is not ready for receiving. It must be updated to DATA ENTRY status first!", Me.Text)
                Exit Sub
            End If
            If Me.txtH_ReceiptType.Text = "RETURNS" Then
                Sound_Error()
                ErrorMsgBox("Error. This program cannot be used to check in receipts with type RETURNS.", Me.Text)
                Exit Sub
            End If

            ' A receipt with an empty warehouse passes for any user. For example, receipt
            ' warehouse "W2" with user warehouse "W1" is refused, while "" with "W1" goes on.
            If m_ReceiptHeader.Warehouse <> "" And m_ReceiptHeader.Warehouse <> g_UserProfile.Warehouse Then
                Sound_Error()
                ErrorMsgBox("WRONG WAREHOUSE! Receipt is assigned with " & m_ReceiptHeader.Warehouse & " warehouse, but you are currently operating in the " & g_UserProfile.Warehouse & " warehouse!", Me.Text)
                Exit Sub
            End If

            'Save the last accessed Receipt No. and PO No.
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RECEIPT_NO", Me.txtH_ReceiptNo.Text)
            ' Both values are saved before D_Refresh, so they are kept even if the detail refresh
            ' later fails.
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PO_NO", Me.txtH_PONo.Text)

            D_Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Loads the header fields for the typed client and receipt number. Exceptions while reading
    ''' are reported.
    ''' </summary>
    Private Sub RF3_RECEIPT_GET_RECEIPT_MASTER()

        Dim sCommand As New SqlCommand
        Dim i As Integer
        Dim sPONo As String

        Dim drReceive As SqlDataReader = Nothing 'Data Reader

        ' The command gets its connection setup before any parameters are added. The wait cursor
        ' is shown until the reader is closed below.
        TestConnection(sCommand)
        ShowWaitCursor()
        sCommand.CommandType = CommandType.StoredProcedure
        sCommand.CommandText = "rf3_receipt_get_receipt_master"

        sCommand.Parameters.Add(New SqlParameter("@client", Me.txtH_Client.Text))
        sCommand.Parameters.Add(New SqlParameter("@receipt_no", Me.txtH_ReceiptNo.Text))

        i = 0

        Try
            drReceive = sCommand.ExecuteReader
            ' At most one row is used: Exit Do leaves after the first, so extra rows for the same
            ' client and receipt are ignored.
            Do While drReceive.Read
                Me.txtH_Status.Text = drReceive("status").ToString
                Me.txtH_ReceiptType.Text = drReceive("receipt_type").ToString
                Me.txtH_Supplier.Text = drReceive("supplier").ToString
                ' CDate throws on a null receipt_date, and the Catch then reports it and ends the
                ' read with the PO and document ref fields left as they were.
                Me.dtpH_ExpReceiptDate.Value = CDate(drReceive("receipt_date"))
                sPONo = drReceive("client_po_no").ToString
                ' The PO box and its Tag_Validating are written only when the value differs,
                ' leaving an unchanged PO untouched. The document reference below follows the same
                ' pattern.
                If sPONo <> Me.txtH_PONo.Text Then
                    Me.txtH_PONo.Text = sPONo
                    CType(Me.txtH_PONo, Global.WMS_RF3_ControlLibrary.CSTextBox).Tag_Validating = sPONo
                End If
                'bugfix 002
                Dim sDocRefNo As String = drReceive("receipt_ref_no").ToString
                If sDocRefNo <> Me.txtH_DocRefNo.Text Then
                    Me.txtH_DocRefNo.Text = sDocRefNo
                    CType(Me.txtH_DocRefNo, Global.WMS_RF3_ControlLibrary.CSTextBox).Tag_Validating = sDocRefNo
                End If
                Exit Do
            Loop
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox(ex.Message, Me.Text)
        End Try
        ' The reader is closed outside the Try, so it runs after a caught error too. It stays
        ' Nothing if ExecuteReader itself threw.
        If drReceive IsNot Nothing Then drReceive.Close()
        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' Fills the detail list view with requested, received and outstanding quantities per item for
    ''' the current receipt. The item display combo picks the mode: index 0 sends "O", 1 sends "R",
    ''' and 2 or no selection sends "". The first column is a running row index starting at 0, not a
    ''' database value.
    ''' </summary>
    Private Sub RF3_RECEIPT_GET_ASN_ITEM_QTY()

        Dim objItem As ListViewItem
        Dim sCommand As New SqlCommand
        Dim i As Integer
        Dim drReceive As SqlDataReader = Nothing 'Data Reader
        Dim sMode As String
        Dim sAttr As String

        sMode = ""
        sAttr = ""

        TestConnection(sCommand)
        ShowWaitCursor()
        sCommand.CommandType = CommandType.StoredProcedure
        sCommand.CommandText = "rf3_receipt_get_asn_item_qty"

        sCommand.Parameters.Add(New SqlParameter("@client", Me.txtH_Client.Text))
        sCommand.Parameters.Add(New SqlParameter("@receipt_no", Me.txtH_ReceiptNo.Text))
        '>3.24
        Select Case Me.cboD_ItemDisplayMode.SelectedIndex
            Case 0 'Outstanding Only
                sMode = "O"
            Case 1 'Received Only
                sMode = "R"
            Case 2 'All
                sMode = ""
        End Select
        sCommand.Parameters.Add(New SqlParameter("@mode", sMode))
        '<3.24
        sAttr = "*"
        sCommand.Parameters.Add(New SqlParameter("@attr", sAttr))
        i = 0

        ' The list is cleared before querying, so an error part-way leaves only the rows read so
        ' far.
        Me.lvwD_Listview.Items.Clear()
        Try
            drReceive = sCommand.ExecuteReader
            Do While drReceive.Read
                'Populate the Listview with the Items
                objItem = New ListViewItem
                With objItem
                    .Text = CStr(i)
                    .SubItems.Add(drReceive("item_no").ToString)
                    ' Quantities pass through CDbl2 and back to text before display rather than
                    ' being shown as returned.
                    .SubItems.Add(CStr(CDbl2(drReceive("qty_requested").ToString)))
                    .SubItems.Add(CStr(CDbl2(drReceive("qty_received").ToString)))
                    .SubItems.Add(CStr(CDbl2(drReceive("qty_outstanding").ToString)))
                    .SubItems.Add(drReceive("uom").ToString)
                    .SubItems.Add(drReceive("grade").ToString)
                    .SubItems.Add(drReceive("lot_no").ToString)
                    .SubItems.Add(drReceive("batch_no").ToString)
                    .SubItems.Add(drReceive("item_description").ToString)

                End With
                Me.lvwD_Listview.Items.Add(objItem)
                i = i + 1
            Loop
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox(ex.Message, Me.Text)
        End Try
        If drReceive IsNot Nothing Then drReceive.Close()
        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' Builds the two pallet drop-downs from the receipt's pallets. Every non-empty pallet number
    ''' goes to the undo combo. Only those whose queried status is "BEFORE CHECK IN" also go to the
    ''' transaction combo. Neither combo is cleared here, so repeated calls add only numbers not
    ''' already listed.
    ''' </summary>
    Private Sub RF3_RECEIPT_GET_RECEIPT_PALLET()
        'bugfix 20080103
        Dim sCommand As New SqlCommand
        Dim i As Integer
        Dim drReceive As SqlDataReader = Nothing 'Data Reader
        Dim sMode As String
        Dim sAttr As String

        Dim sPalletNo As String
        Dim sPalletStatus As String

        sMode = ""
        sAttr = ""

        TestConnection(sCommand)
        ShowWaitCursor()
        sCommand.CommandType = CommandType.StoredProcedure
        sCommand.CommandText = "rf3_receipt_get_receipt_pallet"

        sCommand.Parameters.Add(New SqlParameter("@client", Me.txtH_Client.Text))
        sCommand.Parameters.Add(New SqlParameter("@receipt_no", Me.txtH_ReceiptNo.Text))
        sCommand.Parameters.Add(New SqlParameter("@mode", ""))
        i = 0

        Try
            drReceive = sCommand.ExecuteReader
            Do While drReceive.Read
                'Populate the Unclosed Pallet dropdown
                sPalletNo = drReceive("pallet_no").ToString
                If sPalletNo <> "" Then
                    If Me.cboU_PalletNo.Items.Contains(sPalletNo) = False Then Me.cboU_PalletNo.Items.Add(sPalletNo)
                End If
            Loop
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox(ex.Message, Me.Text)
        End Try
        If drReceive IsNot Nothing Then drReceive.Close()

        'Populate the Unclosed Pallet Dropdown
        sPalletStatus = ""
        ' Status is queried per pallet already in the undo combo, including entries left from
        ' earlier calls, not just rows read just now.
        For Each sPalletNo In Me.cboU_PalletNo.Items
            SP_RF3_QUERY_PALLET_STATUS(Me.txtH_Client.Text, sPalletNo, sPalletStatus)
            If sPalletStatus = "BEFORE CHECK IN" Then
                If Me.cboT_PalletNo.Items.Contains(sPalletNo) = False Then Me.cboT_PalletNo.Items.Add(sPalletNo)
            End If
        Next

        ' The unclosed-pallet label is refreshed after the transaction combo is filled, so its
        ' count includes pallets added above.
        T_RefreshUnclosePallets()

        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' Shows how many pallets the transaction combo holds, or a blank label rather than "0" when it
    ''' is empty.
    ''' </summary>
    Private Sub T_RefreshUnclosePallets()
        'bugfix 20080103
        'populate the cboT_Palletno combobox
        If Me.cboT_PalletNo.Items.Count > 0 Then
            Me.lblT_UnclosePallets.Text = CStr(Me.cboT_PalletNo.Items.Count)
        Else
            Me.lblT_UnclosePallets.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Asks the server for a new receipt number for the client and operator and writes it into the
    ''' receipt box. There is no Try here, so a failure in ExecuteNonQuery propagates to the caller.
    ''' </summary>
    Private Sub RF3_RECEIPT_GET_NEW_RECEIPT_NO()

        Dim sCommand As New SqlCommand
        Dim sNewReceiptNo As String = ""

        TestConnection(sCommand)
        ShowWaitCursor()
        sCommand.CommandType = CommandType.StoredProcedure
        sCommand.CommandText = "rf3_receipt_get_new_receipt_no"

        sCommand.Parameters.Add(New SqlParameter("@client", Me.txtH_Client.Text))
        sCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        sCommand.Parameters.Add(New SqlParameter("@receipt_no", SqlDbType.NVarChar, 50))
        ' The receipt number comes back through this output parameter, sized to 50 characters, and
        ' is readable only after ExecuteNonQuery returns.
        sCommand.Parameters("@receipt_no").Direction = ParameterDirection.Output

        sCommand.ExecuteNonQuery()


        Me.txtH_ReceiptNo.Text = sCommand.Parameters("@receipt_no").Value.ToString
        HideWaitCursor()

    End Sub

    Private Sub btnH_NewReceiptNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Receipt No")
        Else
            ' A typed receipt number blocks generation, so an existing number is never overwritten
            ' by a new one.
            If Me.txtH_ReceiptNo.Text <> "" Then
                Sound_Error()
                ErrorMsgBox("Please CLEAR the 'Rcpt #' field first if you want to generate a new Receipt Number.", "New Receipt No")
                Exit Sub
            End If
            RF3_RECEIPT_GET_NEW_RECEIPT_NO()
        End If
    End Sub

    Private Sub btnH_PONo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_PONo.Click
        ' The button's name is recorded as the last active control before the popup opens. The
        ' popup receives the PO box to fill and the current client and PO as its starting filter.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenReceiptsByPO(Me, Me.txtH_PONo, Me.txtH_Client.Text, Me.txtH_PONo.Text)
    End Sub


#End Region

#Region "TRANSACTION PAGE"

    Private Sub btnT_NewPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_NewPallet.Click
        If Me.txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Pallet No")
            Me.TabControl1.SelectedIndex = 0 'Go to Header Page
            SetFocusTextbox(Me.txtH_Client, False)
            Exit Sub
        End If

        ' The new number is written straight into the pallet combo text. The location is blanked
        ' so the carton is not placed at the previous pallet's location.
        Me.cboT_PalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(Me.txtH_Client.Text, "")
        Me.txtT_Location.Text = ""

        'bugfix 20080103
        CurrentPalletNo = Me.cboT_PalletNo.Text
        ' An empty pallet number resets the carton count to 0 and the status to "" instead of
        ' querying the server with a blank pallet.
        If CurrentPalletNo = "" Then
            CurrentPalletCartonCount = 0
            CurrentPalletStatus = ""
        Else
            CurrentPalletCartonCount = SP_RF3_QUERY_PALLET_CARTON_COUNT(Me.txtH_Client.Text, CurrentPalletNo)
            SP_RF3_QUERY_PALLET_STATUS(Me.txtH_Client.Text, CurrentPalletNo, CurrentPalletStatus)
        End If
        Me.txtT_PalletCartonCount.Text = CStr(CurrentPalletCartonCount)

        ' Focus goes to the first empty field in the order item, then carton, and otherwise to
        ' grade.
        If Me.txtT_ItemNo.Text = "" Then
            SetFocusTextbox(Me.txtT_ItemNo, False)
            Exit Sub
        End If

        If Me.txtT_CartonNo.Text = "" Then
            SetFocusTextbox(Me.txtT_CartonNo, False)
            Exit Sub
        End If

        SetFocusTextbox(Me.txtT_Grade, False)

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Leaving the header page runs the lookup only when client and receipt are filled but no
        ' status has been loaded yet. The header save prompt then runs whenever page 0 is left.
        If CurrentTabControlPage = 0 And Me.TabControl1.SelectedIndex > 0 Then
            If Me.txtH_Client.Text <> "" And Me.txtH_ReceiptNo.Text <> "" And Me.txtH_Status.Text = "" Then
                GetReceiptRecord()
            End If
            PromptSaveReceiptHeader()
        End If

        ' Page 6 cannot be shown: selection jumps back to the previous page. Setting SelectedIndex
        ' raises this event again, so that page's case can run in the nested call as well.
        If Me.TabControl1.SelectedIndex = 6 Then
            Me.TabControl1.SelectedIndex = CurrentTabControlPage
        End If

        Select Case Me.TabControl1.SelectedIndex
            Case 0 'Header
                Me.MenuItem1.Enabled = True
                Me.MenuItem2.Enabled = True
            Case 1 'Detail
                ' The detail list is reloaded only when its dirty flag is set and both header keys
                ' are present. Otherwise the existing rows stay.
                If m_btabDetail_Dirty Then
                    If Me.txtH_Client.Text <> "" And Me.txtH_ReceiptNo.Text <> "" Then
                        D_Refresh()
                    End If
                End If
                Me.MenuItem1.Enabled = False
                Me.MenuItem2.Enabled = False
            Case 2 'Transaction
                Me.MenuItem1.Enabled = True
                Me.MenuItem2.Enabled = False
                If Me.cboT_PalletNo.Text = "" Then
                    Me.cboT_PalletNo.Focus()
                ElseIf Me.txtT_ItemNo.Text = "" Then
                    SetFocusTextbox(Me.txtT_ItemNo, False)
                Else
                    SetFocusTextbox(Me.txtT_CartonNo, False)
                End If
            Case 3
                Me.MenuItem1.Enabled = True
                Me.MenuItem2.Enabled = False
            Case 4 'Undo
                Me.MenuItem1.Enabled = True
                Me.MenuItem2.Enabled = False
                If Me.cboU_PalletNo.Text = "" Then
                    Me.cboU_PalletNo.Focus()
                Else
                    SetFocusTextbox(Me.txtU_ItemNo, False)
                End If
            Case 5 'Serials
                ' The serials tab acts as a launcher: selection returns to the previous page, both
                ' stored carton and item values for the serial form are blanked, and that form is
                ' opened.
                Me.TabControl1.SelectedIndex = CurrentTabControlPage
                CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_CARTON_NO", "")
                CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_ITEM_NO", "")
                m_LastActiveControlName = "TabControl1_SERIALS"
                OpenForm("frmMiscRecordSerialCartonRALVIMEX_WELTAVEX", False)
            Case 6
        End Select

        ' Recorded last so the next change can tell which page was left, such as the page-0 check
        ' above.
        CurrentTabControlPage = Me.TabControl1.SelectedIndex
    End Sub

    Private Sub txtT_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_CartonNo.KeyUp

        Dim sVal As String
        Dim sName As String
        sVal = CType(sender, TextBox).Text
        sName = CType(sender, TextBox).Name.ToString

        ' Only Enter submits, and an empty carton number is ignored instead of being passed to
        ' AddCartonToPallet.
        If e.KeyCode = Keys.Enter Then
            If Me.txtT_CartonNo.Text = "" Then
                Exit Sub
            End If

            AddCartonToPallet()

        End If

    End Sub

    Private Sub btnT_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Add.Click
        ' Unlike the Enter key in the carton box, the button calls AddCartonToPallet even when the
        ' carton box is empty.
        AddCartonToPallet()
    End Sub

#End Region

End Class
