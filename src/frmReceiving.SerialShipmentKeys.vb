' Handles scanning on a receiving form. Enter on the serial box runs a chain of checks, then adds
' the serial to the top of the list view or removes it, and keeps the scan total box equal to the
' list's item count. The action mode combo picks add (index 0) or remove (index 1) and colours the
' serial panel to match. The form-level objects m_ClientInfo, m_ProductInfo, m_ReceiptHeader,
' m_ReceiptASNLine and m_SerialInfo are read here and must be loaded before a scan. The other
' handlers move between attribute fields and tab pages, request new carton numbers, undo a
' check-in, lock the receipt type and pass header and shipment fields through ProcessText2.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.clsSP_Inbound

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm


    ''' <summary>
    ''' Handles Enter on the serial field. Checks run in this order: data identifier, empty,
    ''' GS1 parse, length, check digit, then the add or remove step. Each failure sounds an
    ''' error and returns before the list changes.
    ''' </summary>
    Private Sub txtTS_SerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTS_SerialNo.KeyUp

        ' One flag serves both branches: in add mode it means a duplicate was found, and in remove
        ' mode it means a matching serial was removed.
        Dim blnDoneFlag As Boolean = False


        ' KeyUp fires for every key, so only the Enter that ends a scan or typed entry does
        ' anything.
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtTS_SerialNo)

            ' When the data identifier check fails, the text is not cleared, unlike every later
            ' failure, so the operator can still see what was scanned.
            If Not DI_ProcessText(txtTS_SerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) Then
                Sound_Error()
                ErrorMsgBox("""" & txtTS_SerialNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_SerialNo & """!", Me.Text)
                SetFocusTextbox(txtTS_SerialNo, False)
                Exit Sub
            End If

            Dim txtSerialNo As String
            txtSerialNo = txtTS_SerialNo.Text
            ' An empty entry returns without a sound or message and leaves focus where it is.
            If txtSerialNo = "" Then
                Exit Sub
            End If

            ' The GS1 parse runs before the length and check digit tests, so those tests and
            ' the duplicate, status and list steps all see the serial, not the raw scan.
            If clsGS1_128.ProcessingEnabled = True Then
                clsGS1_128.Parse(txtTS_SerialNo.Text)
                clsGS1_128.UpdateSerialNoTextBox(txtTS_SerialNo)
                ' UpdateSerialNoTextBox writes into the text box, so the local copy is read again
                ' to pick up the parsed serial.
                txtSerialNo = txtTS_SerialNo.Text
            End If

            ' A SerialLength equal to Nothing (0 for a number, empty for a string) turns the
            ' length check off. For example, with a length of 10, a scan "ABC123" has length 6 and
            ' is refused.
            If m_ProductInfo.SerialLength <> Nothing Then
                If Len(txtSerialNo) <> m_ProductInfo.SerialLength Then
                    Sound_Error()
                    ErrorMsgBox("Serial No " & txtTS_SerialNo.Text & " is not " & m_ProductInfo.SerialLength & " characters long!", "Error!")
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(txtTS_SerialNo, False)
                    Exit Sub
                End If
            End If

            ' Flags "Y" and "T" both turn the check on. The third argument is True only for "T",
            ' and SerialCheckdigitType selects how VerifyCheckdigit works.
            If (m_ClientInfo.SerialCheckdigitFlag = "Y") Or (m_ClientInfo.SerialCheckdigitFlag = "T") Then
                If Not clsCheckdigit.VerifyCheckdigit(txtSerialNo, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.SerialCheckdigitFlag = "T", True, False)) Then
                    Sound_Error()
                    ErrorMsgBox(txtTS_SerialNo.Text & " Checkdigit Error!", Me.Text)
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(txtTS_SerialNo, False)
                    Exit Sub
                Else
                    ' txtSerialNo can differ from the box here only if VerifyCheckdigit changed
                    ' the variable it was given. The box is then set to that value so the box and
                    ' the stored serial agree.
                    If txtSerialNo <> txtTS_SerialNo.Text Then
                        'Strip the checkdigit from the passed-in value
                        txtTS_SerialNo.Text = txtSerialNo
                    End If
                End If
            End If

            Dim lsvItem As ListViewItem
            Dim iListViewIndex As Integer

            ' Index 0 is add, and any other index is remove. The SelectedIndexChanged handler
            ' below keeps the index at 0 or 1.
            If cboTS_ActionMode.SelectedIndex = 0 Then
                '---validation for ADD---
                iListViewIndex = -1
                ' For Each gives no position, so iListViewIndex counts one per item. The first
                ' match is selected and scrolled into view so the operator can see the existing
                ' entry before the error.
                For Each lsvItem In lvwTS_Listview.Items
                    iListViewIndex = iListViewIndex + 1

                    'check for duplicate serialNo in lvwTS_Listview
                    If lsvItem.Text = txtSerialNo Then
                        lvwTS_Listview.Items(iListViewIndex).Selected = True
                        lvwTS_Listview.EnsureVisible(iListViewIndex)
                        blnDoneFlag = True
                        Exit For
                    End If
                Next lsvItem

                If blnDoneFlag Then
                    Sound_Error()
                    ErrorMsgBox("Serial " & txtSerialNo & " has already been added to the current list.", Me.Text)
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(txtTS_SerialNo, False)
                    Exit Sub
                End If

                '===================================================================


                m_SerialInfo.Client = txtH_Client.Text
                m_SerialInfo.ItemNo = m_ProductInfo.ItemNo
                m_SerialInfo.SerialNo = txtSerialNo

                Dim strMsg As String

                strMsg = ""
                ' A despatched serial is refused only when the receipt header's FreshFlag is set.
                ' Any status not named here leaves strMsg empty and lets the scan through.
                Select Case m_SerialInfo.SerialStatus
                    Case clsSerialInfo.SerialStatusEnum.Despatched
                        If m_ReceiptHeader.FreshFlag Then
                            strMsg = "Serial " & txtSerialNo & " was previously despatched and can only be checked in via a RETURNS receipt."
                        End If
                    Case clsSerialInfo.SerialStatusEnum.CheckingIn
                        strMsg = "Serial " & txtSerialNo & " is currently in location (" & m_SerialInfo.Warehouse & "," & m_SerialInfo.Location & ") pending Receipt Check In."
                    Case clsSerialInfo.SerialStatusEnum.BeforePutaway
                        strMsg = "Serial " & txtSerialNo & " has been checked in and is currently in location (" & m_SerialInfo.Warehouse & "," & m_SerialInfo.Location & ") pending Putaway."
                    Case clsSerialInfo.SerialStatusEnum.AfterPutaway, clsSerialInfo.SerialStatusEnum.Stocktake
                        strMsg = "Serial " & txtSerialNo & " has already been putaway in location (" & m_SerialInfo.Warehouse & "," & m_SerialInfo.Location & ")."
                    Case clsSerialInfo.SerialStatusEnum.Picked
                        strMsg = "Serial " & txtSerialNo & " is already in the warehouse pending Despatch."
                End Select

                If strMsg <> "" Then
                    Sound_Error()
                    ErrorMsgBox(strMsg, Me.Text)
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(txtTS_SerialNo, False)
                    Exit Sub
                End If

                ' A blank ItemNo on the serial skips this test. Otherwise it must equal the item
                ' shown in txtTQ_ItemNo.
                If (m_SerialInfo.ItemNo <> "") And (m_SerialInfo.ItemNo <> txtTQ_ItemNo.Text) Then
                    Sound_Error()
                    ErrorMsgBox("Serial " & txtSerialNo & " is a " & m_SerialInfo.ItemNo & " item and cannot be checked in under item " & txtTQ_ItemNo.Text & ".", Me.Text)
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(txtTS_SerialNo, False)
                    Exit Sub
                End If

                If m_ReceiptHeader.ASNFlag = "Y" Then
                    ' QtyBal times NumSerial is the number of serials the ASN line still needs.
                    ' For example, QtyBal 5 and NumSerial 2 give 10, so with 10 serials already
                    ' listed the next add is refused here. The test uses equality against the
                    ' current count.
                    If m_ReceiptASNLine.QtyBal * m_ProductInfo.NumSerial = lvwTS_Listview.Items.Count Then
                        'Error if the no. of serial records is already = required ASN qty
                        '(only if the header is for an ASN receipt)
                        Sound_Error()
                        If m_ProductInfo.NumSerial = 1 Then
                            InfoMsgBox("Error: Required ASN serials qty " & txtTQ_ASNQty.Text & " has already been reached. No additional serials can be added.", Me.Text)
                        Else
                            ' With more than one serial per unit, the figure shown is Val of the
                            ' ASN qty text times NumSerial. For example, "5" and NumSerial 2 read
                            ' "10 for 5 <UOM>".
                            InfoMsgBox("Error: Required ASN serials qty " & Val(txtTQ_ASNQty.Text) * m_ProductInfo.NumSerial & " for " & txtTQ_ASNQty.Text & " " & lblTQ_ASNUOM.Text & " of item " & m_ProductInfo.ItemNo & " has already been reached. No additional serials can be added.", Me.Text)
                        End If
                        txtTS_SerialNo.Text = ""
                        SetFocusTextbox(txtTS_SerialNo, False)
                        Exit Sub
                    End If
                End If

                ' New serials go in at index 0, so the latest scan is at the top, selected and
                ' visible, and the total is updated from the item count.
                lvwTS_Listview.Items.Insert(0, New ListViewItem(txtSerialNo))

                lvwTS_Listview.Items(0).Selected = True
                lvwTS_Listview.EnsureVisible(0)

                txtTS_ScanQtyTotal.Text = lvwTS_Listview.Items.Count.ToString()

                If m_ReceiptHeader.ASNFlag = "Y" Then
                    'If the required ASN qty is reached, display message (only if the header is for an ASN receipt)
                    If m_ReceiptASNLine.QtyBal * m_ProductInfo.NumSerial = lvwTS_Listview.Items.Count Then
                        'Display the appropriate help message -
                        '   if the no. of serials = required ASN qty
                        Sound_Attention()
                        If m_ProductInfo.NumSerial = 1 Then
                            InfoMsgBox("Attention: Required ASN serials qty " & txtTQ_ASNQty.Text & " has been reached. No additional serials need be added.", Me.Text)
                        Else
                            InfoMsgBox("Attention: Required ASN serials qty " & Val(txtTQ_ASNQty.Text) * m_ProductInfo.NumSerial & " for " & txtTQ_ASNQty.Text & " " & lblTQ_ASNUOM.Text & " of item " & m_ProductInfo.ItemNo & " has been reached. No additional serials need be added.", Me.Text)
                        End If
                    End If
                End If
            Else
                '===================================================================

                '---validation for REMOVE---
                iListViewIndex = -1
                ' The match is selected and scrolled to before RemoveAt, so the list is positioned
                ' where the removed serial was.
                For Each lsvItem In lvwTS_Listview.Items
                    iListViewIndex = iListViewIndex + 1

                    'remove item from lvwTS_Listview when found in the list
                    If lsvItem.Text = txtSerialNo Then
                        lvwTS_Listview.Items(iListViewIndex).Selected = True
                        lvwTS_Listview.EnsureVisible(iListViewIndex)
                        lvwTS_Listview.Items.RemoveAt(iListViewIndex)
                        txtTS_ScanQtyTotal.Text = lvwTS_Listview.Items.Count.ToString
                        blnDoneFlag = True
                        ' Exit For straight after RemoveAt stops the enumeration over the changed
                        ' collection, and only the first matching entry is removed.
                        Exit For
                    End If
                Next lsvItem

                'serial number is not found in the lvwTS_Listview
                If blnDoneFlag = False Then
                    ' A serial that is not found only gives an error. Control then falls through
                    ' to the shared clear and refocus below.
                    Sound_Error()
                    ErrorMsgBox("Serial " & txtSerialNo & " has not been added to the list." & vbNewLine & vbNewLine & "Nothing to remove.", Me.Text)
                End If
            End If

            ' Every path that reaches here, a successful add, a removal or a remove that found
            ' nothing, clears the box and refocuses for the next scan.
            txtTS_SerialNo.Text = ""
            SetFocusTextbox(txtTS_SerialNo, False)
        End If


    End Sub

    ''' <summary>
    ''' Index 1 (remove) shows red colours. Any other index, including -1 when nothing is selected,
    ''' is forced back to 0. Setting SelectedIndex raises this handler again, which then takes the
    ''' Case Else with index 0 and only sets the add colours and focus.
    ''' </summary>
    Private Sub cboTS_ActionMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTS_ActionMode.SelectedIndexChanged

        Select Case cboTS_ActionMode.SelectedIndex
            Case 1
                cboTS_ActionMode.BackColor = System.Drawing.Color.Red
                Panel_TS.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
            Case Else
                If cboTS_ActionMode.SelectedIndex <> 0 Then
                    cboTS_ActionMode.SelectedIndex = 0  'set to SERIAL ADD by default
                End If
                cboTS_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TS.BackColor = Color.FromArgb(192, 192, 255)
        End Select

        SetFocusTextbox(txtTS_SerialNo, False)
    End Sub

    ''' <summary>
    ''' One handler serves all ten attribute boxes. The boxes are passed to FocusUnfilledAttribute
    ''' in fixed order, and the first negative result ends the handler before the page switch. Only
    ''' when all ten return zero or more does it go to tab page 2 and the quantity box.
    ''' </summary>
    Private Sub txtA3_Attributes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA3_UDF1.KeyUp, txtA3_UDF2.KeyUp, txtA3_UDF3.KeyUp, txtA3_UDF4.KeyUp, txtA3_UDF5.KeyUp, txtA3a_UDF6.KeyUp, txtA3a_UDF7.KeyUp, txtA3a_UDF8.KeyUp, txtA3a_UDF9.KeyUp, txtA3a_UDF10.KeyUp

        If e.KeyCode = Keys.Enter Then
            ProcessText2(sender)

            If FocusUnfilledAttribute(txtA3_UDF1) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3_UDF2) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3_UDF3) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3_UDF4) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3_UDF5) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3a_UDF6) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3a_UDF7) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3a_UDF8) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3a_UDF9) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3a_UDF10) < 0 Then Exit Sub

            ' The current page is saved before SwitchTabPage runs, so m_PreviousTabControlPage
            ' holds the page being left. The serial button below follows the same order.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(2, True)

            SetFocusTextbox(txtTQ_Qty, False)
        End If

    End Sub

    Private Sub cboH_ReceiptType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboH_ReceiptType.SelectedIndexChanged
        ' For an ASN receipt, or once the status box has text, any change to the receipt type is
        ' undone by reselecting the header's ReceiptType. If that value is not in Items, IndexOf
        ' returns -1 and the selection is cleared.
        If m_ReceiptHeader.ASNFlag = "Y" Then
            cboH_ReceiptType.SelectedIndex = cboH_ReceiptType.Items.IndexOf(m_ReceiptHeader.ReceiptType)
        ElseIf txtH_Status.Text <> "" Then
            cboH_ReceiptType.SelectedIndex = cboH_ReceiptType.Items.IndexOf(m_ReceiptHeader.ReceiptType)
        End If
    End Sub

    ''' <summary>
    ''' Opens tab page 14 and records the page being left, so code that reads
    ''' m_PreviousTabControlPage can return to it.
    ''' </summary>
    Private Sub btnTQ_Serial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Serial.Click
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(14, True)
    End Sub

    Private Sub btnTSK_NewCartonNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_NewCartonNo.Click
        ' Confirmation is asked only when a carton number is already present. Any answer but Yes
        ' keeps the existing number. Otherwise the client's new number from
        ' SP_RF3_GET_NEW_CARTON_NO replaces the box text.
        If txtTSK_CartonNo.Text <> "" Then
            Sound_Attention()
            If YesNoMsgBox("A carton number is already specified. Are you sure you want to generate a new carton number?", Me.Text, 1) <> MsgBoxResult.Yes Then Exit Sub
        End If

        txtTSK_CartonNo.Text = SP_RF3_GET_NEW_CARTON_NO(txtH_Client.Text)
    End Sub

    Private Sub SIP_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        ' The tab control is resized only off the "WINCE" platform and when YScaling is below 2.5.
        ' For example, YScaling 1 gives a height of 185 while the input panel is enabled and 265
        ' while it is not, and YScaling 2 gives 370 and 530.
        If g_Platform <> "WINCE" Then
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    TabControl1.Height = 185 * g_DeviceInfo.YScaling
                Else
                    TabControl1.Height = 265 * g_DeviceInfo.YScaling
                End If
            End If
        End If
    End Sub

    Private Sub chkTS_CartonNo_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTS_CartonNo.CheckStateChanged
        ' Unchecking clears the carton number and disables its generate button. EnableTextbox then
        ' sets the box to match the check state in both cases.
        If chkTS_CartonNo.Checked = False Then
            txtTS_CartonNo.Text = ""
            btnTS_NewCartonNo.Enabled = False
        Else
            btnTS_NewCartonNo.Enabled = True
        End If

        EnableTextbox(txtTS_CartonNo, chkTS_CartonNo.Checked)
    End Sub

    Private Sub btnTS_NewCartonNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_NewCartonNo.Click
        ' This works like the TSK carton button above, but fills txtTS_CartonNo. The button can
        ' only be clicked while chkTS_CartonNo is checked.
        If txtTS_CartonNo.Text <> "" Then
            Sound_Attention()
            If YesNoMsgBox("A carton number is already specified. Are you sure you want to generate a new carton number?", Me.Text, 1) <> MsgBoxResult.Yes Then Exit Sub
        End If

        txtTS_CartonNo.Text = SP_RF3_GET_NEW_CARTON_NO(txtH_Client.Text)
    End Sub

    Private Sub btnUS_UndoCheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUS_UndoCheckIn.Click
        RemoveSerialFromPallet()
    End Sub

    Private Sub RemoveSerialFromPallet()
        ' An empty serial is refused before RF3_RECEIPT_UNDO_CHECKIN_SERIAL is called, and that
        ' call takes no arguments.
        If txtUS_SerialNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Serial No must be specified.", Me.Text)
            SetFocusTextbox(txtUS_SerialNo, False)
            Exit Sub
        End If

        Dim iReturnVal As Integer
        iReturnVal = RF3_RECEIPT_UNDO_CHECKIN_SERIAL()

        ' Only a return value of 0 gives the OK sound and clears the box. Any other value keeps
        ' the serial for another try. Focus returns to the box in every case.
        If iReturnVal = 0 Then
            Sound_OK()
            txtUS_SerialNo.Text = ""
        End If

        SetFocusTextbox(txtUS_SerialNo, False)
        Exit Sub
    End Sub

    Private Sub txtH_DocRefNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_DocRefNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtH_DocRefNo)

            ' A blank document reference takes the receipt number, if there is one. Focus then
            ' moves to the PO number whether or not the box was filled.
            If txtH_DocRefNo.Text = "" Then
                If txtH_ReceiptNo.Text <> "" Then txtH_DocRefNo.Text = txtH_ReceiptNo.Text
            End If
            SetFocusTextbox(txtH_PONo, False)
        End If
    End Sub

    Private Sub txtH_Supplier_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_Supplier.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtH_Supplier)
        End If
    End Sub


    ''' <summary>
    ''' Each shipment field handler from here down only passes its box to ProcessText2 on Enter,
    ''' with no check and no focus change.
    ''' </summary>
    Private Sub txtS1_ShipmentNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_ShipmentNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS1_ShipmentNo)
        End If
    End Sub

    Private Sub txtS1_ETADate_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_ETADate.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS1_ETADate)
        End If
    End Sub

    Private Sub txtS1_ShippingMode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_ShippingMode.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS1_ShippingMode)
        End If
    End Sub

    Private Sub txtS1_Carrier_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_Carrier.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS1_Carrier)
        End If
    End Sub

    Private Sub txtS1_Trucker_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_Trucker.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS1_Trucker)
        End If
    End Sub

    Private Sub txtS1_VehicleNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_VehicleNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS1_VehicleNo)
        End If
    End Sub

    Private Sub txtS1_VesselNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_VesselNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS1_VesselNo)
        End If
    End Sub

    Private Sub txtS1_ContainerNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_ContainerNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS1_ContainerNo)
        End If
    End Sub

    Private Sub txtS1_Supplier_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_Supplier.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS1_Supplier)
        End If
    End Sub

    ''' <summary>
    ''' The S2 transport document and warehouse boxes follow the same Enter-only ProcessText2
    ''' pattern as the S1 boxes.
    ''' </summary>
    Private Sub txtS2_AWBNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS2_AWBNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS2_AWBNo)
        End If
    End Sub

    Private Sub txtS2_HAWBNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS2_HAWBNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS2_HAWBNo)
        End If
    End Sub

    Private Sub txtS2_BOLNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS2_BOLNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS2_BOLNo)
        End If
    End Sub

    ''' <summary>
    ''' The receiving warehouse entry gets no lookup or check here, only the ProcessText2 step on
    ''' Enter.
    ''' </summary>
    Private Sub txtS2_RcWarehouse_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS2_RcWarehouse.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS2_RcWarehouse)
        End If
    End Sub

End Class
