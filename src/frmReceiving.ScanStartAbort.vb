' Drives the scan sessions on the receiving form's SKU (TSK) and carton (TPC) transaction pages,
' plus a few header, navigation and popup handlers. A Start handler validates its page, then
' switches it into a scanning state: panel enabled, grid cleared, Start and Close Pallet off,
' Abort and Post on. Abort, and a successful SKU post, reverse that state, so Start is enabled
' exactly when Abort and Post are not. The SKU post hands the grid to TSK_PostTrx_Processing and
' acts on its numeric return code.
Option Explicit On 

Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary

Imports NetworkPrintingHelper
Imports System.Net.Sockets

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

    Private Sub ClearFields_TPC()
        'Clear Transaction fields
        If txtTPC_ItemNo.Text = "" Then
            ClearTrxPPQCTNPage(True)
        Else
            ClearTrxPPQCTNPage(False)
        End If
        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()

        'Set the focus to the appropriate textbox:
        If cboTPC_PalletNo.Text = "" Then
            cboTPC_PalletNo.Focus()
        Else
            SetFocusTextbox(txtTPC_ItemNo, False)
        End If
    End Sub

    Private Sub txtH_PONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_PONo.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            ' ProcessText2 runs before the header check, and the header is saved only for a
            ' receipt that does not yet exist and only once both client and receipt number are
            ' filled, so an existing receipt is never re-saved from here.
            ProcessText2(txtH_PONo)

            If Not m_ReceiptHeader.ReceiptExists Then
                If txtH_Client.Text <> "" And txtH_ReceiptNo.Text <> "" Then
                    SaveReceiptHeader()
                End If
            End If
        End If
    End Sub

    Private Sub btnOHB_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOHB_Back.Click
        ' The page being left is recorded before the switch so the previous page stays known after
        ' SwitchTabPage changes the current one.
        m_PreviousTabControlPage = m_CurrentTabControlPage

        SwitchTabPage(16, True)
    End Sub

    Private Sub btnTHB_SOInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTHB_SOInfo.Click
        m_PreviousTabControlPage = m_CurrentTabControlPage

        SwitchTabPage(17, True)
    End Sub

    Private Sub btnA1_CustomLotNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA1_CustomLotNo.Click
        ' The clicked button's name is stored before the popup opens; the popup receives the
        ' custom lot textbox as its target, filtered by the header client and receipt number.
        m_LastActiveControlName = CType(sender, Button).Name

        g_frmPopup.PopupReceiptCustomLotNos(Me, txtA1_CustomLotNo, txtH_Client.Text, txtH_ReceiptNo.Text)
    End Sub

    Private Sub btnTQ_QtyBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_QtyBal.Click
        m_LastActiveControlName = CType(sender, Button).Name

        ' All four inputs are assigned before Calculate runs, and Calculate runs before the form
        ' is shown, so it appears with results already computed.
        m_frmQueryWholeLoose = CType(OpenForm("frmQueryWholeLoose", True), frmQueryWholeLoose)
        m_frmQueryWholeLoose.Client = txtH_Client.Text
        m_frmQueryWholeLoose.ItemNo = txtTQ_ItemNo.Text
        m_frmQueryWholeLoose.InUOM = lblTQ_ASNUOM.Text
        m_frmQueryWholeLoose.InQty = CDbl2(txtTQ_ASNQty.Text)

        m_frmQueryWholeLoose.Calculate()

        m_frmQueryWholeLoose.Show()
        m_frmQueryWholeLoose.BringToFront()
    End Sub

    Private Sub chkTQ_BondedStatus_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTQ_BondedStatus.CheckStateChanged, chkTHB_BondedStatus.CheckStateChanged
        ' Both bonded checkboxes share this handler, so whichever one changed last decides whether
        ' the custom lot textbox is enabled.
        EnableTextbox(txtA1_CustomLotNo, CType(sender, CheckBox).Checked)
    End Sub

    Private Sub cboTSK_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTSK_ActionMode.SelectedIndexChanged
        ' Only index 1 gets the red theme; every other index, including -1 for no selection, is
        ' forced back to 0. That assignment re-raises this event: for example, index 2 is set to
        ' 0, the nested call colours the controls and sets focus, then the outer call does the
        ' same again, and the recursion stops there because index 0 needs no change.
        Select Case cboTSK_ActionMode.SelectedIndex
            Case 1 'Identified Action Mode selected
                cboTSK_ActionMode.BackColor = Color.Red
                Panel_TSK.BackColor = Color.FromArgb(255, 192, 192)

            Case Else 'Keyboard-Action Mode selected
                If cboTSK_ActionMode.SelectedIndex <> 0 Then
                    cboTSK_ActionMode.SelectedIndex = 0
                End If
                cboTSK_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TSK.BackColor = Color.FromArgb(192, 192, 255)
        End Select

        SetFocusTextbox(txtTSK_SkuNo, False)
    End Sub

    Private Sub btnTSK_StartScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_StartScan.Click
        ' Checks run in a fixed order, stocktake flag, then pallet, then carton, and the first
        ' failure stops the start with an error sound and message.
        If m_ClientInfo.StkcountStocktakeFlag = "Y" Then
            Sound_Error()
            ErrorMsgBox(m_ClientInfo.Client & " is currently doing a STOCKTAKE evercise. No receiving is allowed.", Me.Text)
            Exit Sub
        End If

        If cboTSK_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboTSK_PalletNo.Focus()
            Exit Sub
        End If

        If chkTSK_CartonNo.Checked Then
            If txtTSK_CartonNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Carton No must be specified.", Me.Text)

                SetFocusTextbox(txtTSK_CartonNo, False)
                Exit Sub
            Else
                ' Client, carton method and carton are all set before CartonExists is read, so the
                ' lookup sees the current carton.
                m_CartonInfo.Client = txtH_Client.Text
                m_CartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                m_CartonInfo.Carton = txtTSK_CartonNo.Text
                If m_CartonInfo.CartonExists Then
                    ' A carton that already exists is rejected only when it sits on a different
                    ' pallet; one already on this pallet may be scanned again.
                    If m_CartonInfo.PalletNo <> cboTSK_PalletNo.Text Then
                        Sound_Error()
                        ErrorMsgBox("Carton " & txtTSK_CartonNo.Text & " already exists on pallet " & m_CartonInfo.PalletNo & " in location (" & m_CartonInfo.Warehouse & "," & m_CartonInfo.Location & ").", Me.Text)

                        SetFocusTextbox(txtTSK_CartonNo, False)
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Validation passed, so the page enters the scanning state; ResetTrxSKUPage and a
        ' successful post are the reverse steps.
        Me.Panel_TSK.Enabled = True

        cboTSK_ActionMode.SelectedIndex = 0
        lvwTSK_Listview.Items.Clear()
        EnableTextbox(txtTSK_SkuNo, True)
        txtTSK_SkuNo.Text = ""
        txtTSK_ScanQtyTotal.Text = ""
        btnTSK_StartScan.Enabled = False
        btnTSK_AbortScan.Enabled = True
        btnTSK_PostTrx.Enabled = True
        btnTSK_ClosePallet.Enabled = False

        SetFocusTextbox(txtTSK_SkuNo, False)
    End Sub

    Private Sub btnTPC_StartScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTPC_StartScan.Click
        If m_ClientInfo.StkcountStocktakeFlag = "Y" Then
            Sound_Error()
            ErrorMsgBox(m_ClientInfo.Client & " is currently doing a STOCKTAKE evercise. No receiving is allowed.", Me.Text)
            Exit Sub
        End If

        If cboTPC_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboTPC_PalletNo.Focus()
            Exit Sub
        End If

        ' Unlike the SKU page, this page needs an item number before scanning, and the carton
        ' textbox is the scan input that gets enabled.
        If txtTPC_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtTPC_ItemNo, False)
            Exit Sub
        End If

        Me.Panel_TPC.Enabled = True

        cboTPC_ActionMode.SelectedIndex = 0
        lvwTPC_Listview.Items.Clear()
        EnableTextbox(txtTPC_CartonNo, True)
        txtTPC_CartonNo.Text = ""
        txtTPC_ScanQtyTotal.Text = ""
        btnTPC_StartScan.Enabled = False
        btnTPC_AbortScan.Enabled = True
        btnTPC_PostTrx.Enabled = True
        btnTPC_ClosePallet.Enabled = False

        SetFocusTextbox(txtTPC_CartonNo, False)
    End Sub

    Private Sub btnTSK_AbortScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_AbortScan.Click
        ' Confirmation is asked only when the grid holds unposted rows; with an empty grid the
        ' page resets silently. Any answer other than Yes keeps the rows.
        If lvwTSK_Listview.Items.Count > 0 Then
            Sound_Attention()
            If YesNoMsgBox("Transactions in the grid have not been posted into the server. Are you sure you want to abort and lose all these transactions?", "Confirm Abort", 1) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        Me.ResetTrxSKUPage()
    End Sub

    Private Sub btnTPC_AbortScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTPC_AbortScan.Click
        If lvwTPC_Listview.Items.Count > 0 Then
            Sound_Attention()
            If YesNoMsgBox("Transactions in the grid have not been posted into the server. Are you sure you want to abort and lose all these transactions?", "Confirm Abort", 1) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        Me.ResetTrxPPQCTNPage()
    End Sub

    Private Sub ResetTrxSKUPage()
        ' Unlike the TPC reset, this also unchecks carton mode and disables the carton textbox and
        ' New Carton button, so the next session starts without a carton.
        chkTSK_CartonNo.Checked = False
        btnTSK_NewCartonNo.Enabled = False
        EnableTextbox(txtTSK_CartonNo, chkTSK_CartonNo.Checked)

        cboTSK_ActionMode.SelectedIndex = 0

        Me.Panel_TSK.Enabled = False

        EnableTextbox(txtTSK_SkuNo, False)
        txtTSK_SkuNo.Text = ""
        txtTSK_ScanQtyTotal.Text = ""
        lvwTSK_Listview.Items.Clear()
        btnTSK_StartScan.Enabled = True
        btnTSK_AbortScan.Enabled = False
        btnTSK_PostTrx.Enabled = False
        btnTSK_ClosePallet.Enabled = True
    End Sub

    Private Sub ResetTrxPPQCTNPage()
        cboTPC_ActionMode.SelectedIndex = 0

        Me.Panel_TPC.Enabled = False

        EnableTextbox(txtTPC_CartonNo, False)
        txtTPC_CartonNo.Text = ""
        txtTPC_ScanQtyTotal.Text = ""
        lvwTPC_Listview.Items.Clear()
        btnTPC_StartScan.Enabled = True
        btnTPC_AbortScan.Enabled = False
        btnTPC_PostTrx.Enabled = False
        btnTPC_ClosePallet.Enabled = True
    End Sub

    Private Sub RefreshTrxSKULabelCaption()
        ' Red bold marks the SKU label only in ValidateOnPostTrx mode; every other mode shows it
        ' plain black.
        If m_SKUTrxMode = SKUTrxModeEnum.ValidateOnPostTrx Then
            lblTSK_SkuNo.ForeColor = Color.Red
            BoldOn(lblTSK_SkuNo)
        Else
            lblTSK_SkuNo.ForeColor = Color.Black
            BoldOff(lblTSK_SkuNo)
        End If
    End Sub

    Private Sub RefreshTrxPPQCTNLabelCaption()
    End Sub

    Private Sub btnTSK_PostTrx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_PostTrx.Click
        ' Posting repeats the pallet and carton checks from Start, but not the stocktake check.
        If cboTSK_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboTSK_PalletNo.Focus()
            Exit Sub
        End If

        If chkTSK_CartonNo.Checked And txtTSK_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)

            SetFocusTextbox(txtTSK_CartonNo, False)
            Exit Sub
        End If

        Dim intRetval As Integer
        Dim strErrorMsg As String
        strErrorMsg = ""

        ' Return code contract as used below: 0 means fully posted, -1 means excess quantity, and
        ' any other value means a partial database update described in strErrorMsg.
        intRetval = TSK_PostTrx_Processing(strErrorMsg)

        Select Case intRetval
            'No errors
            Case 0
                Sound_OK()

                'Check if the entered Pallet No already exist in the pallet combo box
                If Not cboTSK_PalletNo.Items.Contains(cboTSK_PalletNo.Text) Then
                    cboTSK_PalletNo.Items.Insert(0, cboTSK_PalletNo.Text)
                    TSK_RefreshUnclosePallets()
                End If

                EnableTextbox(txtTSK_SkuNo, False)
                txtTSK_SkuNo.Text = ""
                lvwTSK_Listview.Items.Clear()
                ' The carton number is cleared only in carton mode, while the pallet number is
                ' kept, so the next session can continue on the same pallet.
                If chkTSK_CartonNo.Checked Then
                    txtTSK_CartonNo.Text = ""
                End If
                txtTSK_ScanQtyTotal.Text = ""

                If cboTSK_ActionMode.SelectedIndex <> 0 Then
                    cboTSK_ActionMode.SelectedIndex = 0
                End If
                Me.Panel_TSK.Enabled = False
                btnTSK_StartScan.Enabled = True
                btnTSK_AbortScan.Enabled = False
                btnTSK_PostTrx.Enabled = False
                btnTSK_ClosePallet.Enabled = True

                Exit Sub

            'Excess qty
            Case -1
                ' The grid and the scanning state are left untouched so the user can reduce
                ' quantities and post again.
                ErrorMsgBox("Please reduce the excess qty and click POST TRX button again.", "Excess Qty Error")

                SetFocusTextbox(txtTSK_SkuNo, False)
                Exit Sub

            Case Else
                ' The grid and buttons stay in the scanning state so that pressing POST TRX again
                ' resumes the partly completed posting.
                Sound_Error()

                ErrorMsgBox("Database was only partially updated. Please click POST TRX button to resume transaction posting!" & vbCrLf & vbCrLf & _
                            "Error Code " & intRetval.ToString & ":" & vbCrLf & strErrorMsg, "DB Update Error")

                SetFocusTextbox(txtTSK_SkuNo, False)
                Exit Sub
        End Select
    End Sub
End Class
