' Handles the picking form's serial-scan tab and its SKU-scan tab. On Enter, the serial textbox
' handler normalises the scanned text and checks its length and check digit. It then adds the
' serial to lvwTS_Listview after duplicate, quantity and database-status checks, or removes it,
' depending on cboTS_ActionMode. Both action-mode combo boxes treat index 1 as remove and every
' other index as pick, and they recolour their panels to match. The SKU tab runs in a start, scan,
' then post-or-abort order: start locks the source fields and enables Panel_TSK. Post calls
' TSK_PostTrx_Processing, which routes to PickSO_SKU or PickWO_SKU by the header radio button; a
' non-negative result resets the page and loads the next pick line, and a positive result also
' closes out the order.
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3.modUI

Partial Public Class frmPicking
    Inherits CSForm

#Region " Tab 6 (Individual Item) Events "

    ''' <summary>
    ''' Checks run in a fixed order: uppercase, Data Identifier, GS1-128 parse, length, check digit,
    ''' then the pick or remove logic. Any failure exits early, and most of them clear the textbox.
    ''' </summary>
    Private Sub txtTS_SerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTS_SerialNo.KeyUp

        ' Every key other than Enter is ignored, so all validation runs once per completed scan,
        ' not per keystroke.
        If e.KeyCode <> Windows.Forms.Keys.Enter Then Exit Sub

        ' The pick branch uses blnFoundMatch for its duplicate check and the remove branch uses it
        ' for its lookup. Only one branch runs per call, so the single False start value serves
        ' both.
        Dim blnFoundMatch As Boolean = False
        ' i is counted by hand alongside the For Each, because Selected, EnsureVisible and
        ' RemoveAt all need the item's position rather than the item itself.
        Dim i As Integer

        ' Make sure all chars are in uppercase
        ProcessText2(txtTS_SerialNo)

        ' Process Data Identifier
        If Not DI_ProcessText(txtTS_SerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) Then
            ' Unlike the failures further down, a Data Identifier failure does not clear the
            ' textbox, so the rejected text stays visible.
            Sound_Error()
            ErrorMsgBox("""" & txtTS_SerialNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_SerialNo & """!", Me.Text)
            SetFocusTextbox(txtTS_SerialNo, False)
            Exit Sub
        End If

        ' If Data Identifier processing leaves the box empty, the handler exits here with no sound
        ' and no message.
        Dim strSerialNo As String
        strSerialNo = txtTS_SerialNo.Text
        If strSerialNo = "" Then Exit Sub

        ' Process GS1 128 Data
        If clsGS1_128.ProcessingEnabled Then
            clsGS1_128.Parse(txtTS_SerialNo.Text)
            clsGS1_128.UpdateSerialNoTextBox(txtTS_SerialNo)

            ' The serial is re-read after parsing, so the length, check-digit, duplicate and
            ' database checks use the parsed value. An empty result exits without an error
            ' message.
            strSerialNo = txtTS_SerialNo.Text
            If strSerialNo = "" Then Exit Sub
        End If

        ' Check length & checkdigit
        If m_ProductInfo.SerialLength <> 0 Then
            ' The length is checked against the text after Data Identifier processing and GS1-128
            ' parsing. A SerialLength of 0 turns the check off.
            If Len(strSerialNo) <> m_ProductInfo.SerialLength Then
                Sound_Error()
                ErrorMsgBox("Serial No " & txtTS_SerialNo.Text & " is not " & m_ProductInfo.SerialLength & " characters long!", "Error!")
                txtTS_SerialNo.Text = ""
                SetFocusTextbox(txtTS_SerialNo, False)
                Exit Sub
            End If
        End If
        ' Any flag value other than "Y" or "T" skips check-digit verification entirely. The third
        ' argument is True only for "T"; IIf returns Object, which is converted to Boolean for the
        ' call.
        If m_ClientInfo.SerialCheckdigitFlag = "Y" Or m_ClientInfo.SerialCheckdigitFlag = "T" Then
            If clsCheckdigit.VerifyCheckdigit(strSerialNo, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.SerialCheckdigitFlag = "T", True, False)) = False Then
                Sound_Error()
                ErrorMsgBox(txtTS_SerialNo.Text & " Checkdigit Error!", Me.Text)
                txtTS_SerialNo.Text = ""
                SetFocusTextbox(txtTS_SerialNo, False)
                Exit Sub
            Else
                ' Writes strSerialNo back only when it differs from the textbox, so the box shows
                ' the serial without its check digit.
                If strSerialNo <> txtTS_SerialNo.Text Then
                    txtTS_SerialNo.Text = strSerialNo
                End If
            End If
        End If

        ' Select pick mode
        If cboTS_ActionMode.SelectedIndex = 0 Then
            ' PICK mode

            ' Check if required qty has already been reached.
            If m_PickLine.QtyBal * m_ProductInfo.NumSerial = lvwTS_Listview.Items.Count Then
                ' The required count is QtyBal times NumSerial. For example, with QtyBal 3 and
                ' NumSerial 2, six serials are needed, and once six are listed every further pick
                ' scan is rejected here before any lookup.
                Sound_Error()
                If m_ProductInfo.NumSerial = 1 Then
                    ErrorMsgBox("Error: Required serials qty " & txtTQ_WOQtyOpen.Text & " has already been reached. No additional serials can be added.", Me.Text)
                Else
                    ' For multi-serial items, the shown total is Val of the open-quantity text
                    ' times NumSerial. For example, "4" with NumSerial 2 reports 8 serials for 4
                    ' units.
                    ErrorMsgBox("Error: Required serials qty " & Val(txtTQ_WOQtyOpen.Text) * m_ProductInfo.NumSerial & " for " & txtTQ_WOQtyOpen.Text & " " & lblTQ_WOUOM.Text & " of item " & m_ProductInfo.ItemNo & " has already been reached. No additional serials can be added.", Me.Text)
                End If
                txtTS_SerialNo.Text = ""
                SetFocusTextbox(txtTS_SerialNo, False)
                Exit Sub
            End If

            ' Check if serial already exists in the Serial listview
            i = -1
            ' The linear scan compares the listed text exactly. A match selects and scrolls to the
            ' existing entry, so the operator can see it behind the error message.
            For Each lvwItem As ListViewItem In lvwTS_Listview.Items
                i = i + 1
                If lvwItem.Text = strSerialNo Then
                    lvwTS_Listview.Items(i).Selected = True
                    lvwTS_Listview.EnsureVisible(i)
                    blnFoundMatch = True
                    Exit For
                End If
            Next
            If blnFoundMatch Then
                Sound_Error()
                ErrorMsgBox("Serial " & strSerialNo & " has already been added to the current list.", Me.Text)
                txtTS_SerialNo.Text = ""
                SetFocusTextbox(txtTS_SerialNo, False)
                Exit Sub
            End If

            ' These three fields are assigned before SerialExists, SerialStatus, RecNum, SONo or
            ' PickWONo are read below.
            m_SerialInfo.Client = txtH_Client.Text
            m_SerialInfo.ItemNo = txtTQ_ItemNo.Text
            m_SerialInfo.SerialNo = strSerialNo

            ' An empty strMsg means the serial is accepted. Any text placed in it rejects the scan
            ' at the shared error block after the Select.
            Dim strMsg As String = ""

            ' A SerialNoFlag other than "T", "R" or "O" matches no case, so the serial is accepted
            ' with no database checks.
            Select Case m_ProductInfo.SerialNoFlag
                Case "T"    ' Track Serial no.
                    If Not m_SerialInfo.SerialExists Then
                        strMsg = "Invalid serial. Serial " & strSerialNo & " does not exist in the database."
                    Else
                        ' Statuses other than the four listed leave strMsg empty and let the scan
                        ' go on to the RecNum checks.
                        Select Case m_SerialInfo.SerialStatus
                            Case clsSerialInfo.SerialStatusEnum.BeforeCheckIn, clsSerialInfo.SerialStatusEnum.CheckingIn
                                strMsg = "Serial " & strSerialNo & " has not been checked in (received), and cannot be picked."
                            Case clsSerialInfo.SerialStatusEnum.Picked, clsSerialInfo.SerialStatusEnum.Despatched
                                strMsg = "Serial " & strSerialNo & " has already been picked."
                        End Select
                    End If

                    ' Validate RecNum of TSerial record
                    If strMsg = "" Then
                        ' Exit Select leaves the outer Select Case. The first RecNum mismatch
                        ' therefore becomes the message, and the fixed-serial check below is
                        ' skipped.
                        If rbH_PickBySO.Checked Then
                            If m_SerialInfo.RecNum <> m_TQ_Recnum Then
                                strMsg = "Serial " & strSerialNo & " has RecNum " & m_SerialInfo.RecNum.ToString & " which does not match RecNum " & m_TQ_Recnum.ToString & " of required Sales Details line attributes."
                                Exit Select
                            End If
                        End If
                        If rbH_PickByWO.Checked Then
                            If m_SerialInfo.RecNum <> m_PickLine.RecNum Then
                                strMsg = "Serial " & strSerialNo & " has RecNum " & m_SerialInfo.RecNum.ToString & " which does not match RecNum " & m_PickLine.RecNum.ToString & " of required Pick Work Order line attributes."
                                Exit Select
                            End If
                        End If

                        ' When the label holds a serial, only that exact serial can be picked. An
                        ' empty label allows any serial that passed the checks above.
                        If lblTQ_SDSerialNo.Text <> "" Then
                            If strSerialNo <> lblTQ_SDSerialNo.Text Then
                                strMsg = "Serial " & strSerialNo & " is not allowed. User must pick serial " & lblTQ_SDSerialNo.Text & " only!"
                            Else
                                ' Nothing to do. Correct serial scanned.
                            End If
                        End If
                    End If

                Case "R", "O" 'Repetitive & Non-tracking Serial No
                    ' For "R" and "O", a serial that is missing from the database, or that exists
                    ' with a blank SONo, is accepted with no prompt.
                    If m_SerialInfo.SerialExists Then
                        If m_SerialInfo.SONo = "" Then Exit Select

                        ' WR# 9026
                        If rbH_PickByWO.Checked Then
                            ' A repeat within the current Work Order or Sales Order is a hard
                            ' error. A serial picked for any other order falls through to the
                            ' confirmation prompt below.
                            If m_SerialInfo.PickWONo = txtH_WONo.Text Then
                                strMsg = "DUPLICATE serial error! Serial " & strSerialNo & " has already been picked for the current Work Order (" & txtH_WONo.Text & ")!"
                                Exit Select
                            End If
                        End If
                        If rbH_PickBySO.Checked Then
                            If m_SerialInfo.SONo = txtH_SONo.Text Then
                                strMsg = "DUPLICATE serial error! Serial " & strSerialNo & " has already been picked for the current Sales Order (" & txtH_SONo.Text & ")!"
                                Exit Select
                            End If
                        End If

                        ' Answering No clears the box and exits with no further message. Answering
                        ' Yes leaves strMsg empty, so the serial is added to the list.
                        Dim strMsgToAsk As String
                        strMsgToAsk = "Serial " & strSerialNo & " for product " & txtTQ_ItemNo.Text & " has been picked previously for sales order " & m_SerialInfo.SONo & " on " & m_SerialInfo.PickedDate.ToString & "." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Do you still want to pick serial " & strSerialNo & " for this order?"
                        Sound_Error()
                        If YesNoMsgBox(strMsgToAsk, "Re-Pick Serial?", 1) <> MsgBoxResult.Yes Then
                            txtTS_SerialNo.Text = ""
                            SetFocusTextbox(txtTS_SerialNo, False)
                            Exit Sub
                        End If
                    End If

            End Select

            ' Check if entered data is ok
            If strMsg <> "" Then
                ' This one block reports every message collected in the Select, so each rejected
                ' pick scan ends the same way: sound, message, cleared box, refocus.
                Sound_Error()
                ErrorMsgBox(strMsg, Me.Text)
                strMsg = ""
                txtTS_SerialNo.Text = ""
                SetFocusTextbox(txtTS_SerialNo, False)
                Exit Sub
            End If

            ' Add scanned serial to Serial listview and update Qty scanned
            lvwTS_Listview.Items.Insert(0, New ListViewItem(strSerialNo))
            ' New serials are inserted at index 0, so the latest scan is at the top. The scanned
            ' total is always rewritten from the list count rather than incremented.
            lvwTS_Listview.Items(0).Selected = True
            lvwTS_Listview.EnsureVisible(0)
            txtTS_ScanQtyTotal.Text = lvwTS_Listview.Items.Count.ToString

            ' Check if required qty is reached.
            If m_PickLine.QtyBal * m_ProductInfo.NumSerial = lvwTS_Listview.Items.Count Then
                ' Reaching the required count only warns at this point. The next pick scan is the
                ' one blocked by the equality check near the start of pick mode.
                Sound_Attention()
                If m_ProductInfo.NumSerial = 1 Then
                    InfoMsgBox("Attention: Required serials qty " & txtTQ_WOQtyOpen.Text & " has been reached. No additional serials need be added.", Me.Text)
                Else
                    InfoMsgBox("Attention: Required serials qty " & Val(txtTQ_WOQtyOpen.Text) * m_ProductInfo.NumSerial & " for " & txtTQ_WOQtyOpen.Text & " " & lblTQ_WOUOM.Text & " of item " & m_ProductInfo.ItemNo & " has been reached. No additional serials need be added.", Me.Text)
                End If
            End If
        Else
            ' REMOVE mode

            i = -1
            ' Remove mode searches by exact text and removes only the first match. The pick-mode
            ' duplicate check keeps entries unique, so one match is all there can be.
            For Each lvwItem As ListViewItem In lvwTS_Listview.Items
                i = i + 1
                If lvwItem.Text = strSerialNo Then
                    lvwTS_Listview.Items(i).Selected = True
                    lvwTS_Listview.EnsureVisible(i)

                    ' Remove scanned serial from Serial listview and update Qty scanned
                    lvwTS_Listview.Items.RemoveAt(i)
                    txtTS_ScanQtyTotal.Text = lvwTS_Listview.Items.Count.ToString
                    blnFoundMatch = True

                    ' Enable Update Button
                    If btnTS_PostTrx.Enabled = False Then
                        ' A disabled post button is re-enabled once the list no longer exceeds the
                        ' required count. For example, with 6 required and 5 left after a removal,
                        ' 6 >= 5 enables it.
                        If m_PickLine.QtyBal * m_ProductInfo.NumSerial >= lvwTS_Listview.Items.Count Then
                            btnTS_PostTrx.Enabled = True
                        End If
                    End If
                    Exit For
                End If
            Next
            ' A serial that is not in the list is reported, but the box is still cleared by the
            ' shared lines that follow.
            If blnFoundMatch = False Then
                Sound_Error()
                ErrorMsgBox("Serial " & strSerialNo & " has not been added to the list." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Nothing to remove.", Me.Text)
            End If
        End If

        ' A successful pick, a successful removal and a failed removal all reach these lines, so
        ' the box is empty and focused for the next scan.
        txtTS_SerialNo.Text = ""
        SetFocusTextbox(txtTS_SerialNo, False)

    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to 0 in Case Else raises this event again. That second call sees index
    ''' 0, takes Case Else again and does not reassign, so the recursion stops after one level.
    ''' </summary>
    Private Sub cboTS_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTS_ActionMode.SelectedIndexChanged

        Select Case cboTS_ActionMode.SelectedIndex

            Case 1 ' Remove
                cboTS_ActionMode.BackColor = Color.Red
                Panel_TS.BackColor = Color.FromArgb(255, 192, 192)

            Case Else ' Pick
                If cboTS_ActionMode.SelectedIndex <> 0 Then cboTS_ActionMode.SelectedIndex = 0
                cboTS_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TS.BackColor = Color.FromArgb(192, 192, 255)

        End Select
        SetFocusTextbox(txtTS_SerialNo, False)

    End Sub

    ''' <summary>
    ''' The current page is saved in m_PreviousTabControlPage before switching, so the target page
    ''' can know where it was opened from.
    ''' </summary>
    Private Sub btnTQ_Serial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_Serial.Click

        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(15, True)
    End Sub

#End Region

#Region " Tab 7 (Trx by SKU) Events "

    ''' <summary>
    ''' Start validates in this order: despatch pallet, then location, location re-validation and
    ''' source pallet (unless the blank-location exemption applies), then that there are lines to
    ''' pick. Each check stops at the first failure.
    ''' </summary>
    Private Sub btnTSK_StartScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTSK_StartScan.Click

        If cboTSK_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Despatch Pallet No must be specified.", Me.Text)
            cboTSK_PackPalletNo.Focus()
            Exit Sub
        End If

        ' The exemption needs both Pick-by-WO and PickByWOAllowBlankLocationFlag "Y". Pick-by-SO
        ' always requires a location and a pallet.
        If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
            'Do Nothing, as Location and PalletID are optional (not required)
        Else
            If txtTSK_Location.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Location From must be specified.", Me.Text)
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If

            ' InStr returns 0 when m_PickingLocation.Location does not appear anywhere in the
            ' typed text. A match anywhere in the text passes, not only an exact one, but an empty
            ' validated location, which any text would contain, does not.
            If m_PickingLocation.Location = "" Or InStr(txtTSK_Location.Text, m_PickingLocation.Location) = 0 Then
                Sound_Error()
                ErrorMsgBox("Please re-validate Location From.", Me.Text)
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If

            If txtTSK_PalletNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Pallet From must be specified.", Me.Text)
                SetFocusTextbox(txtTSK_PalletNo, False)
                Exit Sub
            End If
        End If

        ' The count is read from m_lvwD_ListviewPrivate, not from the SKU list, which is still
        ' empty at this point.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("There is no line items to pick.", Me.Text)
            Exit Sub
        End If


        ' The pallet, location and clear controls are locked for the whole scan session, so the
        ' source cannot change under scanned SKUs. ResetTrxSKUPage and a successful post unlock
        ' them.
        Panel_TSK.Enabled = True
        cboTSK_ActionMode.SelectedIndex = 0
        lvwTSK_Listview.Items.Clear()
        txtTSK_SkuNo.Text = ""
        txtTSK_ScanQtyTotal.Text = ""
        cboTSK_PackPalletNo.Enabled = False
        txtTSK_Location.ReadOnly = True
        txtTSK_PalletNo.ReadOnly = True
        btnTSK_Clear.Enabled = False

        btnTSK_StartScan.Enabled = False
        btnTSK_AbortScan.Enabled = True
        btnTSK_PostTrx.Enabled = True

        SetFocusTextbox(txtTSK_SkuNo, False)

    End Sub

    Private Sub btnTSK_AbortScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTSK_AbortScan.Click

        ResetTrxSKUPage()

    End Sub

    ''' <summary>
    ''' ResetTrxSKUPage undoes Start but keeps the typed Location, Pallet and despatch pallet. The
    ''' successful-post path instead clears the location and pallet text as well.
    ''' </summary>
    Private Sub ResetTrxSKUPage()

        cboTSK_PackPalletNo.Enabled = True
        txtTSK_Location.ReadOnly = False
        txtTSK_PalletNo.ReadOnly = False
        btnTSK_Clear.Enabled = True

        txtTSK_SkuNo.Text = ""
        txtTSK_ScanQtyTotal.Text = ""
        lvwTSK_Listview.Items.Clear()
        cboTSK_ActionMode.SelectedIndex = 0
        Panel_TSK.Enabled = False

        btnTSK_StartScan.Enabled = True
        btnTSK_AbortScan.Enabled = False
        btnTSK_PostTrx.Enabled = False

    End Sub

    ''' <summary>
    ''' Index 1 is remove, and any other index is forced back to 0. The forced reassignment
    ''' re-enters this handler once, the same way as on the serial tab.
    ''' </summary>
    Private Sub cboTSK_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTSK_ActionMode.SelectedIndexChanged

        Select Case cboTSK_ActionMode.SelectedIndex

            Case 1 ' Remove
                cboTSK_ActionMode.BackColor = Color.Red
                Panel_TSK.BackColor = Color.FromArgb(255, 192, 192)

            Case Else ' Pick
                If cboTSK_ActionMode.SelectedIndex <> 0 Then cboTSK_ActionMode.SelectedIndex = 0
                cboTSK_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TSK.BackColor = Color.FromArgb(192, 192, 255)

        End Select
        SetFocusTextbox(txtTSK_SkuNo, False)

    End Sub

    ''' <summary>
    ''' Posting repeats the despatch-pallet, location and pallet checks. It does not repeat the
    ''' location re-validation or the line-item count done at Start.
    ''' </summary>
    Private Sub btnTSK_PostTrx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_PostTrx.Click

        If cboTSK_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Despatch Pallet No must be specified.", Me.Text)
            cboTSK_PackPalletNo.Focus()
            Exit Sub
        End If

        If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
            'Do Nothing, as Location and PalletID are optional (not required)
        Else
            If txtTSK_Location.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Location From must be specified.", Me.Text)
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If

            If txtTSK_PalletNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Pallet From must be specified.", Me.Text)
                SetFocusTextbox(txtTSK_PalletNo, False)
                Exit Sub
            End If
        End If

        'Perform Trx Processing on SDetail
        Dim retcode As Integer

        ' A negative retcode leaves the session and its scanned list untouched so the operator can
        ' retry. Zero or more resets the page, and above zero also closes out the order.
        retcode = TSK_PostTrx_Processing()
        If retcode >= 0 Then

            ' Prepare for new trx by scanning of SKUs
            cboTSK_PackPalletNo.Enabled = True
            txtTSK_Location.ReadOnly = False
            txtTSK_PalletNo.ReadOnly = False
            btnTSK_Clear.Enabled = True
            txtTSK_SkuNo.Text = ""
            txtTSK_ScanQtyTotal.Text = ""
            lvwTSK_Listview.Items.Clear()
            cboTSK_ActionMode.SelectedIndex = 0
            Panel_TSK.Enabled = False
            btnTSK_StartScan.Enabled = True
            btnTSK_AbortScan.Enabled = False
            btnTSK_PostTrx.Enabled = False

            ' This comparison must run before txtTSK_PalletNo is cleared below. The quantity-tab
            ' source fields are emptied only when they named the same pallet just picked from.
            If txtTQ_WOPalletFrom.Text = txtTSK_PalletNo.Text Then
                txtTQ_WOPalletFrom.Text = ""
                txtTQ_WOLocationFrom.Text = ""
                txtTQ_WOZoneFrom.Text = ""
            End If
            txtTSK_PalletNo.Text = ""
            txtTSK_Location.Text = ""
            m_Location = ""
            txtTSK_WOZoneFrom.Text = ""

            ' The dirty flag is set before GetNextPickLine loads the next line.
            m_tabDetail_Dirty = True

            GetNextPickLine()

        End If
        ' A positive retcode is treated as the whole order being picked. The form announces it,
        ' switches tabs, clears everything and focuses the order-number box for the current pick
        ' mode.
        If retcode > 0 Then
            Sound_PickCompleted()
            If rbH_PickBySO.Checked = True Then
                InfoMsgBox("All items for Sales Order picked." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + Chr(13) + Chr(10) + "Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
            Else
                InfoMsgBox("All items for Pick Order picked." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + Chr(13) + Chr(10) + "Pick Order " & txtH_WONo.Text & " completed.", Me.Text)
            End If

            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)

            ClearAll()

            If rbH_PickBySO.Checked Then
                SetFocusTextbox(txtH_SONo, False)
            Else
                SetFocusTextbox(txtH_WONo, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns 0 with no database work when nothing was scanned, so the caller still resets the
    ''' page. On a negative result it shows the error itself, and the caller acts only on the
    ''' number.
    ''' </summary>
    Private Function TSK_PostTrx_Processing() As Integer

        Dim retcode As Integer
        Dim ErrMsg As String = ""

        ' An empty scan list counts as success rather than an error, so posting with no SKUs just
        ' resets the page.
        If lvwTSK_Listview.Items.Count = 0 Then Return 0

        'Decrement the Balance to Pick Qty
        If rbH_PickBySO.Checked Then
            retcode = PickSO_SKU(ErrMsg)
        Else
            retcode = PickWO_SKU(ErrMsg)
        End If

        ' The message states that only some SKUs were picked and appends ErrMsg from the pick
        ' routine. Focus returns to the SKU box so the operator can carry on.
        If retcode < 0 Then
            Sound_Error()
            ErrorMsgBox("Only some SKU transactions were picked." & Chr(13) + Chr(10) + Chr(13) + Chr(10) & ErrMsg, "DB Update Error")
            SetFocusTextbox(txtTSK_SkuNo, False)
        Else
            ' On success only the SKU box is cleared here; the caller clears the list and the rest
            ' of the page.
            txtTSK_SkuNo.Text = ""
        End If

        Return retcode

    End Function

#End Region

End Class
