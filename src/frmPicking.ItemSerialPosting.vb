' Runs the attribute-acknowledgement checkboxes, the item/serial transaction tab, the instructions
' view and the Enter-key handlers of the picking form. Most handlers first look at whether picking
' is by sales order (rbH_PickBySO) or by pick order (rbH_PickByWO). The item/serial tab moves
' through start scan, abort and post: start scan checks and locks the header fields and opens the
' scan panel, abort or a successful post unlocks them again, and the post result decides whether
' the whole order is finished. Tab navigation goes through SwitchTabPage and keeps the page to
' return to in m_PreviousTabControlPage.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.modGlobalFunctions
Imports WMS_RF3_ClassLibrary.clsTransaction
Imports WMS_RF3_ClassLibrary.modDataConversion
Imports WMS_RF3_ControlLibrary

Partial Public Class frmPicking
	Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Confirm Attribute Page"

#Region "Confirm Attribute Grid Check Changed"

#Region "chkA1_Acknowledge, chkA2_Acknowledge, chkA3_Acknowledge, chkA4_Acknowledge Check State Changed"

    ''' <summary>
    ''' Checking a box turns it green and then looks for another attribute page that still needs
    ''' acknowledging, in cyclic order after the box's own page (A1 looks at 2,3,4; A2 at 3,4,1; A3
    ''' at 4,1,2; A4 at 1,2,3). Boxes A1 to A4 sit on tab pages 3 to 6. The first page whose
    ''' m_CheckAttrPage flag is set, and whose box is visible and unchecked, is opened. Unchecking a
    ''' box only turns it red and stays on the page.
    ''' </summary>
    Private Sub chkA1_Acknowledge_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA1_Acknowledge.CheckStateChanged, chkA2_Acknowledge.CheckStateChanged, chkA3_Acknowledge.CheckStateChanged, chkA4_Acknowledge.CheckStateChanged
        Dim chkCheckBox As CheckBox = CType(sender, CheckBox)

        If chkCheckBox.Checked = True Then
            chkCheckBox.BackColor = Color.GreenYellow

            Select Case chkCheckBox.Name
                Case "chkA1_Acknowledge"
                    If m_CheckAttrPage2 Then
                        If chkA2_Acknowledge.Visible = True And chkA2_Acknowledge.Checked = False Then
                            SwitchTabPage(4, True) : Exit Sub
                        End If
                    End If
                    If m_CheckAttrPage3 Then
                        If chkA3_Acknowledge.Visible = True And chkA3_Acknowledge.Checked = False Then
                            SwitchTabPage(5, True) : Exit Sub
                        End If
                    End If
                    If m_CheckAttrPage4 Then
                        If chkA4_Acknowledge.Visible = True And chkA4_Acknowledge.Checked = False Then
                            SwitchTabPage(6, True) : Exit Sub
                        End If
                    End If
                Case "chkA2_Acknowledge"
                    If m_CheckAttrPage3 Then
                        If chkA3_Acknowledge.Visible = True And chkA3_Acknowledge.Checked = False Then
                            SwitchTabPage(5, True) : Exit Sub
                        End If
                    End If
                    If m_CheckAttrPage4 Then
                        If chkA4_Acknowledge.Visible = True And chkA4_Acknowledge.Checked = False Then
                            SwitchTabPage(6, True) : Exit Sub
                        End If
                    End If
                    If m_CheckAttrPage1 Then
                        If chkA1_Acknowledge.Visible = True And chkA1_Acknowledge.Checked = False Then
                            SwitchTabPage(3, True) : Exit Sub
                        End If
                    End If
                Case "chkA3_Acknowledge"
                    If m_CheckAttrPage4 Then
                        If chkA4_Acknowledge.Visible = True And chkA4_Acknowledge.Checked = False Then
                            SwitchTabPage(6, True) : Exit Sub
                        End If
                    End If
                    If m_CheckAttrPage1 Then
                        If chkA1_Acknowledge.Visible = True And chkA1_Acknowledge.Checked = False Then
                            SwitchTabPage(3, True) : Exit Sub
                        End If
                    End If
                    If m_CheckAttrPage2 Then
                        If chkA2_Acknowledge.Visible = True And chkA2_Acknowledge.Checked = False Then
                            SwitchTabPage(4, True) : Exit Sub
                        End If
                    End If
                Case "chkA4_Acknowledge"
                    If m_CheckAttrPage1 Then
                        If chkA1_Acknowledge.Visible = True And chkA1_Acknowledge.Checked = False Then
                            SwitchTabPage(3, True) : Exit Sub
                        End If
                    End If
                    If m_CheckAttrPage2 Then
                        If chkA2_Acknowledge.Visible = True And chkA2_Acknowledge.Checked = False Then
                            SwitchTabPage(4, True) : Exit Sub
                        End If
                    End If
                    If m_CheckAttrPage3 Then
                        If chkA3_Acknowledge.Visible = True And chkA3_Acknowledge.Checked = False Then
                            SwitchTabPage(5, True) : Exit Sub
                        End If
                    End If
            End Select
            ' Runs only when no other attribute page is pending. Pages 13 to 18 get their user
            ' back; any other previous page, such as 7 or an attribute page, falls back to tab 2.
            ' For example, a previous page of 15 switches to 15, and a previous page of 7 switches
            ' to 2.
            Select Case m_PreviousTabControlPage
                Case 13 : SwitchTabPage(13, True)
                Case 15 : SwitchTabPage(15, True)
                Case 14 : SwitchTabPage(14, True)
                Case 17 : SwitchTabPage(17, True)
                Case 18 : SwitchTabPage(18, True)
                Case 16 : SwitchTabPage(16, True)
                Case Else : SwitchTabPage(2, True)
            End Select
        Else
            chkCheckBox.BackColor = Color.Red
        End If
    End Sub

#End Region

#End Region

#End Region

    'TAB PAGE 2 : ITEM SERIAL TRANSACTION
#Region "TAB 2: TRX ITEM/SERIAL "

#Region "Sales Order Attributes"

#Region "btnTIS_Location_Click"

    ''' <summary>
    ''' In pick-by-WO mode the button sends the user to tab 1 instead of opening a popup. The
    ''' current page is saved first so that page can be returned to.
    ''' </summary>
    Private Sub btnTIS_Location_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTIS_Location.Click
        If rbH_PickByWO.Checked Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(1, True)
            Exit Sub
        End If

        ' An empty ItemNo means no sales detail line is selected, and the popup needs that line's
        ' TaskActivityNo.
        If m_PickLine.ItemNo = "" Then
            Sound_Error()
            ErrorMsgBox("Please select a Sales Detail line.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(1, True)
            Exit Sub
        End If

        ' The button name is stored so the popup flow can tell which field started it. The popup
        ' then fills txtTIS_Location with pallets that match the selected SO line.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTIS_Location, Me.txtH_Client.Text, Me.txtH_SONo.Text, m_PickLine.TaskActivityNo)
    End Sub

#End Region

#Region "btnTIS_PalletFrom_Click - Populate Pallet No"

    ''' <summary>
    ''' Same pick-by-WO redirect as the location button. Choosing a pallet also needs a location to
    ''' be entered first.
    ''' </summary>
    Private Sub btnTIS_PalletFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTIS_PalletFrom.Click
        If rbH_PickByWO.Checked Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(1, True)
            Exit Sub
        End If

        If txtTIS_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location must be specified!", Me.Text)
            Exit Sub
        End If
        ' When warehouse check digits are on ("Y"), typed text is not enough: a location must have
        ' been validated and its status must be "AVAIL". For example, with flag "Y", text "A01"
        ' and AvailStatus "HOLD", the check fails here.
        If g_WarehouseInfo.CheckDigit_Flag = "Y" And (m_PickingLocation.Location = "" Or Not m_PickingLocation.AvailStatus = "AVAIL") Then
            Sound_Error()
            ErrorMsgBox("Location with valid checkdigit must be specified!", Me.Text)
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTIS_PalletNo, Me.txtH_Client.Text, Me.txtH_SONo.Text, m_PickLine.TaskActivityNo)
    End Sub

#End Region

#Region "btnTIS_StartScan"

    ''' <summary>
    ''' Checks its preconditions in a fixed order: pack pallet, location text, a validated location
    ''' still present in the text, pallet, and at least one detail line. Focus is sent to the first
    ''' field that fails. Only after all of them pass is the scan panel opened.
    ''' </summary>
    Private Sub TIS_StartScan()
        If cboTIS_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pack Pallet No must be specified.", Me.Text)
            cboTIS_PackPalletNo.Focus()
            Exit Sub
        End If

        If txtTIS_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location From must be specified.", Me.Text)
            SetFocusTextbox(txtTIS_Location, False)
            Exit Sub
        End If

        ' The location text must still contain the last validated picking location. If the field
        ' was edited after validation and no longer contains it, or no location was validated,
        ' the location has to be scanned again.
        If m_PickingLocation.Location = "" Or InStr(txtTIS_Location.Text, m_PickingLocation.Location) = 0 Then
            ' InStr tests for containment, not equality. So text "A01-01X" still passes when
            ' "A01-01" was validated, while "B02" returns 0 and ends up here.
            Sound_Error()
            ErrorMsgBox("Please re-validate Location From.", Me.Text)
            SetFocusTextbox(txtTIS_Location, False)
            Exit Sub
        End If

        If txtTIS_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet From must be specified.", Me.Text)
            SetFocusTextbox(txtTIS_PalletNo, False)
            Exit Sub
        End If

        ' An empty detail list means there is nothing to match scanned items against, so scanning
        ' is refused.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("There are no line items to pick.", Me.Text)
            Exit Sub
        End If

        ' Locking the header fields keeps the location and pallet from changing while serials are
        ' scanned against them.
        cboTIS_PackPalletNo.Enabled = False
        txtTIS_Location.ReadOnly = True
        txtTIS_PalletNo.ReadOnly = True

        Panel_TIS.Enabled = True
        cboTIS_ActionMode.SelectedIndex = 0
        lvwTIS_Listview.Items.Clear()
        txtTIS_ItemNo.Text = ""
        txtTIS_SerialNo.Text = ""
        txtTIS_ScanQtyTotal.Text = ""

        ' Clears the per-item scan counts so totals from an earlier session do not carry into this
        ' one.
        m_TIS_ItemNoCount.Clear()

        cboTIS_PackPalletNo.Enabled = False
        txtTIS_Location.ReadOnly = True
        txtTIS_PalletNo.ReadOnly = True
        ' Only Abort and Post stay usable while a scan is open. This is how Post is kept out of
        ' reach until a scan has been started.
        btnTIS_StartScan.Enabled = False
        btnTIS_AbortScan.Enabled = True
        btnTIS_PostTrx.Enabled = True
        SetFocusTextbox(txtTIS_ItemNo, False)
    End Sub

    Private Sub btnTIS_StartScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTIS_StartScan.Click
        TIS_StartScan()
    End Sub

#End Region

#Region "btnTIS_AbortScan"

    ''' <summary>
    ''' Confirmation is asked only when the grid holds unposted rows; any answer other than Yes
    ''' keeps them. An empty grid is reset without asking.
    ''' </summary>
    Private Sub btnTIS_AbortScan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTIS_AbortScan.Click
        If lvwTIS_Listview.Items.Count > 0 Then
            Sound_Attention()
            Dim msg As String = "Serials in the grid have not been posted into the server. Are you sure you want to abort and lose all these serials?"
            If YesNoMsgBox(msg, "Confirm Abort", 1) <> MsgBoxResult.Yes Then Exit Sub
        End If
        ResetTrxItemSerialPage()
    End Sub

    ''' <summary>
    ''' Undoes what TIS_StartScan set up: unlocks the header fields, clears the scan fields and
    ''' counts, and returns the buttons to their idle state. The location and pallet text are kept
    ''' so a new scan can start from the same place.
    ''' </summary>
    Private Sub ResetTrxItemSerialPage()
        cboTIS_PackPalletNo.Enabled = True
        txtTIS_Location.ReadOnly = False
        txtTIS_PalletNo.ReadOnly = False
        txtTIS_ItemNo.Text = ""
        txtTIS_SerialNo.Text = ""
        txtTIS_ScanQtyTotal.Text = ""
        lvwTIS_Listview.Items.Clear()
        cboTIS_ActionMode.SelectedIndex = 0
        Panel_TIS.Enabled = False
        btnTIS_StartScan.Enabled = True
        btnTIS_AbortScan.Enabled = False
        btnTIS_PostTrx.Enabled = False
        m_TIS_ItemNoCount.Clear()
    End Sub

#End Region

#Region "btnTIS_PostTrx"

    ''' <summary>
    ''' Checks the three header fields again before posting. TIS_PostTrx_Processing does the
    ''' posting, and its return value picks what follows: negative leaves the page and the scanned
    ''' rows as they are, zero resets the page, and positive resets it and then finishes the order.
    ''' </summary>
    Private Sub btnTIS_PostTrx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTIS_PostTrx.Click
        Dim intRetValue As Integer

        If cboTIS_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pack Pallet No must be specified.", Me.Text)
            cboTIS_PackPalletNo.Focus()
            Exit Sub
        End If

        If txtTIS_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location From must be specified.", Me.Text)
            SetFocusTextbox(txtTIS_Location, False)
            Exit Sub
        End If

        If txtTIS_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet From must be specified.", Me.Text)
            SetFocusTextbox(txtTIS_PalletNo, False)
            Exit Sub
        End If

        intRetValue = TIS_PostTrx_Processing()
        ' After a successful post the page is reset as on abort. It also clears the location,
        ' pallet, m_Location and WO zone, so the next scan has to validate a location again. The
        ' detail tab is flagged dirty.
        If intRetValue >= 0 Then
            cboTIS_PackPalletNo.Enabled = True
            txtTIS_Location.ReadOnly = False
            txtTIS_PalletNo.ReadOnly = False
            txtTIS_ItemNo.Text = ""
            txtTIS_SerialNo.Text = ""
            txtTIS_ScanQtyTotal.Text = ""
            lvwTIS_Listview.Items.Clear()
            cboTIS_ActionMode.SelectedIndex = 0
            Panel_TIS.Enabled = False
            btnTIS_StartScan.Enabled = True
            btnTIS_AbortScan.Enabled = False
            btnTIS_PostTrx.Enabled = False
            txtTIS_PalletNo.Text = ""
            txtTIS_Location.Text = ""
            m_Location = ""
            txtTIS_WOZoneFrom.Text = ""
            m_tabDetail_Dirty = True
        End If

        ' For example, a return of 1 runs both blocks (reset, then completion), 0 runs only the
        ' reset, and -1 runs neither.
        If intRetValue > 0 Then
            Sound_PickCompleted()
            If rbH_PickBySO.Checked Then
                InfoMsgBox("All items for Sales Order picked." & vbNewLine & vbNewLine & vbNewLine & "Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
            Else
                InfoMsgBox("All items for Pick Order picked." & vbNewLine & vbNewLine & vbNewLine & "Pick Order " & txtH_WONo.Text & " completed.", Me.Text)
            End If
            ' On completion the form goes back to tab 0 and is cleared. Focus goes to the SO or WO
            ' number field, depending on the current mode, so the next order can be entered.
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

#End Region

#End Region

#End Region

#Region "Sales Order Page : Instructions"

#Region "Radio Button CheckedChanged"

    ''' <summary>
    ''' Each of the three instruction radio buttons refreshes the same text box. Unchecking one
    ''' fires the handler as well as checking another, and each call rebuilds the text from scratch.
    ''' </summary>
    Private Sub rbI_DeliveryInstructions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbI_DeliveryInstructions.CheckedChanged, rbI_PackingInstructions.CheckedChanged, rbI_PickingInstructions.CheckedChanged
        RefreshInstructionsPage()
    End Sub

    ''' <summary>
    ''' In SO mode the text comes from m_SOHeader. In WO mode it comes from m_WOSOInfo, keyed by the
    ''' SO of the selected pick line. With neither mode selected it shows " --- ".
    ''' </summary>
    Private Sub RefreshInstructionsPage()
        txtI_Instructions.Text = ""
        If rbH_PickBySO.Checked Then

            If rbI_PickingInstructions.Checked Then
                ' Empty instruction text is replaced by a "No ... Instructions" placeholder, so
                ' the box is never blank. IIf returns Object, which Option Strict Off lets through
                ' into Text.
                txtI_Instructions.Text = IIf(m_SOHeader.PickingInstructions = "", "No Picking Instructions", m_SOHeader.PickingInstructions)
            ElseIf rbI_PackingInstructions.Checked Then
                txtI_Instructions.Text = IIf(m_SOHeader.PackingInstructions = "", "No Packing Instructions", m_SOHeader.PackingInstructions)
            ElseIf rbI_DeliveryInstructions.Checked Then
                txtI_Instructions.Text = IIf(m_SOHeader.DeliveryInstructions = "", "No Delivery Instructions", m_SOHeader.DeliveryInstructions)
            Else
                txtI_Instructions.Text = " - "
            End If
        ElseIf rbH_PickByWO.Checked Then
            Dim strSONo As String = m_PickLine.SONo
            Dim strInstruction As String = ""

            txtI_Instructions.Text = ""
            ' A WO line without an SO number has no instructions to show, so a prompt is shown
            ' instead.
            If strSONo = "" Then
                txtI_Instructions.Text = "< No work order line has been selected >"
                Exit Sub
            End If

            'query if the relevent so no info already exist
            If Not m_WOSOInfo.Client = txtH_Client.Text Or Not m_WOSOInfo.SONo = strSONo Then
                ' m_WOSOInfo is re-keyed only when the client or SO number has changed. Repeated
                ' refreshes for the same line leave it as it is.
                m_WOSOInfo.Client = txtH_Client.Text
                m_WOSOInfo.SONo = strSONo
            End If

            If rbI_PickingInstructions.Checked Then
                strInstruction = IIf(m_WOSOInfo.PickingInstructions = "", "No Picking Instructions", m_WOSOInfo.PickingInstructions)
            ElseIf rbI_PackingInstructions.Checked Then
                strInstruction = IIf(m_WOSOInfo.PackingInstructions = "", "No Packing Instructions", m_WOSOInfo.PackingInstructions)
            ElseIf rbI_DeliveryInstructions.Checked Then
                strInstruction = IIf(m_WOSOInfo.DeliveryInstructions = "", "No Delivery Instructions", m_WOSOInfo.DeliveryInstructions)
            Else
                strInstruction = ""
            End If
            ' Because of the placeholders, strInstruction is empty only when no instruction radio
            ' button is checked. In that case " -- " is shown instead of the "From SO" heading.
            If strInstruction <> "" Then
                txtI_Instructions.Text = "From SO : " + strSONo + vbNewLine + vbNewLine + strInstruction
            Else
                txtI_Instructions.Text = " -- "
            End If
        Else
            txtI_Instructions.Text = " --- "
        End If
    End Sub

#End Region

#Region "KeyUp"

#Region "Tab 4 : Shipment Page 1 - KeyUp"

    ''' <summary>
    ''' Each shipment field passes itself to ProcessText2 when Enter is released. Other keys are
    ''' ignored, so the field is processed only once per Enter press.
    ''' </summary>
    Private Sub txtS1_ShipmentNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_ShipmentNo.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS1_ShipmentNo)
    End Sub

    Private Sub txtS1_ETADate_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_ETADate.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS1_ETADate)
    End Sub

    Private Sub txtS1_ShippingMode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_ShippingMode.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS1_ShippingMode)
    End Sub

    Private Sub txtS1_Carrier_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_Carrier.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS1_Carrier)
    End Sub

    Private Sub txtS1_Trucker_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_Trucker.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS1_Trucker)
    End Sub

    Private Sub txtS1_VehicleNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_VehicleNo.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS1_VehicleNo)
    End Sub

    Private Sub txtS1_VesselNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_VesselNo.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS1_VesselNo)
    End Sub

    Private Sub txtS1_ContainerNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_ContainerNo.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS1_ContainerNo)
    End Sub

    Private Sub txtS1_Supplier_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS1_Supplier.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS1_Supplier)
    End Sub

#End Region

#Region "Tab 5 : Shipment Page 2 - KeyUp"

    ''' <summary>
    ''' Second shipment page fields follow the same rule: only Enter hands the control to
    ''' ProcessText2.
    ''' </summary>
    Private Sub txtS2_AWBNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS2_AWBNo.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS2_AWBNo)
    End Sub

    Private Sub txtS2_HAWBNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS2_HAWBNo.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS2_HAWBNo)
    End Sub

    Private Sub txtS2_BOLNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS2_BOLNo.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS2_BOLNo)
    End Sub

    Private Sub txtS2_SOWarehouse_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS2_SOWarehouse.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS2_SOWarehouse)
    End Sub

    Private Sub txtS2_SODespatchStation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS2_SODespatchStation.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(txtS2_SODespatchStation)
    End Sub

#End Region

#Region "Tab 6 : Task 1 - KeyUp"

    ''' <summary>
    ''' The task pack pallet combo is processed on Enter in the same way as the text fields.
    ''' </summary>
    Private Sub cboTSK_PackPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTSK_PackPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(cboTSK_PackPalletNo)
    End Sub

#End Region

#Region "Tab 7 : Task 2 - KeyUp"

    ''' <summary>
    ''' This is the pack pallet combo that TIS_StartScan and the post handler check first. Pressing
    ''' Enter hands its value to ProcessText2.
    ''' </summary>
    Private Sub cboTIS_PackPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTIS_PackPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then ProcessText2(cboTIS_PackPalletNo)
    End Sub

#End Region

#End Region

#End Region

End Class
