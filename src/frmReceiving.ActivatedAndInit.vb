' Resumes the receiving form's work after a lookup or pallet popup closes and sets up some of its
' controls. The Activated handler reads the button name held in m_LastActiveControlName and picks
' a branch. Each branch copies what was picked or deleted in g_frmPopup into the matching textbox
' or pallet list, then runs any follow-up loading or clearing. Each branch also sets
' g_FocusControl to a control on the page it came from. PostProcess_Qty runs customs checks before
' handing off to PostProcess_tabTrx. The other routines build the list view columns, report date
' entry errors and fill the receipt type combo from a stored procedure.
Imports System.Data.SqlServerCe

Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.clsLocations
Imports WMS_RF3.modUI
Imports WMS_RF3_ClassLibrary.clsUtility
Imports WMS_RF3_ClassLibrary
Imports Microsoft.VisualBasic.DateAndTime
Imports WMS_RF3.modSQL2K
Imports WMS_RF3.modRFC
Imports WMS_RF3_ControlLibrary
Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' An empty m_LastActiveControlName means there is nothing to resume. Otherwise exactly one
    ''' Case runs, and the name is cleared again after the Select, so a later activation does not
    ''' repeat that work.
    ''' </summary>
    Private Sub frmReceivingQty_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnH_Client"
                    ' The name is cleared before any work that can show a dialog, such as the
                    ' stocktake error below. When that dialog closes and the form is activated
                    ' again, this branch does not run a second time.
                    m_LastActiveControlName = ""

                    ' Only a True result resets the form. The header and all four attribute pages
                    ' are cleared so that no values entered under the previous client remain.
                    If modUI.Process_frm_Activated_btnClient(txtH_Client, txtH_ReceiptNo, m_ClientInfo, Me) Then

                        ClearHeaderPage()
                        ClearAttr1Page()
                        ClearAttr2Page()
                        ClearAttr3Page()
                        ClearAttr4Page()

                        ' A stocktake flag of "Y" disables saving and the five add and scan
                        ' buttons. Any other value, including an empty one, enables them again.
                        ' Switching from a client in stocktake to one that is not restores the
                        ' buttons.
                        If m_ClientInfo.StkcountStocktakeFlag = "Y" Then
                            modSound.Sound_Error()
                            ErrorMsgBox(m_ClientInfo.Client & " is currently doing a STOCKTAKE. No receiving is allowed.", Me.Text)
                            btnH_SaveReceipt.Enabled = False

                            btnTQ_Add.Enabled = False
                            btnTSK_StartScan.Enabled = False
                            btnTPC_StartScan.Enabled = False
                            btnTS_StartScan.Enabled = False
                            btnTHB_Add.Enabled = False
                        Else
                            btnH_SaveReceipt.Enabled = True

                            btnTQ_Add.Enabled = True
                            btnTSK_StartScan.Enabled = True
                            btnTPC_StartScan.Enabled = True
                            btnTS_StartScan.Enabled = True
                            btnTHB_Add.Enabled = True

                        End If

                        ' The caption depends on the client's flag. The doubled "&&" makes the
                        ' button show one literal ampersand. The SKU and carton tabs copy this
                        ' caption so all three close buttons match.
                        If m_ClientInfo.ReceiptCallPutawayAfterCheckinFlag = "Y" Then
                            btnTQ_ClosePallet.Text = modUI.ML_Text("C && P Pallet")
                        Else
                            btnTQ_ClosePallet.Text = modUI.ML_Text("Close Pallet")
                        End If
                        btnTSK_ClosePallet.Text = btnTQ_ClosePallet.Text
                        btnTPC_ClosePallet.Text = btnTQ_ClosePallet.Text
                    End If
                Case "btnH_ReceiptNo"
                    m_LastActiveControlName = ""

                    ' The receipt is reloaded only when the picked number differs from the one
                    ' shown. Picking the same receipt again keeps the current screen as it is.
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtH_ReceiptNo.Text Then
                            txtH_ReceiptNo.Text = g_frmPopup.SelectedResult

                            GetReceiptRecord()
                        End If
                    End If
                    g_FocusControl = txtH_ReceiptNo
                Case "btnH_DocRefNo"
                    m_LastActiveControlName = ""
                    ' The first popup result is compared with the receipt number, not the document
                    ' reference. The pages are cleared before the three results fill the receipt,
                    ' PO and document reference fields, so GetReceiptRecord loads into empty
                    ' pages.
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtH_ReceiptNo.Text Then
                            ClearHeaderPage()
                            ClearAttr1Page()
                            ClearAttr2Page()
                            ClearAttr3Page()
                            ClearAttr4Page()
                            txtH_ReceiptNo.Text = g_frmPopup.SelectedResult
                            txtH_PONo.Text = g_frmPopup.SelectedResult2
                            txtH_DocRefNo.Text = g_frmPopup.SelectedResult3

                            GetReceiptRecord()
                        End If
                    End If
                    g_FocusControl = txtH_ReceiptNo
                Case "btnH_PONo"
                    m_LastActiveControlName = ""
                    ' A new PO clears only the four attribute pages. The header, with its receipt
                    ' number, is kept.
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtH_PONo.Text Then

                            ClearAttr1Page()
                            ClearAttr2Page()
                            ClearAttr3Page()
                            ClearAttr4Page()

                            txtH_PONo.Text = g_frmPopup.SelectedResult
                            txtH_DocRefNo.Text = g_frmPopup.SelectedResult2
                        End If
                    End If
                    g_FocusControl = txtH_PONo
                Case "btnTQ_ViewPallet"
                    m_LastActiveControlName = ""
                    ' This runs only when the popup reports a deletion. The popup's second and
                    ' first results are passed to the removal routine in that order.
                    If g_frmPopup.IsDeleted Then

                        RF3A_RECEIPT_REMOVE_ITEM_FROM_PALLET(g_frmPopup.SelectedResult2, g_frmPopup.SelectedResult)

                        ' For ASN receipts, both dirty flags are set so the detail tab is rebuilt
                        ' from the database after the removal.
                        If m_ReceiptHeader.ASNFlag = "Y" Then
                            m_btabDetail_Dirty = True
                            m_btabDetail_Dirty_ReloadFromDB = True
                        End If

                        ' The pallet is re-read after the removal. If its status comes back empty,
                        ' its number is taken out of the pallet combo and the list of unclosed
                        ' pallets is rebuilt. A non-empty status leaves the combo unchanged.
                        m_PalletInfo.Refresh()
                        If m_PalletInfo.PL_Status = "" Then
                            If cboTQ_PalletNo.Items.Contains(m_PalletInfo.PalletNo) Then
                                cboTQ_PalletNo.Items.Remove(m_PalletInfo.PalletNo)

                                TQ_RefreshUnclosePallets()
                            End If
                        End If

                        ' The popup's first menu item is blanked and disabled, so the next use of
                        ' the popup does not start with it active.
                        g_frmPopup.MenuItem1.Text = ""
                        g_frmPopup.MenuItem1.Enabled = False
                    End If
                    g_FocusControl = cboTQ_PalletNo
                Case "btnTSK_ViewPallet"
                    m_LastActiveControlName = ""
                    ' This is the same removal sequence as the TQ branch, applied to the TSK
                    ' pallet combo and its refresh routine.
                    If g_frmPopup.IsDeleted Then
                        RF3A_RECEIPT_REMOVE_ITEM_FROM_PALLET(g_frmPopup.SelectedResult2, g_frmPopup.SelectedResult)

                        If m_ReceiptHeader.ASNFlag = "Y" Then
                            m_btabDetail_Dirty = True
                            m_btabDetail_Dirty_ReloadFromDB = True
                        End If

                        m_PalletInfo.Refresh()
                        If m_PalletInfo.PL_Status = "" Then
                            If cboTSK_PalletNo.Items.Contains(m_PalletInfo.PalletNo) Then
                                cboTSK_PalletNo.Items.Remove(m_PalletInfo.PalletNo)

                                TSK_RefreshUnclosePallets()
                            End If
                        End If

                        g_frmPopup.MenuItem1.Text = ""
                        g_frmPopup.MenuItem1.Enabled = False
                    End If
                    g_FocusControl = cboTSK_PalletNo
                Case "btnTPC_ViewPallet"
                    m_LastActiveControlName = ""
                    ' This is the same removal sequence again, for the TPC pallet combo.
                    If g_frmPopup.IsDeleted Then

                        RF3A_RECEIPT_REMOVE_ITEM_FROM_PALLET(g_frmPopup.SelectedResult2, g_frmPopup.SelectedResult)

                        If m_ReceiptHeader.ASNFlag = "Y" Then
                            m_btabDetail_Dirty = True
                            m_btabDetail_Dirty_ReloadFromDB = True
                        End If

                        m_PalletInfo.Refresh()
                        If m_PalletInfo.PL_Status = "" Then
                            If cboTPC_PalletNo.Items.Contains(m_PalletInfo.PalletNo) Then
                                cboTPC_PalletNo.Items.Remove(m_PalletInfo.PalletNo)

                                TPC_RefreshUnclosePallets()
                            End If
                        End If

                        g_frmPopup.MenuItem1.Text = ""
                        g_frmPopup.MenuItem1.Enabled = False
                    End If
                    g_FocusControl = cboTPC_PalletNo
                Case "btnTHB_ViewPallet"
                    m_LastActiveControlName = ""
                    ' Viewing a THB pallet only restores focus. No deletion is handled here.
                    g_FocusControl = cboTHB_PalletNo
                Case "btnTQ_Grade"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTQ_Grade.Text Then
                            txtTQ_Grade.Text = g_frmPopup.SelectedResult
                            ' The button name tells PostProcess_Grade which tab's grade was
                            ' changed. Me.Refresh then repaints the form before focus moves to the
                            ' quantity.
                            PostProcess_Grade("btnTQ_Grade")
                            Me.Refresh()
                        End If
                    End If
                    g_FocusControl = txtTQ_Qty
                Case "btnTHB_Grade"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTHB_Grade.Text Then
                            txtTHB_Grade.Text = g_frmPopup.SelectedResult
                            PostProcess_Grade("btnTHB_Grade")
                            Me.Refresh()
                        End If
                    End If
                    g_FocusControl = txtTHB_Qty
                Case "btnTQ_UOM"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' A UOM pick only replaces the text when it differs. Focus goes to the
                        ' quantity either way.
                        If g_frmPopup.SelectedResult <> txtTQ_UOM.Text Then
                            txtTQ_UOM.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    g_FocusControl = txtTQ_Qty
                Case "btnTHB_UOM"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTHB_UOM.Text Then
                            txtTHB_UOM.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    g_FocusControl = txtTHB_Qty
                Case "btnTQ_ItemNo"
                    m_LastActiveControlName = ""
                    ' A pick moves focus on to the quantity, and a cancel returns it to the item
                    ' field. The client and item are set on m_ProductInfo before the
                    ' post-processing routine is called.
                    If g_frmPopup.IsSelected Then
                        g_FocusControl = txtTQ_Qty

                        If g_frmPopup.SelectedResult <> txtTQ_ItemNo.Text Then
                            txtTQ_ItemNo.Text = g_frmPopup.SelectedResult

                            m_ProductInfo.Client = txtH_Client.Text
                            m_ProductInfo.ItemNo = txtTQ_ItemNo.Text
                            txtTQ_ItemNo_PostProcessing()
                        End If
                    Else
                        g_FocusControl = txtTQ_ItemNo
                    End If
                Case "btnTHB_ItemNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        g_FocusControl = txtTHB_Qty

                        If g_frmPopup.SelectedResult <> txtTHB_ItemNo.Text Then
                            txtTHB_ItemNo.Text = g_frmPopup.SelectedResult
                            ' For the THB tab, the item is not loaded into m_ProductInfo.
                            ' EnableTextBoxesFromProductAttr is called with the item textbox
                            ' instead.
                            EnableTextBoxesFromProductAttr(txtTHB_ItemNo)
                        End If
                    Else
                        g_FocusControl = txtTHB_ItemNo
                    End If
                Case "btnTPC_ItemNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        g_FocusControl = txtTPC_PPQPacking

                        If g_frmPopup.SelectedResult <> txtTPC_ItemNo.Text Then
                            txtTPC_ItemNo.Text = g_frmPopup.SelectedResult

                            ' The carton tab's item is also copied into the TQ item field, so both
                            ' tabs show the same item. Post-processing then runs for the carton
                            ' tab only.
                            txtTQ_ItemNo.Text = txtTPC_ItemNo.Text

                            m_ProductInfo.Client = txtH_Client.Text
                            m_ProductInfo.ItemNo = txtTPC_ItemNo.Text
                            txtTPC_ItemNo_PostProcessing()
                        End If
                    Else
                        g_FocusControl = txtTPC_ItemNo
                    End If
                Case "btnTQ_QtyBal"
                    ' This branch only clears the name. Nothing is copied and focus is not set.
                    m_LastActiveControlName = ""

                Case "btnA1_CustomLotNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtA1_CustomLotNo.Text Then
                            txtA1_CustomLotNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    g_FocusControl = txtA1_CustomLotNo
                Case "btnA2_PPQPacking"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' Packing and its quantity are copied from the first two results without
                        ' comparing them to the current text.
                        txtA2_PPQPacking.Text = g_frmPopup.SelectedResult
                        txtA2_PPQQty.Text = g_frmPopup.SelectedResult2
                    End If
                    g_FocusControl = txtA2_PPQPacking
                Case "btnTPC_PPQPacking"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        txtTPC_PPQPacking.Text = g_frmPopup.SelectedResult
                        txtTPC_PPQQty.Text = g_frmPopup.SelectedResult2

                        ' Val reads the leading number of the text. For example, "12" gives 12,
                        ' "12 pcs" gives 12, and an empty or non-numeric quantity gives 0.
                        m_PPQQty = Val(txtTPC_PPQQty.Text)
                    End If
                    ' This step runs even if the popup was cancelled. An empty packing keeps focus
                    ' on the packing field. A filled one moves to the carton number, but only when
                    ' Panel_TPC is enabled.
                    If txtTPC_PPQPacking.Text = "" Then
                        g_FocusControl = txtTPC_PPQPacking
                    Else
                        If Panel_TPC.Enabled Then
                            g_FocusControl = txtTPC_CartonNo
                        Else
                            g_FocusControl = txtTPC_PPQPacking
                        End If
                    End If
                Case "btnP_PONo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' The PO popup's result is written into txtP_ItemNo.
                        If g_frmPopup.SelectedResult <> txtP_ItemNo.Text Then
                            txtP_ItemNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    g_FocusControl = txtP_ItemNo
                Case "TAB_ASN_DETAILS_MENUITEM1"
                    m_LastActiveControlName = ""
                    ' Closing the ASN details menu popup only returns focus to the item display
                    ' mode combo.
                    g_FocusControl = cboD_ItemDisplayMode
            End Select

            ' Let's reset it so we don't process the same control again when we move to the next screen or dialog.
            m_LastActiveControlName = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 to let the caller continue and -1 to stop it. Otherwise it returns
    ''' PostProcess_tabTrx's result. Passing the in-bonded checkbox lets each tab use its own.
    ''' </summary>
    Private Function PostProcess_Qty(ByRef InBondedStatus_CHECKBOX As CheckBox) As Integer
        ' Both acknowledgements together skip all checks. For example, A1 visible and checked with
        ' A2 hidden returns 0. A1 checked with A2 visible but unchecked falls through to the
        ' customs check.
        If (chkA1_Acknowledge.Visible = True And chkA1_Acknowledge.Checked = True) AndAlso _
            ((chkA2_Acknowledge.Visible = False OrElse chkA2_Acknowledge.Checked)) Then
            Return 0
        End If

        PostProcess_Qty = -1

        ' CUSTOMS CHECKING
        If InBondedStatus_CHECKBOX.Checked Then
            ' An in-bonded entry needs a custom lot number. Without one, the attribute page 3 is
            ' shown, focus goes to the lot field, and -1 stops the caller.
            If txtA1_CustomLotNo.Text = "" Then
                ' If page 3 is already current, no switch is made. Otherwise the current page is
                ' saved in m_PreviousTabControlPage before switching.
                If m_CurrentTabControlPage = 3 Then
                Else
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(3, True)
                End If
                modUI.SetFocusTextbox(txtA1_CustomLotNo, False)

                Return -1
            End If
        End If

        ' The in-bonded box is unchecked, or the lot number is present, so the tab-specific
        ' processing decides the result.
        Return PostProcess_tabTrx(InBondedStatus_CHECKBOX)
    End Function

    ''' <summary>
    ''' Items and columns are cleared on each list view before its columns are added again, so
    ''' calling this more than once does not duplicate columns. The second argument of
    ''' LV_GridColumnHeader is -1 for most columns. A few columns get 5, 10 or 15.
    ''' </summary>
    Private Sub InitListView()
        Dim ClientCode As String
        Dim New_Columns As ListView.ColumnHeaderCollection

        With lvwD_Listview
            .Items.Clear()
            New_Columns = .Columns
            New_Columns.Clear()
            New_Columns.Add(LV_GridColumnHeader("#", -1, ""))

            ' The client code is the text before the first hyphen in g_Client. For example,
            ' "MIDEREL-01" gives "MIDEREL". A value with no hyphen is used whole, and an empty
            ' g_Client gives an empty code that falls to Case Else.
            ClientCode = Split(g_Client, "-")(0).ToString

            ' Only the MIDEREL client code passes 5 instead of -1 for the Item No column.
            Select Case ClientCode
                Case "MIDEREL"
                    New_Columns.Add(LV_GridColumnHeader("Item No", 5, ""))
                Case Else
                    New_Columns.Add(LV_GridColumnHeader("Item No", -1, ""))
            End Select

            New_Columns.Add(LV_GridColumnHeader("Req", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Rcvd", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Bal", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UOM", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Grade", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Lot No", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Batch No", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item Desc", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item Size", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item Color", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item Class", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Supplier", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Owner", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Country", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("PPQ Packing", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("PPQ Qty", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Remarks", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF1", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF2", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF3", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF4", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF5", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF6", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF7", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF8", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF9", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UDF10", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Expiry Date", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Mfg Date", -1, ""))
            ' Setting New_Columns to Nothing only drops the local reference. The columns stay on
            ' the list view.
            New_Columns = Nothing

            .FullRowSelect = True
            .View = View.Details
        End With

        With lvwP_Listview_old
            .Items.Clear()
            New_Columns = .Columns
            New_Columns.Clear()
            ' The older P list view gets a shorter set of eight columns.
            New_Columns.Add(LV_GridColumnHeader("#", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item No", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Req", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Rcvd", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Bal", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("UOM", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Batch", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item Desc", -1, ""))
            New_Columns = Nothing

            .FullRowSelect = True
            .View = View.Details
        End With

        With lvwTSK_Listview
            .Items.Clear()
            New_Columns = .Columns
            New_Columns.Clear()
            New_Columns.Add(LV_GridColumnHeader("#", -1, ""))
            ' The first three columns after "#" pass explicit values of 15, 10 and 10. The rest
            ' pass -1.
            New_Columns.Add(LV_GridColumnHeader("SKU No", 15, ""))
            New_Columns.Add(LV_GridColumnHeader("Scan Qty", 10, ""))
            New_Columns.Add(LV_GridColumnHeader("Extended Qty", 10, ""))
            New_Columns.Add(LV_GridColumnHeader("Item No", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item Size", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item Color", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item Class", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("Item Desc", -1, ""))
            New_Columns.Add(LV_GridColumnHeader("LUOM Qty", -1, ""))

            New_Columns = Nothing

            .FullRowSelect = True
            .View = View.Details

        End With

        With lvwTS_Listview
            .Items.Clear()
            New_Columns = .Columns
            New_Columns.Clear()
            ' The serial list has a single column and, unlike the others, no "#" column.
            New_Columns.Add(LV_GridColumnHeader("Serial No", -1, ""))
            New_Columns = Nothing

            .FullRowSelect = True
            .View = View.Details

        End With

        With lvwTPC_Listview
            .Items.Clear()
            New_Columns = .Columns
            New_Columns.Clear()
            New_Columns.Add(LV_GridColumnHeader("#", -1, ""))
            ' The carton list has only the row number and the carton number.
            New_Columns.Add(LV_GridColumnHeader("Carton No", 15, ""))

            New_Columns = Nothing

            .FullRowSelect = True
            .View = View.Details
        End With

    End Sub

    ''' <summary>
    ''' The handler has the (sender, EventArgs) shape, so it can be attached to an event. Because it
    ''' casts sender to DateTextBox, it can only be attached to DateTextBox controls. It shows that
    ''' control's error code, then a blank line, then its message.
    ''' </summary>
    Private Sub DateTextBoxErrorHandler(ByVal sender As Object, ByVal e As EventArgs)

        Sound_Error()
        ErrorMsgBox("Error Code : " & CType(sender, DateTextBox).ErrorCode & ControlChars.CrLf & ControlChars.CrLf & _
        CType(sender, DateTextBox).ErrorMsg, "Date Entry")

    End Sub

    ''' <summary>
    ''' Fills the receipt type combo from rows returned for category "RECEIPT" with an empty order
    ''' type. Items already in the combo are kept. Empty and duplicate types are skipped, so calling
    ''' this again adds only new types. The first entry is then selected.
    ''' </summary>
    Private Sub Init_cboH_ReceiptType()
        Dim SQLcmd As New SqlCommand
        Dim SQLread As SqlDataReader = Nothing
        Dim ReceiptType As String

        ' TestConnection receives the command before its type, text or parameters are set.
        TestConnection(SQLcmd)

        ShowWaitCursor()

        SQLcmd.CommandType = CommandType.StoredProcedure
        SQLcmd.CommandText = "rf3_wrapper_order_type_get"

        SQLcmd.Parameters.Add(New SqlParameter("@order_category", "RECEIPT"))
        SQLcmd.Parameters.Add(New SqlParameter("@order_type", ""))

        ReceiptType = ""
        Try
            SQLread = SQLcmd.ExecuteReader
            Do While SQLread.Read
                ' Assigning the column to a String throws if the value is DBNull. The Catch then
                ' shows the message, and any remaining rows are not read.
                ReceiptType = SQLread("order_type")

                ' IndexOf checks the existing items, so each type appears once even if the
                ' procedure returns it more than once.
                If (ReceiptType <> "") And (cboH_ReceiptType.Items.IndexOf(ReceiptType) < 0) Then
                    cboH_ReceiptType.Items.Add(ReceiptType)
                End If
            Loop

            ' If no type was loaded, setting index 0 throws ArgumentOutOfRangeException. The Catch
            ' reports it, leaving nothing selected.
            cboH_ReceiptType.SelectedIndex = 0

        Catch ex As Exception
            ' Any failure, including the empty-list selection case, is shown in a message box
            ' titled with the form's text instead of being raised.
            ErrorMsgBox(ex.Message, Me.Text)
        End Try

        ' The reader is closed in its own Try after the loading block, so it is closed whether
        ' loading succeeded or failed. A SqlException from Close is ignored.
        Try
            If SQLread IsNot Nothing Then SQLread.Close()
        Catch sqlex As SqlException
        End Try

        ' The wait cursor is hidden after both Try blocks, so it is restored on the error path as
        ' well.
        HideWaitCursor()
    End Sub
End Class
