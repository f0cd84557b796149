' Handles the form-level events of a receiving screen: the Clear and Refresh menu items, loading
' and closing the form, returning from popup child forms, and the detail tab that picks an item to
' receive. The Clear and Refresh menu items act according to TabControl1.SelectedIndex. Load
' builds the list view columns, fills the display-mode combo, enables buttons by access level and
' reads label names from system config. Before a popup opens, m_LastActiveControlName must be set;
' the Activated handler then reads g_frmPopup, sets g_FocusControl and resets the name to "". The
' detail tab fills the transaction tab (index 2) through btnD_Select.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modDatabase
Imports WMS_RF3.modSQLCE
Imports WMS_RF3.modUI
Imports WMS_RF3.modSound
Imports WMS_RF3.clsProductInfo
Imports WMS_RF3.frmReceivingRALVIMEX_ELRONIX_Trx



Partial Public Class frmReceivingRALVIMEX_ELRONIX
    Inherits System.Windows.Forms.Form

    ' ===================================== FORM CONTROL ======================================

#Region "FORM CONTROL"

#Region "Form Event Handlers"

    ''' <summary>
    ''' Acts on the selected tab index: 0 resets every tab, 2 clears the transaction page, 4 clears
    ''' history after confirmation, and 5 clears the undo page. Index 1 and any other index do
    ''' nothing.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' ============================================================================
        ' Purpose: Clear
        ' ============================================================================

        Select Case TabControl1.SelectedIndex
            Case 0
                ' ClearAll resets every page, including the header, so focus goes back to the
                ' receipt number, which is the starting point for loading a receipt.
                ClearAll()
                SetFocusTextbox(txtH_ReceiptNo, False)
            Case 1
            Case 2
                ' ClearTrxPage keeps the pallet when an item number is still entered, so focus
                ' goes to the pallet combo for the next carton.
                ClearTrxPage()
                cboT_PalletNo.Focus()
            Case 4
                Sound_Attention()
                If YesNoMsgBox("Are you sure you want to clear the transaction history?", "Confirm", 1) = MsgBoxResult.Yes Then
                    ' The history list is emptied only when the user answers Yes; any other answer
                    ' leaves the history untouched.
                    lvwTH_Listview.Items.Clear()
                    ClearTrxHistoryPage()
                End If
            Case 5
                ClearUndoPage()
                cboU_PalletNo.Focus()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Tab 0 reloads the receipt header through GetReceiptRecord. Tab 1 calls D_Refresh, which
    ''' reloads ASN item quantities and the pallet lists. Every other tab ignores Refresh.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' ============================================================================
        ' Purpose: Refresh
        ' ============================================================================

        Select Case TabControl1.SelectedIndex
            Case 0
                GetReceiptRecord()
            Case 1
                D_Refresh()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Resets the controls on the header, detail, transaction and undo pages. The pallet combos are
    ''' emptied here, and D_Refresh fills them again.
    ''' </summary>
    Private Sub ClearAll()
        ' ============================================================================
        ' Purpose: Clear all textboxes in various tab pages.
        ' ============================================================================

        '----------------------------------------
        ' Tab 1
        '----------------------------------------
        ClearHeaderPage()
        ClearDetailPage()
        lvwD_Listview.Items.Clear()

        '----------------------------------------
        ' Tab 2
        '----------------------------------------
        cboT_PalletNo.Items.Clear()
        txtT_ItemNo.Text = ""
        ' Tag_Validating is reset together with Text. Elsewhere in this class, each time the item
        ' number is written, Tag_Validating is set to the same value.
        txtT_ItemNo.Tag_Validating = ""
        ClearTrxPage()
        lblT_UnclosePallets.Text = ""

        '----------------------------------------
        ' Tab 3
        '----------------------------------------
        cboU_PalletNo.Items.Clear()
        ClearUndoPage()

    End Sub

    Private Sub ClearHeaderPage()
        ' ============================================================================
        ' Purpose: Clears the header information block.
        ' ============================================================================
        txtH_ReceiptNo.Text = ""
        txtH_PONo.Text = ""
        txtH_DocRefNo.Text = ""
        txtH_Status.Text = ""
        txtH_Supplier.Text = ""
    End Sub

    Private Sub ClearDetailPage()
        ' ============================================================================
        ' Purpose: Clears the detail information block.
        ' ============================================================================
        txtD_ItemNo.Text = ""
        txtD_QtyReq.Text = ""
        txtD_QtyRcvd.Text = ""
        txtD_QtyBal.Text = ""
        lblD_UOM.Text = ""
    End Sub

    ''' <summary>
    ''' Clears in stages that depend on which fields are filled. With item "A" and pallet "P1", the
    ''' pallet, carton count, last carton and location all stay. With no item and pallet "P1", the
    ''' pallet is cleared first, so the final block also clears the carton count, last carton no and
    ''' location. The location is cleared at the start whenever no pallet is entered.
    ''' </summary>
    Private Sub ClearTrxPage()
        If cboT_PalletNo.Text = "" And txtT_Location.Text <> "" Then txtT_Location.Text = ""
        If txtT_ItemNo.Text = "" Then cboT_PalletNo.Text = ""
        T_ClearTextBoxes(True)
        If cboT_PalletNo.Text = "" Then
            txtT_PalletCartonCount.Text = ""
            txtT_LastCartonNo.Text = ""
            txtT_Location.Text = ""
        End If
    End Sub

    Private Sub ClearTrxHistoryPage()
        txtTH_CartonNo.Text = ""
        txtTH_ItemNo.Text = ""
        txtTH_Qty.Text = ""
        txtTH_PalletNo.Text = ""
        lvwTH_Listview.Items.Clear()
    End Sub

    Private Sub ClearUndoPage()
    End Sub

    Private Sub ClearRepackPage()
        txtR_OuterCartonNo.Text = ""
        txtR_InnerCartonNo.Text = ""
        txtR_InnerCartonQty.Text = ""
        lblR_UOM.Text = ""
        txtR_OuterCartonQty.Text = ""
        lvwR_InnerCartonList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes active again, including when a popup child form closes.
    ''' m_LastActiveControlName says which button opened the popup, and each branch clears the name
    ''' so that the result is used only once.
    ''' </summary>
    Private Sub frmReceivingCarton_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' ============================================================================
        ' Purpose: This is the control center to take user input from other
        '          child form and take action based on the value that the
        '          child form left on the input stack.
        ' ============================================================================
        Dim strItemNo As String
        Dim strCartonID As String

        '----------------------------------------
        ' See if this form is called by any child form
        '----------------------------------------
        If m_LastActiveControlName <> "" Then
            '----------------------------------------
            ' Do what you need to it based on the return value
            ' of the child form, which was placed in a public
            ' variable such as g_frmPopup.SelectedResult.
            '----------------------------------------
            Select Case m_LastActiveControlName
                ' The header and detail pages are cleared and the client is stored with
                ' RememberClient only when the chosen client differs from the current one. Focus
                ' returns to the client box in every case.
                Case "btnH_Client"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtH_Client.Text Then
                            ClearHeaderPage()
                            ClearDetailPage()
                            txtH_Client.Text = g_frmPopup.SelectedResult
                            RememberClient(txtH_Client.Text)
                        End If
                    End If
                    g_FocusControl = txtH_Client
                ' The popup returns three values: receipt no, PO no and doc ref no. The receipt is
                ' loaded only when the chosen receipt differs from the current one and is not
                ' empty. Focus moves on to the PO field once a receipt number is present.
                Case "btnH_ReceiptNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtH_ReceiptNo.Text Then
                            ClearHeaderPage()
                            ClearDetailPage()
                            txtH_ReceiptNo.Text = g_frmPopup.SelectedResult
                            txtH_PONo.Text = g_frmPopup.SelectedResult2
                            txtH_DocRefNo.Text = g_frmPopup.SelectedResult3
                            If txtH_ReceiptNo.Text <> "" Then
                                GetReceiptRecord()
                            End If
                        End If
                        If txtH_ReceiptNo.Text <> "" Then
                            g_FocusControl = txtH_PONo
                        Else
                            g_FocusControl = txtH_ReceiptNo
                        End If
                    Else
                        g_FocusControl = txtH_ReceiptNo
                    End If
                Case "btnH_PONo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtH_ReceiptNo.Text Then
                            ClearHeaderPage()
                            ClearDetailPage()
                            txtH_ReceiptNo.Text = g_frmPopup.SelectedResult
                            txtH_PONo.Text = g_frmPopup.SelectedResult2
                            txtH_DocRefNo.Text = g_frmPopup.SelectedResult3
                            If txtH_ReceiptNo.Text <> "" Then
                                GetReceiptRecord()
                            End If
                        End If
                    Else
                        g_FocusControl = txtH_PONo
                    End If
                    g_FocusControl = txtH_PONo

                Case "btnT_Grade"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtT_Grade.Text Then
                            txtT_Grade.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    g_FocusControl = txtT_Grade

                ' A location is accepted only when the warehouse returned in SelectedResult2
                ' matches the user's warehouse. Otherwise an error is shown and the location text
                ' stays as it was.
                Case "btnT_PopupPickface"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult2 <> g_UserProfile.Warehouse Then
                            Sound_Error()
                            ErrorMsgBox("Locations in " & g_frmPopup.SelectedResult2 & " warehouse cannot be selected." _
                                  & ControlChars.CrLf _
                                  & ControlChars.CrLf _
                                  & "Please choose a location in " & g_UserProfile.Warehouse & ".", Me.Text)
                        Else
                            txtT_Location.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    g_FocusControl = txtT_Location

                ' Nothing is read from the popup here; the branch only returns focus to the item
                ' number.
                Case "btnT_ViewPallet"
                    m_LastActiveControlName = ""
                    g_FocusControl = txtT_ItemNo

                ' Takes the item and carton numbers from the per-user config keys instead of
                ' g_frmPopup. They are used only when the current tab page is 2 and both keys are
                ' non-empty.
                Case "TabControl1_SERIALS"
                    m_LastActiveControlName = ""
                    If CurrentTabControlPage = 2 Then
                        strItemNo = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "frmMiscRecordSerialCarton_ITEM_NO")
                        strCartonID = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "frmMiscRecordSerialCarton_CARTON_NO")
                        If strItemNo <> "" And strCartonID <> "" Then
                            txtT_ItemNo.Text = strItemNo
                            txtT_ItemNo.Tag_Validating = strItemNo
                            Dim bGotRecord As Boolean = False
                            Dim intASNQtyReq As Integer = 0
                            Dim intASNQtyRcvd As Integer = 0
                            Dim intASNQtyBal As Integer = 0
                            Dim intCartonSerialASNQty As Integer = 0


                            ' Setting SelectedIndex to 0 (Open Items) fires
                            ' cboReceiptItemDisplayMode_SelectedIndexChanged, which runs
                            ' D_Refresh. The list is then reloaded again on the next line before
                            ' it is scanned.
                            If cboD_ItemDisplayMode.SelectedIndex > 0 Then cboD_ItemDisplayMode.SelectedIndex = 0
                            RF3_RECEIPT_GET_ASN_ITEM_QTY()

                            intASNQtyReq = 0
                            intASNQtyRcvd = 0
                            intASNQtyBal = 0
                            Dim currentItem As ListViewItem
                            txtT_ItemDescription.Text = ""
                            ' The item can appear on more than one detail row, so Req (column 2)
                            ' and Rcvd (column 3) are summed over every matching row. Example:
                            ' rows with Req 10/Rcvd 4 and Req 5/Rcvd 0 give Req 15, Rcvd 4 and Bal
                            ' 11. The description comes from column 9 of the first matching row.
                            For Each currentItem In lvwD_Listview.Items
                                If currentItem.SubItems(1).Text = txtT_ItemNo.Text Then
                                    intASNQtyReq = intASNQtyReq + CInt2(currentItem.SubItems(2).Text)
                                    intASNQtyRcvd = intASNQtyRcvd + CInt2(currentItem.SubItems(3).Text)
                                    If txtT_ItemDescription.Text = "" Then
                                        txtT_ItemDescription.Text = currentItem.SubItems(9).Text
                                    End If
                                    bGotRecord = True
                                End If
                            Next currentItem
                            ' The balance is taken from the summed totals, not from column 4 of
                            ' any single row.
                            intASNQtyBal = intASNQtyReq - intASNQtyRcvd

                            txtT_ASNQtyReq.Text = intASNQtyReq
                            txtT_ASNQtyRcvd.Text = intASNQtyRcvd
                            txtT_ASNQtyBal.Text = intASNQtyBal

                            txtT_CartonNo.Text = strCartonID
                            intCartonSerialASNQty = 0

                            ' The quantity is the count returned for this client and carton, not a
                            ' value typed by the user.
                            intCartonSerialASNQty = SP_RF3_QUERY_CARTON_SERIAL_ASN_COUNT(txtH_Client.Text, txtT_CartonNo.Text)
                            txtT_Qty.Text = intCartonSerialASNQty
                        End If

                        ' Both keys are blanked even when only one was filled, so a later
                        ' activation cannot pick up stale values.
                        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_CARTON_NO", "")
                        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_ITEM_NO", "")
                    End If
                    ' Focus goes to the quantity field whether or not the page test above passed.
                    g_FocusControl = txtT_Qty

                Case "btnR_InnerCartonNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtR_InnerCartonNo.Text Then
                            txtR_InnerCartonNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    g_FocusControl = txtR_InnerCartonNo

            End Select

            ' Clears the name again after the Select, so a control name that matched no branch is
            ' not processed on the next activation.
            m_LastActiveControlName = ""
        End If

    End Sub

    ''' <summary>
    ''' Defines the columns of all three list views. Code in this class reads detail columns by
    ''' position: 1 item, 2 req, 3 rcvd, 4 bal, 5 UOM, 6 grade, 9 description. Reordering these
    ''' columns would break those reads. A width of 0 hides Lot No and Batch No, and -2 sizes a
    ''' column to its header text.
    ''' </summary>
    Private Sub InitListView()
        '----------------------------------------
        ' Header for Detail ListView
        '----------------------------------------
        With lvwD_Listview
            .Items.Clear()

            With .Columns
                .Clear()
                .Add("#", 30, HorizontalAlignment.Left)
                .Add("Item No", 100, HorizontalAlignment.Left)
                .Add("Req", 70, HorizontalAlignment.Right)
                .Add("Rcvd", 70, HorizontalAlignment.Right)
                .Add("Bal", 70, HorizontalAlignment.Right)
                .Add("UOM", -2, HorizontalAlignment.Left)
                .Add("Grade", -2, HorizontalAlignment.Left)
                .Add("Lot No", 0, HorizontalAlignment.Left)
                .Add("Batch No", 0, HorizontalAlignment.Left)
                .Add("Item Desc", -2, HorizontalAlignment.Left)
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        '----------------------------------------
        ' Header for Transaction History ListView
        '----------------------------------------
        With lvwTH_Listview
            .Items.Clear()

            With .Columns
                .Clear()
                .Add("#", 30, HorizontalAlignment.Left)
                .Add("Carton No", 130, HorizontalAlignment.Left)
                .Add("Item No", 100, HorizontalAlignment.Left)
                .Add("Qty", 70, HorizontalAlignment.Right)
                .Add("UOM", -2, HorizontalAlignment.Left)
                .Add("Pallet", -2, HorizontalAlignment.Left)
                .Add("Time", -2, HorizontalAlignment.Left)
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        '----------------------------------------
        ' Header for Inner Carton List ListView
        '----------------------------------------
        With lvwR_InnerCartonList
            .Items.Clear()

            With .Columns
                .Clear()
                .Add("#", 30, HorizontalAlignment.Left)
                .Add("Inner Ctn No", 100, HorizontalAlignment.Left)
            End With
            .FullRowSelect = True
            .View = View.Details
        End With
    End Sub

    ''' <summary>
    ''' Sets up the form once when it is loaded. The display-mode combo is given its items before
    ''' SelectedIndex is set, because setting the index fires D_Refresh.
    ''' </summary>
    Private Sub frmReceivingCarton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ============================================================================
        ' Purpose:  This is the entry point when the form is launched from
        '           the main menu.
        ' ============================================================================

        ' This method automatically resizes the current form for different 
        ' screen resolution and Pocket PC display orientation.
        InitFormSize(Me)

        ' This method automatically adds the "Menu" and "Close" menu
        ' into the main menu bar of the current form.
        ' This is the old way (.NET 1.0), but still required to revert 
        ' to this style if .NET 1.0 is used.
        InitMainMenu1(mainMenu1, PanelA, PanelB)

        ' This variable prevents user from selecting the next line of
        ' inner carton #. It is only used with frmReceivingCarton.vb.
        ' There is no need for unwanted long processing.
        m_RefreshInnerCartonListView = False

        ' Disable the controls in Repack tab.
        Panel_R.Enabled = False

        '---------------------------------------------------------------------
        ' Tab 0
        '---------------------------------------------------------------------

        ' Detail Section -------------------------------------------------------
        ' Hook up cboReceiptDetailDisplayMode to Combobox constant
        InitListView()
        With cboD_ItemDisplayMode
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Add(ML_Text("Open Items"))
            .Items.Add(ML_Text("Received Items"))
            .Items.Add(ML_Text("All Items"))
        End With
        ' Setting the index here runs D_Refresh through the SelectedIndexChanged handler.
        cboD_ItemDisplayMode.SelectedIndex = 0

        ' Select the first item.
        If lvwD_Listview.Items.Count > 0 Then
            lvwD_Listview.Items(0).Selected = True
        End If

        '---------------------------------------------------------------------
        ' Tab 1
        '---------------------------------------------------------------------

        ' Trx Section -----------------------------------------------------
        If g_UserProfile.UserAccessLevel >= 40 Then
            btnT_Add.Enabled = True
        Else
            btnT_Add.Enabled = False

        End If
        lblT_UnclosePallets.Text = ""
        ' The grade starts at "01". m_T_PreviousGrade keeps the same value, and btnD_Select later
        ' overwrites both with the detail row's grade.
        txtT_Grade.Text = "01"
        m_T_PreviousGrade = "01"

        '---------------------------------------------------------------------
        ' Tab 2
        '---------------------------------------------------------------------

        ' Undo Section -----------------------------------------------------
        If g_UserProfile.UserAccessLevel >= 40 Then
            btnU_Remove.Enabled = True
        Else
            btnU_Remove.Enabled = False
        End If
        cboU_PalletNo.Items.Clear()
        lvwD_Listview.Items.Clear()
        lvwTH_Listview.Items.Clear()
        ClearHeaderPage()
        ClearDetailPage()
        ClearTrxPage()
        ClearTrxHistoryPage()
        ClearUndoPage()

        txtH_Client.Text = g_Client

        ' Carton Label Control Section -----------------------------------------------------
        ' Allow either STD or ALT modes be set as default.
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        If m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
        End If

        ' Pallet Label Control Section -----------------------------------------------------
        ' Allow either STD or ALT modes be set as default.
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        If m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL"
        End If

        ' Store last used Receipt No and PO No for debugging purposes in HH.
        If clsDebugInfo.DebugEnabled = True Then
            ' When debug is on, the last receipt and PO numbers are restored from user config,
            ' which replaces the blanks set by ClearHeaderPage above.
            txtH_ReceiptNo.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RECEIPT_NO")
            txtH_PONo.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_PO_NO")
        End If

        ' Focus starts on the client field, which was filled from g_Client just above.
        SetFocusTextbox(txtH_Client, False)

        ' Translate all controls based on the selected language
        ML_InitCaptions(Me)

    End Sub

    ''' <summary>
    ''' CloseForm is called only when MinimizeBox is False.
    ''' </summary>
    Private Sub frmReceivingCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' ============================================================================
        ' Purpose: To hide it from the screen.
        ' ============================================================================
        If MinimizeBox = False Then CloseForm(Me)

    End Sub

#End Region

#Region "Form Details"
    ' ============================================================================
    ' Purpose: Handles various Form control events.
    ' ============================================================================
#Region "Tab 0"

#Region "Detail Section"
    ''' <summary>
    ''' Copies the selected detail row into the detail fields. If several rows are selected, the
    ''' last one wins. Quantities go through CDbl2. The grade from column 6 is kept in m_D_Grade so
    ''' that btnD_Select can carry it to the transaction tab.
    ''' </summary>
    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        Dim n As Integer
        For Each n In Me.lvwD_Listview.SelectedIndices
            txtD_ItemNo.Text = lvwD_Listview.Items(n).SubItems(1).Text
            txtD_ItemDescription.Text = lvwD_Listview.Items(n).SubItems(9).Text
            txtD_QtyReq.Text = CDbl2(lvwD_Listview.Items(n).SubItems(2).Text)
            txtD_QtyRcvd.Text = CDbl2(lvwD_Listview.Items(n).SubItems(3).Text)
            txtD_QtyBal.Text = CDbl2(lvwD_Listview.Items(n).SubItems(4).Text)
            lblD_UOM.Text = lvwD_Listview.Items(n).SubItems(5).Text

            m_D_Grade = lvwD_Listview.Items(n).SubItems(6).Text
        Next
    End Sub

    Private Sub D_ClearTextBoxes()
        txtD_ItemNo.Text = ""
        txtD_ItemDescription.Text = ""
        txtD_QtyReq.Text = ""
        txtD_QtyRcvd.Text = ""
        txtD_QtyBal.Text = ""
        lblD_UOM.Text = ""
    End Sub

    ''' <summary>
    ''' Runs both when the user changes the mode and when code sets SelectedIndex, as in Load and in
    ''' the serial-carton branch of Activated.
    ''' </summary>
    Private Sub cboReceiptItemDisplayMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboD_ItemDisplayMode.SelectedIndexChanged
        D_Refresh()
    End Sub

    Private Sub btnD_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Refresh.Click
        ' ============================================================================
        ' Purpose: Refresh
        ' ============================================================================
        D_Refresh()
    End Sub

    ''' <summary>
    ''' Both pallet combos are emptied before RF3_RECEIPT_GET_RECEIPT_PALLET reloads them.
    ''' m_btabDetail_Dirty is cleared only after both reloads have run.
    ''' </summary>
    Private Sub D_Refresh()
        ' ============================================================================
        ' Purpose: Refresh
        ' ============================================================================
        ShowWaitCursor()
        D_ClearTextBoxes()
        cboT_PalletNo.Items.Clear()
        cboU_PalletNo.Items.Clear()
        RF3_RECEIPT_GET_ASN_ITEM_QTY()
        RF3_RECEIPT_GET_RECEIPT_PALLET()
        m_btabDetail_Dirty = False
        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' Copies the chosen detail item to the transaction tab after two checks: the balance must not
    ''' be 0 and the product must be flagged for serial numbers. If no item is selected, the click
    ''' does nothing.
    ''' </summary>
    Private Sub btnD_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Select.Click
        '----------------------------------------
        ' Make sure the selected item is not already 
        ' been received in full quantity.  If so, do not
        ' proceed with the repack process.
        '----------------------------------------
        If txtD_ItemNo.Text <> "" Then
            ' A balance of exactly 0 stops the selection before any field on the transaction tab
            ' is changed.
            If CDbl2(txtD_QtyBal.Text) = 0 Then
                Sound_Error()
                ErrorMsgBox("Item " & txtD_ItemNo.Text & " has been fully received.", Me.Text)
                Exit Sub
            End If

            '----------------------------------------
            ' Update the quantity textboxes on Tab 2
            '----------------------------------------
            txtT_ItemNo.Text = txtD_ItemNo.Text
            ' The row's grade becomes both the current and the previous grade on the transaction
            ' tab.
            txtT_Grade.Text = m_D_Grade
            m_T_PreviousGrade = m_D_Grade

            '----------------------------------------
            ' Update product information
            '----------------------------------------
            If (m_ProductInfo.Client <> txtH_Client.Text) Or (m_ProductInfo.ItemNo <> txtT_ItemNo.Text) Then
                With m_ProductInfo
                    .Client = txtH_Client.Text
                    .ItemNo = txtT_ItemNo.Text
                End With
            End If

            '----------------------------------------
            ' Make sure the product has Serial No flag.
            '----------------------------------------
            If (m_ProductInfo.SerialNoFlag = "N") Or _
               (m_ProductInfo.SerialNoFlag = "") Then
                Sound_Error()
                ErrorMsgBox("Item No " & m_ProductInfo.ItemNo & " is not defined as a Serial No product.", Me.Text)
                Exit Sub
            End If

            ShowWaitCursor()
            ' Get outer carton limits to display on Tab 3 (repack tab) page
            GetOuterCartonLimits()
            HideWaitCursor()

            T_DisplayItemQty(False)
            ' Tag_Validating is set to match the item text just written.
            txtT_ItemNo.Tag_Validating = txtT_ItemNo.Text

            ' Index 2 is the transaction tab, the same index that MenuItem1 clears with
            ' ClearTrxPage.
            SwitchTabPage(2, True)

            ' With no pallet chosen, focus goes to the pallet combo and the carton field is
            ' skipped. Otherwise scanning starts at the carton number.
            If cboT_PalletNo.Text = "" Then
                cboT_PalletNo.Focus()
                Exit Sub
            End If
            SetFocusTextbox(txtT_CartonNo, False)

        End If

    End Sub

#End Region ' Detail Section

#End Region ' Tab 0

#End Region

#End Region ' FORM CONTROL

End Class
