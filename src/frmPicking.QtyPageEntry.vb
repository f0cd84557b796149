' Drives the quantity-entry tab page of the picking form: navigation buttons that move between tab
' pages, and Enter-key handlers for item number, location and quantity. Each navigation handler
' except Back stores the current page in m_PreviousTabControlPage before switching, and the shared
' Back handler returns to that page. An item scan goes through data identifier, checkdigit and
' GS1-128 processing and is resolved as a product or SKU for the header client. It is then checked
' against an already chosen work order item, or a pick line is looked up, before focus moves on or
' a pallet popup opens. Location entry checks the checkdigit, availability and the work order
' source location, and quantity entry validates the number before calling PickItem.
Option Strict Off
Option Explicit On

Partial Public Class frmPicking
	Inherits WMS_RF3_ControlLibrary.CSForm
	
	'================================ GLOBAL VARIABLES ================================
	
	Private Sub btnA1_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_Back.Click, btnA2_Back.Click, btnTQ_Back.Click, btnTHB_Back.Click, btnA3_Back.Click, btnTSK_Back.Click, btnA4_Back.Click, CsButton11.Click, CsButton6.Click
		' Back leaves m_PreviousTabControlPage unchanged; only the other navigation handlers in
		' this form set it.
		SwitchTabPage(m_PreviousTabControlPage, True)
	End Sub
	
	Private Sub btnA1_Header_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_Header.Click, btnA2_Header.Click, btnTQ_Header.Click, btnTHB_Header.Click, btnA3_Header.Click, btnTSK_Header.Click, btnA4_Header.Click, CsButton10.Click, CsButton5.Click
		' The page is recorded before switching so that Back can later return here; the target is
		' tab index 0.
		m_PreviousTabControlPage = m_CurrentTabControlPage
		SwitchTabPage(0, True)
	End Sub
	
	Private Sub btnA2_Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA2_Details.Click, btnA1_Details.Click, btnTQ_Details.Click, btnTHB_Details.Click, btnA3_Details.Click, btnTSK_Details.Click, btnA4_Details.Click, CsButton9.Click, CsButton3.Click
		' Same pattern as the header buttons, with tab index 1 as the target.
		m_PreviousTabControlPage = m_CurrentTabControlPage
		SwitchTabPage(1, True)
	End Sub
	
	Private Sub btnA2_Trx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA2_Trx.Click, btnA1_Trx.Click, btnA3_Trx.Click, btnA4_Trx.Click
		' Only the four transaction buttons listed lead to tab index 2.
		m_PreviousTabControlPage = m_CurrentTabControlPage
		SwitchTabPage(2, True)
	End Sub
	
	Private Sub btnTQ_Attr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Attr.Click, btnTHB_Attr.Click, btnTSK_Attr.Click, CsButton8.Click, CsButton2.Click
		' Only the five listed buttons lead to tab index 3.
		m_PreviousTabControlPage = m_CurrentTabControlPage
		SwitchTabPage(3, True)
	End Sub
	
	Private Sub txtTQ_ItemNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_ItemNo.KeyUp
		Dim strExcarto As String
		Dim iReValue As Integer
		Dim strInBoundCheck As String = ""
		
		' Only Enter triggers validation; every other key exits without doing anything.
		If e.KeyCode = System.Windows.Forms.Keys.Enter Then
			ProcessText2(txtTQ_ItemNo)
			
			' The raw text is kept before DI processing so the error messages show what was
			' scanned, even if the call changes the textbox.
			strInBoundCheck = (txtTQ_ItemNo.Text)

			iReValue = DI_ProcessProductText(txtTQ_ItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)
			' 0 means the scan is accepted, -1 means the data identifier prefix is missing, and
			' any other value means no valid item number; on these errors the text stays so it can
			' be corrected.
			Select Case iReValue
				Case 0
					'Do nothing...
				Case -1
					Sound_Error()
					ErrorMsgBox("""" & strInBoundCheck & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
					SetFocusTextbox(txtTQ_ItemNo)
					Exit Sub
				Case Else
					Sound_Error()
					ErrorMsgBox("""" & strInBoundCheck & """ does not contain a valid Product Item Number!", Me.Text)
					SetFocusTextbox(txtTQ_ItemNo)
					Exit Sub
			End Select
			
			' An empty item after DI processing stops silently, with no error sound.
			If (txtTQ_ItemNo.Text = "") Then
				Exit Sub
			End If
			
			'Perform checkdigit verification on the scanned product item no...
			If m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T" Then
				strExcarto = txtTQ_ItemNo.Text
				If Not clsCheckdigit.VerifyCheckdigit(strExcarto, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False)) Then
					Sound_Error()
					ErrorMsgBox(txtTQ_ItemNo.Text & " Checkdigit Error!", Me.Text)
					txtTQ_ItemNo.Text = ""
					SetFocusTextbox(txtTQ_ItemNo)
					Exit Sub
				Else
					If Not strExcarto = txtTQ_ItemNo.Text Then
						txtTQ_ItemNo.Text = strExcarto
					End If
				End If
			End If
			
			' GS1-128 parsing runs after the checkdigit check and may rewrite the item textbox.
			If clsGS1_128.ProcessingEnabled Then
				Call clsGS1_128.Parse(txtTQ_ItemNo.Text)
				clsGS1_128.UpdateItemNoTextBox(txtTQ_ItemNo)
			End If
			
			' The lookup runs only when the client or item changed since the last scan. A SKU
			' match replaces the scanned text with the SKU's item number, and a failed lookup
			' blanks both numbers so the next scan queries again.
			If Not m_ProductInfo.Client = txtH_Client.Text Or Not m_ProductInfo.ItemNo = txtTQ_ItemNo.Text Then
				'Get the product for this client...
				m_ProductInfo.Client = txtH_Client.Text
				m_ProductInfo.ItemNo = txtTQ_ItemNo.Text
				If Not m_ProductInfo.RecordExists Then
					'Check for Sku...
					m_SkuInfo.Client = txtH_Client.Text
					m_SkuInfo.SkuNo = txtTQ_ItemNo.Text
					If Not m_SkuInfo.RecordExists Then
						m_ProductInfo.ItemNo = ""
						m_SkuInfo.SkuNo = ""
						Sound_Error()
						ErrorMsgBox("No such Item No """ & txtTQ_ItemNo.Text & """ has been defined for client " & txtH_Client.Text & ".", Me.Text)
						SetFocusTextbox(txtTQ_ItemNo)
						Exit Sub
					Else
						txtTQ_ItemNo.Text = m_SkuInfo.ItemNo
						m_ProductInfo.ItemNo = m_SkuInfo.ItemNo
					End If
				Else
					'Confirm that it is not a sku that is the same as its item no...
					m_SkuInfo.SkuNo = ""
				End If
			End If
			
			'Check the item desc/barcode...
			If txtTQ_ItemDescription.Text <> "" Then
				' A non-empty description means an item is already expected, and its Tag holds the
				' item number the scan must match.
				If Not txtTQ_ItemNo.Text = txtTQ_ItemDescription.Tag Then
					Sound_Error()
					ErrorMsgBox("Please scan the Item No " & txtTQ_ItemDescription.Tag & ".", Me.Text)
					SetFocusTextbox(txtTQ_ItemNo)
					Exit Sub
				End If
			End If
			
			' A work order task already chosen (its item checked above) needs no pick line search;
			' it exits here with focus on the location, pallet or quantity.
			If rbH_PickByWO.Checked And txtTQ_ItemDescription.Text <> "" Then
				' With the blank-location flag "Y", the location comes from the work order source.
				' The pallet is copied too when a picked pallet number is not required, so focus
				' goes straight to quantity.
				If m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
					txtTQ_Location.Text = txtTQ_WOLocationFrom.Text
					If m_ClientInfo.PickingRequirePickedPalletNoFlag = "N" Then
						txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text
						SetFocusTextbox(txtTQ_Qty)
						Exit Sub
					Else
						SetFocusTextbox(txtTQ_PalletNo)
						Exit Sub
					End If
				Else
					SetFocusTextbox(txtTQ_Location)
					Exit Sub
				End If
			End If
			
			' The codes -1, -2 and -3 are failures from the pick line search, and each one clears
			' the item so it can be rescanned.
			iReValue = GetPickLineByItem2()
			If iReValue = -1 Then
				Sound_Error()
				ErrorMsgBox("There are no items in the Sales Order/Work Order.", Me.Text)
				txtTQ_ItemNo.Text = ""
				SetFocusTextbox(txtTQ_ItemNo)
				Exit Sub
			ElseIf iReValue = -2 Then
				Sound_Error()
				ErrorMsgBox("All outstanding qty for item " & txtTQ_ItemNo.Text & " has been picked.", Me.Text)
				txtTQ_ItemNo.Text = ""
				SetFocusTextbox(txtTQ_ItemNo)
				Exit Sub
			ElseIf iReValue = -3 Then
				Sound_Error()
				ErrorMsgBox("Item " & txtTQ_ItemNo.Text & " is not specified in the Sales Order/Work Order.", Me.Text)
				txtTQ_ItemNo.Text = ""
				SetFocusTextbox(txtTQ_ItemNo)
				Exit Sub
			End If
			
			' A work order pick without the blank-location flag ends here with focus left
			' unchanged.
			If rbH_PickByWO.Checked = True Then
				If m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
					txtTQ_Location.Text = txtTQ_WOLocationFrom.Text
					If m_ClientInfo.PickingRequirePickedPalletNoFlag = "N" Then
						txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text
						SetFocusTextbox(txtTQ_Qty)
					Else
						SetFocusTextbox(txtTQ_PalletNo)
					End If
					Exit Sub
				End If
			Else
				' m_LastActiveControlName is set before the popup, which fills txtTQ_Location from
				' the matching pallets of the pick line's task activity.
				m_LastActiveControlName = "btnTQ_Location"
				g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTQ_Location, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)
			End If
		Else
			Exit Sub
		End If
	End Sub
	
	Private Sub txtTQ_Location_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Location.KeyUp
		If e.KeyCode = System.Windows.Forms.Keys.Enter Then
			ProcessText2(txtTQ_Location)
			
			' A blank location on a work order pick with the flag "Y" takes the source location
			' and skips the checkdigit, status and match checks below.
			If txtTQ_Location.Text = "" And rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
				txtTQ_Location.Text = txtTQ_WOLocationFrom.Text
				m_Location = txtTQ_Location.Text
				m_PickingLocation.Warehouse = g_UserProfile.Warehouse
				m_PickingLocation.Location = m_Location
				SetFocusTextbox(txtTQ_PalletNo)
				Exit Sub
			End If
			
			If txtTQ_Location.Text = "" Then
				Sound_Error()
				ErrorMsgBox("Location From must be specified.", Me.Text)
				SetFocusTextbox(txtTQ_Location)
				Exit Sub
			End If
			m_Location = txtTQ_Location.Text
			
			' With warehouse checkdigits on, the entry is assigned as LocationWithCheckdigit, and
			' an empty Location afterwards means the checkdigit was rejected.
			If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
				m_PickingLocation.Warehouse = g_UserProfile.Warehouse
				m_PickingLocation.LocationWithCheckdigit = m_Location
				If m_PickingLocation.Location = "" Then
					Sound_Error()
					ErrorMsgBox("Incorrect checkdigit specified for Picking location.", Me.Text)
					SetFocusTextbox(txtTQ_Location)
					Exit Sub
				End If
			Else
				m_PickingLocation.Warehouse = g_UserProfile.Warehouse
				m_PickingLocation.Location = m_Location
			End If
			' The location read back from m_PickingLocation is used from here on in place of the
			' typed text.
			m_Location = m_PickingLocation.Location
			
			'If the location status is other than Available or if the location
			'is blocked or zoned for Inbound only or for other clients, exit this
			'function and display the appropriate error message...
			'Check if location has been disabled...
			If Not m_PickingLocation.AvailStatus = "AVAIL" Then
				' An empty status is reported as an unknown location rather than a blocked one.
				If m_PickingLocation.AvailStatus = "" Then
					Sound_Error()
					ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
				Else
					Sound_Error()
					ErrorMsgBox(m_Location & " is a " & m_PickingLocation.AvailStatus & " location and cannot be used.", Me.Text)
				End If
				
				SetFocusTextbox(txtTQ_Location)
				Exit Sub
			End If
			
			' Every entered location must equal the work order source location, whatever the pick
			' mode.
			If Not m_Location = txtTQ_WOLocationFrom.Text Then
				Sound_Error()
				ErrorMsgBox("Item must be taken from location " & txtTQ_WOLocationFrom.Text & "!", "Error!")
				SetFocusTextbox(txtTQ_Location)
				txtTQ_Location.SelectAll()
				Exit Sub
			End If
			
			' A pallet is defaulted from the source only when a picked pallet number is not
			' required and none has been entered yet.
			If m_ClientInfo.PickingRequirePickedPalletNoFlag = "N" Then
				If txtTQ_PalletNo.Text = "" Then
					txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text
				End If
			End If
			
			If txtTQ_PalletNo.Text = "" Then
				SetFocusTextbox(txtTQ_PalletNo)
				Exit Sub
			Else
				SetFocusTextbox(txtTQ_Qty)
			End If
		End If
	End Sub
	
	Private Sub btnTQ_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Clear.Click
		ClearTrxQTY()
	End Sub
	
	Private Sub ClearTrxQTY()
		ClearTrxPage()
		' After clearing, focus goes to the item when a pack pallet is already chosen, and to the
		' pack pallet combo otherwise.
		If Not cboTQ_PackPalletNo.Text = "" Then
			SetFocusTextbox(txtTQ_ItemNo)
		Else
			cboTQ_PackPalletNo.Focus()
		End If
	End Sub
	
	Private Sub txtTQ_Qty_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Qty.KeyUp
		Dim iReValue As Integer = 0
		Dim strInBoundCheck As String = ""
		
		If e.KeyCode = System.Windows.Forms.Keys.Enter Then
			ProcessText2(txtTQ_Qty)
			
			strInBoundCheck = txtTQ_Qty.Text
			
			' Same data identifier handling as the item scan, but an invalid value here also
			' clears the textbox.
			iReValue = DI_ProcessQtyText(txtTQ_Qty, m_ClientInfo.DataIdentifier.DI_Qty, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode)
			
			Select Case iReValue
				Case 0
					'Do nothing...
				Case -1
					Sound_Error()
					ErrorMsgBox("""" & strInBoundCheck & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_Qty & """!", Me.Text)
					SetFocusTextbox(txtTQ_Qty)
					Exit Sub
				Case Else
					Sound_Error()
					ErrorMsgBox("""" & strInBoundCheck & """ does not contain a valid numeric value!", Me.Text)
					txtTQ_Qty.Text = ""
					SetFocusTextbox(txtTQ_Qty)
					Exit Sub
			End Select
			
			If txtTQ_Qty.Text = "" Then
				Exit Sub
			End If
			' A non-numeric quantity is rejected with the error sound only and no message.
			If Not IsValidNumeric((txtTQ_Qty.Text)) Then
				Sound_Error()
				SetFocusTextbox(txtTQ_Qty)
				Exit Sub
			End If
			
			' PickItem is reached only after every quantity check has passed.
			PickItem()
		End If
	End Sub
End Class
