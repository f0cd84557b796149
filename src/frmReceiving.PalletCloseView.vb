' Checks in (closes) receiving pallets and closes whole receipts, and handles the pallet
' selection, view-pallet, grade and header events of the receiving form. ClosePallet takes the
' pallet number from the combo of the tab whose close button was pressed and checks it in through
' a stored-procedure wrapper. It then fills the putaway location, removes the pallet from the
' open-pallet lists and resets every pallet field. Finally it uses the check-in result to decide
' whether to stay, go back to the header page, or start putaway. The TQ and TSK pallet combos are
' kept in step, and CurrentPalletNo and m_PalletInfo hold the one pallet being worked on, which
' every close clears. CloseReceipt refuses to run while unclosed pallets remain for the client's
' customisation, and it clears every page only when the close returns zero.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports System.IO.Ports
Imports System.ComponentModel

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Declarations"

#End Region

#Region "Close Pallet"

    'IF ClosePallet is successful and return zero, the focus goes back to the ScanPalletNo field and no more current pallet is assigned
    Private Sub ClosePallet(ByRef sender As Object)
        Dim intCheckInResult As Integer
        Dim intProcessingMode As Integer
        Dim strNextPutawayPallet As String = ""
        ' sender must be a Button, because DirectCast throws for any other control type; its name
        ' alone picks the tab for every later step.
        Dim strButtonName As String = DirectCast(sender, Button).Name
        Dim intTotalBoxScanned As Int32
        Dim strPalletNo As String
        Dim strPutawayLoc As String
        Dim strNextPutawayLoc As String
        Dim strNextPutawayMode As String

        intTotalBoxScanned = 0

        'Scan Pallet SKU
        Select Case strButtonName
            Case "btnTSK_ClosePallet"
                strPalletNo = cboTSK_PalletNo.Text

            Case "btnTQ_ClosePallet"
                strPalletNo = cboTQ_PalletNo.Text

            Case "btnTPC_ClosePallet"
                strPalletNo = cboTPC_PalletNo.Text

            ' Only the TSK, TQ and TPC close buttons are handled. Any other caller stops here with
            ' nothing changed.
            Case Else
                Sound_Error()
                ErrorMsgBox("System Error. ClosePallet not implemented for " & strButtonName, Me.Text)

                Exit Sub

        End Select

        ' An empty pallet number stops here before any check-in, and focus goes back to the
        ' matching pallet combo.
        If strPalletNo = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            Select Case strButtonName
                Case "btnTSK_ClosePallet"
                    cboTSK_PalletNo.Focus()
                Case "btnTQ_ClosePallet"
                    cboTQ_PalletNo.Focus()
                Case "btnTPC_ClosePallet"
                    cboTPC_PalletNo.Focus()
            End Select

        Else

            ' The outputs are reset because the TSK and TQ wrappers set the location only on
            ' success, so a failed check-in leaves strPutawayLoc empty and the location lookup
            ' after the check-in runs. For example, a failed TSK check-in returns -1, the location
            ' stays empty, and the lookup supplies it.
            strNextPutawayMode = ""
            strNextPutawayLoc = ""
            strPutawayLoc = ""
            intProcessingMode = 0

            'receipt checkin pallet
            Select Case strButtonName
                Case "btnTSK_ClosePallet"
                    ' The TSK and TQ wrappers read the pallet number from their own combo, not
                    ' from strPalletNo, so they must run before the combos are cleared further
                    ' down.
                    intCheckInResult = RF3_RECEIPT_CHECKIN_PALLET_trxsku(strPutawayLoc)

                Case "btnTQ_ClosePallet"
                    intCheckInResult = RF3_RECEIPT_CHECKIN_PALLET_trxqty(strPutawayLoc)

                Case "btnTPC_ClosePallet"
                    ' The check-in call shows its own error; its message is then no location.
                    SP_RF3_RECEIPT_CHECKIN_PALLET(txtH_Client.Text, txtH_ReceiptNo.Text, strPalletNo, g_UserProfile.Warehouse, g_UserProfile.ReceiptStation, g_UserProfile.UserID, intCheckInResult, strPutawayLoc)
                    If intCheckInResult < 0 Then strPutawayLoc = ""

            End Select
            'Get Flag PalletNeedPutawayAfterCheckIn
            If strPutawayLoc = "" Then SP_RF3_RECEIPT_GET_PALLET_PUTAWAY_LOCATION(txtH_Client.Text, txtH_ReceiptNo.Text, strPalletNo, strNextPutawayLoc, strPutawayLoc, strNextPutawayMode, True)

            ' A pallet is queued for putaway only when the check-in succeeded (result 0 or more)
            ' and the client's putaway-after-check-in flag is "Y". The putaway itself waits for
            ' the result handling below.
            If intCheckInResult >= 0 Then 'the previous pallet is checked in successfully...
                'Next Pallet to be putaway
                If m_ClientInfo.ReceiptCallPutawayAfterCheckinFlag = "Y" Then ' call putaway, the scan pallet no will be taken as putaway pallet
                    strNextPutawayPallet = strPalletNo
                End If
            End If

            'Put the pallet location to the location field
            Select Case strButtonName
                Case "btnTSK_ClosePallet"
                    ' The location is shown even after a failed check-in, and in that case it
                    ' holds whatever the lookup returned.
                    txtTSK_Location.Text = strPutawayLoc

                    ' The pallet is removed from its own list and from the other list it shares
                    ' with the TQ tab, and the unclosed-pallet counts are then refreshed. Contains
                    ' guards Remove for a pallet number that was typed rather than picked.
                    If cboTSK_PalletNo.Items.Contains(strPalletNo) = True Then
                        cboTSK_PalletNo.Items.Remove(strPalletNo)
                        TSK_RefreshUnclosePallets()
                    End If

                    If cboTQ_PalletNo.Items.Contains(strPalletNo) = True Then
                        cboTQ_PalletNo.Items.Remove(strPalletNo)
                        TQ_RefreshUnclosePallets()
                    End If


                Case "btnTQ_ClosePallet"
                    txtTQ_Location.Text = strPutawayLoc

                    If cboTQ_PalletNo.Items.Contains(strPalletNo) = True Then
                        cboTQ_PalletNo.Items.Remove(strPalletNo)
                        TQ_RefreshUnclosePallets()
                    End If

                    If cboTSK_PalletNo.Items.Contains(strPalletNo) = True Then
                        cboTSK_PalletNo.Items.Remove(strPalletNo)
                        TSK_RefreshUnclosePallets()
                    End If

                ' The TPC pallet is shared with the TQ tab, so both lists are cleaned.
                Case "btnTPC_ClosePallet"
                    txtTPC_Location.Text = strPutawayLoc

                    If cboTPC_PalletNo.Items.Contains(strPalletNo) = True Then
                        cboTPC_PalletNo.Items.Remove(strPalletNo)
                        TPC_RefreshUnclosePallets()
                    End If

                    If cboTQ_PalletNo.Items.Contains(strPalletNo) = True Then
                        cboTQ_PalletNo.Items.Remove(strPalletNo)
                        TQ_RefreshUnclosePallets()
                    End If

            End Select

            'Go back to start over
            cboTQ_PalletNo.Text = ""
            ' Every close resets all three pallet combos, the current pallet, the TQ item fields
            ' and the attribute pages, whatever the check-in result, so the next scan starts with
            ' no pallet assigned.
            cboTQ_PalletNo.SelectedIndex = -1
            btnTQ_ViewPallet.ForeColor = Color.Black

            cboTSK_PalletNo.Text = ""
            cboTSK_PalletNo.SelectedIndex = -1

            cboTPC_PalletNo.Text = ""
            cboTPC_PalletNo.SelectedIndex = -1

            CurrentPalletNo = ""
            m_PalletInfo.PalletNo = ""

            txtTQ_ItemNo.Text = ""
            btnTQ_Serial.Visible = False
            txtTQ_ItemDescription.Text = ""
            txtTQ_Qty.Text = ""

            ClearAttr1Page()
            ClearAttr2Page()
            ClearAttr3Page()
            ClearAttr4Page()

            CurrentPalletItemCount = 0

            ' Result 0 is a normal close and 1 means the receipt's ASN is complete. Any other
            ' value, including negative failures, leaves the user on the current page with no
            ' sound from this method.
            Select Case intCheckInResult
                Case 0

                    Sound_OK()

                    'Stay on screen
                    Select Case strButtonName

                        Case "btnTSK_ClosePallet"
                            Me.cboTSK_PalletNo.Focus()

                        Case "btnTQ_ClosePallet"
                            Me.cboTQ_PalletNo.Focus()

                        Case "btnTPC_ClosePallet"
                            Me.cboTPC_PalletNo.Focus()

                    End Select

                    ' PutawayPallet gets the closed pallet's number, which was saved in
                    ' strNextPutawayPallet before the combos were cleared.
                    If strNextPutawayPallet <> "" Then
                        PutawayPallet(strNextPutawayPallet)
                    End If

                Case 1
                    'Close pallet and close asn, Send up to Main Menu
                    Sound_Attention()

                    ' With auto-close on, the tab's remaining pallet list decides the page.
                    ' Closing the only listed TQ pallet leaves Items.Count at 0, so the user goes
                    ' to page 0; if the list held 3 pallets, 2 remain after the removal above and
                    ' the user stays on the tab.
                    If m_ClientInfo.ReceiptAutoCloseASNFlag = "Y" Then
                        Select Case strButtonName
                            Case "btnTSK_ClosePallet"
                                intTotalBoxScanned = cboTSK_PalletNo.Items.Count
                            Case "btnTQ_ClosePallet"
                                intTotalBoxScanned = cboTQ_PalletNo.Items.Count
                            Case "btnTPC_ClosePallet"
                                intTotalBoxScanned = cboTPC_PalletNo.Items.Count
                        End Select

                        If intTotalBoxScanned = 0 Then
                            ' The current page is recorded as the previous page before every
                            ' SwitchTabPage call in this file.
                            m_PreviousTabControlPage = m_CurrentTabControlPage
                            SwitchTabPage(0, True)
                        End If

                        If strNextPutawayPallet <> "" Then
                            PutawayPallet(strNextPutawayPallet)
                        End If

                    Else
                        ' With auto-close off, result 1 always returns to page 0 and clears the
                        ' header and attribute pages, so a new receipt number can be scanned.
                        m_PreviousTabControlPage = m_CurrentTabControlPage
                        SwitchTabPage(0, True)

                        ClearHeaderPage()
                        ClearAttr1Page()
                        ClearAttr2Page()
                        ClearAttr3Page()
                        ClearAttr4Page()

                        SetFocusTextbox(txtH_ReceiptNo, False)
                        If strNextPutawayPallet <> "" Then
                            PutawayPallet(strNextPutawayPallet)
                        End If

                    End If

                Case Else
                    'Stay on screen

            End Select

        End If

    End Sub


#End Region

#Region "Receive to Quantity"

    ''' <summary>
    ''' Checks in the pallet named in the TQ combo. strMsg carries the error text on a negative
    ''' result and the putaway location otherwise, and only the location is copied to
    ''' PutawayLocation. Unlike the SKU wrapper, it plays no error sound.
    ''' </summary>
    Private Function RF3_RECEIPT_CHECKIN_PALLET_trxqty(Optional ByRef PutawayLocation As String = "") As Int32

        Dim strMsg As String = ""
        Dim intResult As Int32

        SP_RF3_RECEIPT_CHECKIN_PALLET(txtH_Client.Text, txtH_ReceiptNo.Text, cboTQ_PalletNo.Text, g_UserProfile.Warehouse, g_UserProfile.ReceiptStation, g_UserProfile.UserID, intResult, strMsg)

        If intResult < 0 Then
            ErrorMsgBox("Error : " & intResult.ToString & vbNewLine & vbNewLine & strMsg, "Check In Pallet")
        Else
            PutawayLocation = strMsg
        End If

        ' The label is printed only when the check-in succeeded. An empty label name turns
        ' printing off.
        If intResult >= 0 And m_PalletLabelName <> "" Then

            ' One pallet label is printed, either through the direct printing procedure or through
            ' the generic print queue using m_PalletLabelName and m_PalletLabelMode. The unused
            ' queue parameters are passed as Nothing.
            If g_ZebraNetbridgePrinting = True Then
                SP_RF3_PRINT_ZEBRA_RECEIPT_PALLET(1, cboTQ_PalletNo.Text)
            Else
                SP_RF_PRINT_QUEUE(1, m_PalletLabelName, cboTQ_PalletNo.Text, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, m_PalletLabelMode)
            End If

        End If

        Return intResult

    End Function

#End Region

#Region "Receive to SKU"

    ''' <summary>
    ''' Does the same check-in as the TQ wrapper, but for the TSK combo's pallet, with an error
    ''' sound and no label printing.
    ''' </summary>
    Private Function RF3_RECEIPT_CHECKIN_PALLET_trxsku(Optional ByRef PutawayLocation As String = "") As Int32

        Dim strMsg As String = ""
        Dim intResult As Int32

        SP_RF3_RECEIPT_CHECKIN_PALLET(txtH_Client.Text, txtH_ReceiptNo.Text, cboTSK_PalletNo.Text, g_UserProfile.Warehouse, g_UserProfile.ReceiptStation, g_UserProfile.UserID, intResult, strMsg)

        If intResult < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & intResult.ToString & vbNewLine & vbNewLine & strMsg, "Check In Pallet - SKU")
        Else
            PutawayLocation = strMsg
        End If

        Return intResult

    End Function

#End Region

#Region "Receive to BeldaVik"

    ''' <summary>
    ''' Checks in the HB combo's pallet and returns only the result code. strMsg is dropped on
    ''' success, so no putaway location comes back.
    ''' </summary>
    Private Function RF3_RECEIPT_CHECKIN_PALLET_beldavik() As Int32

        Dim strMsg As String = ""
        Dim intResult As Int32

        SP_RF3_RECEIPT_CHECKIN_PALLET(txtH_Client.Text, txtH_ReceiptNo.Text, cboTHB_PalletNo.Text, g_UserProfile.Warehouse, g_UserProfile.ReceiptStation, g_UserProfile.UserID, intResult, strMsg)

        If intResult < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & intResult.ToString & vbNewLine & vbNewLine & strMsg, "Check In Pallet - HB")
        End If

        Return intResult

    End Function

#End Region

#Region "Panel Header Click Events"


    ''' <summary>
    ''' Clicking header panel A does the same as the Clear button: it wipes the form and returns
    ''' focus to the receipt number.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
        SetFocusTextbox(txtH_ReceiptNo, False)
    End Sub

    ''' <summary>
    ''' Clicking panel B calls GetReceiptRecord to load the receipt again.
    ''' </summary>
    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetReceiptRecord()
    End Sub

    Private Sub btnH_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Clear.Click
        ClearAll()
        SetFocusTextbox(txtH_ReceiptNo, False)
    End Sub

    Private Sub btnH_CloseReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_CloseReceipt.Click

        ' This check uses the status held in m_ReceiptHeader as it was last loaded.
        If m_ReceiptHeader.Status = "CLOSED" Then
            Sound_Error()
            ErrorMsgBox("Receipt is already closed.", "Error!")
            Exit Sub
        End If

        Sound_Beep()

        If YesNoMsgBox("Are you sure you want to CLOSE the receipt?", "Confirm CLOSE Receipt", 1) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' True marks the close as started by the user; other callers of CloseReceipt get the
        ' default False.
        CloseReceipt(True)

    End Sub


    ''' <summary>
    ''' Both header fields must be filled. Each failure focuses the missing field and stops before
    ''' any pallet check.
    ''' </summary>
    Private Sub CloseReceipt(Optional ByVal bManualActivation As Boolean = False)
        Dim intResult As Integer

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

        ' Customisation codes "BELDAVIK" and "2" check the HB pallets and send the user to page 16.
        ' An empty code checks the TQ pallets on page 2. Any other code skips the open-pallet
        ' checks entirely.
        If m_ClientInfo.CustomisationCode = "BELDAVIK" Or m_ClientInfo.CustomisationCode = "2" Then
            'Customised Logic - No unclose pallet
            If lblTHB_UnclosePallets.Text <> "" Then
                ' A non-empty label means an unclosed-pallet count was filled in. The combo check
                ' that follows also blocks the close while any pallet is still listed, even if the
                ' label is blank.
                Sound_Error()
                ErrorMsgBox("There are " & lblTHB_UnclosePallets.Text & " pallet/s that have not been Closed/Putaway!", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(16, True)
                Exit Sub
            End If

            If cboTHB_PalletNo.Items.Count > 0 Then
                Sound_Error()
                ErrorMsgBox("There are pending pallets that have not been Closed (ie. checked in)/Putaway!", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(16, True)
                Exit Sub
            End If

        ElseIf m_ClientInfo.CustomisationCode = "" Then
            'Typical Logic - No unclose pallet
            If lblTQ_UnclosePallets.Text <> "" Then
                Sound_Error()
                ErrorMsgBox("There are " & lblTQ_UnclosePallets.Text & " pallet/s that have not been Closed (ie. checked in)!", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(2, True)
                Exit Sub
            End If

            If cboTQ_PalletNo.Items.Count > 0 Then
                Sound_Error()
                ErrorMsgBox("There are pending pallets that have not been Closed (ie. checked in)!", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(2, True)
                Exit Sub
            End If
        End If

        ' Only a zero result clears every page, including all transaction tabs, and refocuses the
        ' receipt number; any other result leaves the screen as it was.
        intResult = RF3_RECEIPT_CLOSE_RECEIPT(bManualActivation)

        If intResult = 0 Then
            ClearHeaderPage()
            ClearAttr1Page()
            ClearAttr2Page()
            ClearAttr3Page()
            ClearAttr4Page()

            ClearTrxQtyPage(True)
            ClearTrxSKUPage(True)
            ClearTrxPPQCTNPage(True)
            ClearTrxSerialPage()
            ClearTrxHBPage(True)

            SetFocusTextbox(txtH_ReceiptNo, False)
        End If

    End Sub

#End Region

#Region "Pallet Control Change Events"


    ''' <summary>
    ''' The TSK and TQ combos mirror each other, so a pallet picked on either tab becomes
    ''' CurrentPalletNo and is written into m_PalletInfo with the header client.
    ''' </summary>
    Private Sub cboT_PalletNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                                    cboTQ_PalletNo.SelectedIndexChanged, _
                                                    cboTSK_PalletNo.SelectedIndexChanged, _
                                                    cboTHB_PalletNo.SelectedIndexChanged

        Select Case DirectCast(sender, ComboBox).Name

            Case "cboTSK_PalletNo"
                If cboTSK_PalletNo.Text <> "" Then
                    cboTQ_PalletNo.Text = cboTSK_PalletNo.Text
                    CurrentPalletNo = cboTQ_PalletNo.Text

                    m_PalletInfo.ListProcessingMode = 0
                    m_PalletInfo.Client = txtH_Client.Text
                    m_PalletInfo.PalletNo = cboTQ_PalletNo.Text

                    ' A red View Pallet button flags a pallet whose status in m_PalletInfo is DATA
                    ' ENTRY. The TSK case leaves the TQ location field unchanged, while the TQ
                    ' case fills it from the assigned putaway location.
                    If m_PalletInfo.PL_Status = "DATA ENTRY" Then
                        btnTQ_ViewPallet.ForeColor = Color.Red
                    Else
                        btnTQ_ViewPallet.ForeColor = Color.Black
                    End If

                End If

            Case "cboTQ_PalletNo"
                If cboTQ_PalletNo.Text <> "" Then
                    cboTSK_PalletNo.Text = cboTQ_PalletNo.Text
                    CurrentPalletNo = cboTQ_PalletNo.Text

                    m_PalletInfo.ListProcessingMode = 0
                    m_PalletInfo.Client = txtH_Client.Text
                    m_PalletInfo.PalletNo = cboTQ_PalletNo.Text
                    txtTQ_Location.Text = m_PalletInfo.AssignedPutawayLocation

                    If m_PalletInfo.PL_Status = "DATA ENTRY" Then
                        btnTQ_ViewPallet.ForeColor = Color.Red
                    Else
                        btnTQ_ViewPallet.ForeColor = Color.Black
                    End If

                End If

                ' Focus moves to the item field even when the combo text is empty.
                SetFocusTextbox(txtTQ_ItemNo, False)

            ' The HB combo is not mirrored to any other combo and recolours no button.
            Case "cboTHB_PalletNo"
                If cboTHB_PalletNo.Text <> "" Then
                    CurrentPalletNo = cboTHB_PalletNo.Text

                    m_PalletInfo.ListProcessingMode = 0
                    m_PalletInfo.Client = txtH_Client.Text
                    m_PalletInfo.PalletNo = cboTHB_PalletNo.Text
                    txtTHB_Location.Text = m_PalletInfo.AssignedPutawayLocation

                End If

                SetFocusTextbox(txtTHB_CartonNo, False)

        End Select

    End Sub

#End Region

#Region "View Pallet"

    ''' <summary>
    ''' Every tab requires a pallet number first. bStartReceiving becomes True only when
    ''' m_PalletInfo is empty or already holds this pallet and its status is DATA ENTRY; if
    ''' m_PalletInfo holds a different pallet, it stays False.
    ''' </summary>
    Private Sub btnT_ViewPallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                btnTQ_ViewPallet.Click, _
                                btnTHB_ViewPallet.Click, _
                                btnTSK_ViewPallet.Click, _
                                btnTPC_ViewPallet.Click

        Dim bStartReceiving As Boolean = False

        m_LastActiveControlName = DirectCast(sender, Button).Name

        Select Case m_LastActiveControlName

            Case "btnTQ_ViewPallet"

                If cboTQ_PalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTQ_PalletNo.Focus()

                    Exit Sub
                End If

                bStartReceiving = False
                If m_PalletInfo.PalletNo = "" Or m_PalletInfo.PalletNo = cboTQ_PalletNo.Text Then

                    ' An empty m_PalletInfo is pointed at the combo's pallet, and one already on
                    ' this pallet is refreshed before its status is checked.
                    If m_PalletInfo.PalletNo = "" Then
                        m_PalletInfo.ListProcessingMode = 0
                        m_PalletInfo.Client = txtH_Client.Text
                        m_PalletInfo.PalletNo = cboTQ_PalletNo.Text
                    Else
                        m_PalletInfo.Refresh()
                    End If

                    If m_PalletInfo.PL_Status = "DATA ENTRY" Then

                        bStartReceiving = True

                    End If
                End If

                g_frmPopup.PopupPalletItemStandard(Me, txtTQ_ItemNo, txtH_Client.Text, cboTQ_PalletNo.Text, False, bStartReceiving)

            Case "btnTSK_ViewPallet"

                If cboTSK_PalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTSK_PalletNo.Focus()

                    Exit Sub
                End If

                bStartReceiving = False
                If m_PalletInfo.PalletNo = "" Or m_PalletInfo.PalletNo = cboTSK_PalletNo.Text Then

                    If m_PalletInfo.PalletNo = "" Then
                        m_PalletInfo.ListProcessingMode = 0
                        m_PalletInfo.Client = txtH_Client.Text
                        m_PalletInfo.PalletNo = cboTSK_PalletNo.Text
                    Else
                        m_PalletInfo.Refresh()
                    End If

                    If m_PalletInfo.PL_Status = "DATA ENTRY" Then
                        bStartReceiving = True
                    End If

                End If

                ' The TSK popup is given txtTQ_ItemNo as its target field, not a TSK field.
                g_frmPopup.PopupPalletItemStandard(Me, txtTQ_ItemNo, txtH_Client.Text, cboTSK_PalletNo.Text, False, bStartReceiving)

            Case "btnTHB_ViewPallet"

                If cboTHB_PalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTHB_PalletNo.Focus()

                    Exit Sub
                End If

                ' The HB popup is always opened with start-receiving set to False.
                g_frmPopup.PopupPalletItemStandard(Me, txtTHB_ItemNo, txtH_Client.Text, cboTHB_PalletNo.Text, False, False)

            Case "btnTPC_ViewPallet"

                If cboTPC_PalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTPC_PalletNo.Focus()

                    Exit Sub
                End If

                bStartReceiving = False
                If m_PalletInfo.PalletNo = "" Or m_PalletInfo.PalletNo = cboTPC_PalletNo.Text Then

                    If m_PalletInfo.PalletNo = "" Then
                        m_PalletInfo.ListProcessingMode = 0
                        m_PalletInfo.Client = txtH_Client.Text
                        m_PalletInfo.PalletNo = cboTPC_PalletNo.Text
                    Else
                        m_PalletInfo.Refresh()
                    End If

                    If m_PalletInfo.PL_Status = "DATA ENTRY" Then

                        bStartReceiving = True

                    End If
                End If

                g_frmPopup.PopupPalletItemStandard(Me, txtTPC_ItemNo, txtH_Client.Text, cboTPC_PalletNo.Text, False, bStartReceiving)

        End Select

    End Sub
#End Region

#Region "Control Entering Events"

    ''' <summary>
    ''' Hands the form and its CancelEventArgs to ClosingForm whenever the form is closing.
    ''' </summary>
    Private Sub frmReceiving_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

#End Region

#Region "Show Grades"

    Private Sub btnT_Grade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                                    btnTQ_Grade.Click, _
                                                    btnTHB_Grade.Click


        ' The pressed button's name is stored in m_LastActiveControlName, as in the View Pallet
        ' handler, and it picks which grade field the client-grades popup fills.
        m_LastActiveControlName = DirectCast(sender, Button).Name

        Select Case m_LastActiveControlName
            Case "btnTQ_Grade"
                g_frmPopup.PopupClientGrades(Me, txtTQ_Grade, m_ClientInfo)
            Case "btnTHB_Grade"
                g_frmPopup.PopupClientGrades(Me, txtTHB_Grade, m_ClientInfo)

        End Select

    End Sub
#End Region

End Class
