' Handles the replenishment form's own events: setup on load, teardown on closing, and applying
' results from popup and option dialogs when the form is activated again. On activation,
' m_LastActiveControlName picks the case. The matching g_frmPopup or g_frmOption result is copied
' into the header or task fields. g_FocusControl is then set to the control that should take input
' next. ClearHeaderPage and ClearDetailPage reset the on-screen order and pick-line state whenever
' a new client, SO or WO is chosen, so details from the old order never mix with the new one.
Imports WMS_RF3_ClassLibrary
Imports System.Data.SqlClient

Partial Public Class frmReplenishment_Backup
	Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Windows Form Designer generated code"

#End Region

	''' <summary>
	''' The name in m_LastActiveControlName selects which dialog result to apply. An empty or
	''' unmatched name only falls through to the reset at the end.
	''' </summary>
	Private Sub frmPicking_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
		Select Case m_LastActiveControlName
			Case ""
				' do nothing
			Case "btnH_Client"
				m_LastActiveControlName = ""
				' Pages are cleared only when the chosen value differs from what is already shown.
				' Picking the same client again keeps any entered SO, WO and detail data.
				If g_frmPopup.IsSelected = True Then
					If g_frmPopup.SelectedResult <> txtH_Client.Text Then
						ClearHeaderPage()
						ClearDetailPage()

						' g_Client is set before the status check and is reset if the client
						' is rejected below.
						g_Client = g_frmPopup.SelectedResult
						txtH_Client.Text = g_Client
						' Status and CustomisationCode are read from m_ClientInfo only after
						' Client is assigned here.
						m_ClientInfo.Client = txtH_Client.Text
						' Any status other than exactly "ACTIVE" rejects the client. The text box,
						' m_ClientInfo.Client and g_Client are all blanked so no stale client
						' survives the rejection.
						If m_ClientInfo.Status <> "ACTIVE" Then
							Call Sound_Error()
							Call ErrorMsgBox(m_ClientInfo.Client + " is " + m_ClientInfo.Status, Me.Text)
							txtH_Client.Text = ""
							m_ClientInfo.Client = ""
							g_Client = ""
						Else
							If m_ClientInfo.Client <> "" Then
								txtH_Client.Text = m_ClientInfo.Client
								RememberClient(txtH_Client.Text)
								' Clients with customisation code "BELDAVIK" default to picking by
								' sales order.
								If m_ClientInfo.CustomisationCode = "BELDAVIK" Then
									rbH_PickBySO.Checked = True
								End If
							End If
						End If
					End If
				End If

				' Focus goes back to the client box while no client is set. Otherwise it moves on
				' to the WO number.
				If txtH_Client.Text = "" Then
					g_FocusControl = txtH_Client
				Else
					g_FocusControl = txtH_WONo
				End If
			Case "btnH_SONo"
				m_LastActiveControlName = ""
				If g_frmPopup.IsSelected = True Then
					If g_frmPopup.SelectedResult <> txtH_SONo.Text Then
						ClearHeaderPage()
						ClearDetailPage()

						txtH_SONo.Text = g_frmPopup.SelectedResult
						' The SO lookup runs only when both a client and an SO number are present.
						' Otherwise the SO number stays in the box with the header already
						' cleared.
						If txtH_Client.Text <> "" And txtH_SONo.Text <> "" Then
							GetSORecord()
						End If
					End If
				End If

				g_FocusControl = txtH_SONo
			Case "btnH_WONo"
				m_LastActiveControlName = ""
				If g_frmPopup.IsSelected = True Then
					If g_frmPopup.SelectedResult <> txtH_WONo.Text Then
						ClearHeaderPage()
						ClearDetailPage()

						txtH_WONo.Text = g_frmPopup.SelectedResult
						If txtH_Client.Text <> "" And txtH_WONo.Text <> "" Then
							GetWORecord()
						End If
					End If
				End If

				g_FocusControl = txtH_WONo
			Case "btnTQ_ViewPallet"
				m_LastActiveControlName = ""
				g_FocusControl = cboTQ_PackPalletNo
			Case "btnTSK_Location"
				m_LastActiveControlName = ""
				If g_frmPopup.IsSelected = True Then
					If g_frmPopup.SelectedResult <> txtTSK_Location.Text Then
						' With check digits on ("Y"), only the zone is taken from the popup. The
						' location is blanked so the operator must still enter it.
						' m_PickupLocation.Warehouse is left as it was.
						If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
							txtTSK_WOZoneFrom.Text = g_frmPopup.SelectedResult4
							txtTSK_Location.Text = ""
							m_PickupLocation.Location = ""
							g_FocusControl = txtTSK_Location
						Else
							txtTSK_WOZoneFrom.Text = g_frmPopup.SelectedResult4
							txtTSK_Location.Text = g_frmPopup.SelectedResult
							txtTSK_PalletNo.Text = g_frmPopup.SelectedResult2
							m_PickupLocation.Warehouse = g_frmPopup.SelectedResult3
							m_PickupLocation.Location = g_frmPopup.SelectedResult

							' When the TSK panel is enabled, input moves to the SKU. Otherwise it
							' stays on the pallet number.
							If Panel_TSK.Enabled = True Then
								g_FocusControl = txtTSK_SkuNo
							Else
								g_FocusControl = txtTSK_PalletNo
							End If
						End If
					Else
						g_FocusControl = txtTSK_Location
					End If
				Else
					g_FocusControl = txtTSK_Location
				End If
			' Same handling as the TSK location case, applied to the TIS fields and Panel_TIS.
			Case "btnTIS_Location"
				m_LastActiveControlName = ""
				If g_frmPopup.IsSelected = True Then
					If g_frmPopup.SelectedResult <> txtTIS_Location.Text Then
						If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
							txtTIS_WOZoneFrom.Text = g_frmPopup.SelectedResult4
							txtTIS_Location.Text = ""
							m_PickupLocation.Location = ""
							g_FocusControl = txtTIS_Location
						Else
							txtTIS_WOZoneFrom.Text = g_frmPopup.SelectedResult4
							txtTIS_Location.Text = g_frmPopup.SelectedResult
							txtTIS_PalletNo.Text = g_frmPopup.SelectedResult2
							m_PickupLocation.Warehouse = g_frmPopup.SelectedResult3
							m_PickupLocation.Location = g_frmPopup.SelectedResult

							If Panel_TIS.Enabled = True Then
								g_FocusControl = txtTIS_ItemNo
							Else
								g_FocusControl = txtTIS_PalletNo
							End If
						End If
					Else
						g_FocusControl = txtTIS_Location
					End If
				Else
					g_FocusControl = txtTIS_Location
				End If

			Case "btnTSK_PalletFrom"
				m_LastActiveControlName = ""
				If g_frmPopup.IsSelected = True Then
					' In the pallet popup, SelectedResult2 is the pallet, SelectedResult the
					' location, SelectedResult3 the warehouse and SelectedResult4 the zone. The
					' location fields are rewritten only when the location or warehouse differs
					' from m_PickupLocation. For example, a second pallet from the same location
					' changes only the pallet box.
					If g_frmPopup.SelectedResult2 <> txtTSK_PalletNo.Text Then
						If g_frmPopup.SelectedResult <> m_PickupLocation.Location Or g_frmPopup.SelectedResult3 <> m_PickupLocation.Warehouse Then
							txtTSK_Location.Text = g_frmPopup.SelectedResult
							txtTSK_WOZoneFrom.Text = g_frmPopup.SelectedResult4
							m_PickupLocation.Warehouse = g_frmPopup.SelectedResult3
							m_PickupLocation.Location = g_frmPopup.SelectedResult
						End If

						txtTSK_PalletNo.Text = g_frmPopup.SelectedResult2

						If Panel_TSK.Enabled = True Then
							g_FocusControl = txtTSK_SkuNo
						Else
							g_FocusControl = txtTSK_PalletNo
						End If
					Else
						g_FocusControl = txtTSK_PalletNo
					End If
				Else
					g_FocusControl = txtTSK_PalletNo
				End If

			Case "btnTIS_PalletFrom"
				m_LastActiveControlName = ""
				If g_frmPopup.IsSelected = True Then
					If g_frmPopup.SelectedResult2 <> txtTIS_PalletNo.Text Then
						' Mirrors the TSK pallet case for the TIS fields.
						If g_frmPopup.SelectedResult <> m_PickupLocation.Location Or g_frmPopup.SelectedResult3 <> m_PickupLocation.Warehouse Then
							txtTIS_Location.Text = g_frmPopup.SelectedResult
							txtTIS_WOZoneFrom.Text = g_frmPopup.SelectedResult4
							m_PickupLocation.Warehouse = g_frmPopup.SelectedResult3
							m_PickupLocation.Location = g_frmPopup.SelectedResult
						End If

						txtTIS_PalletNo.Text = g_frmPopup.SelectedResult2

						If Panel_TIS.Enabled = True Then
							g_FocusControl = txtTIS_ItemNo
						Else
							g_FocusControl = txtTIS_PalletNo
						End If
					Else
						g_FocusControl = txtTIS_PalletNo
					End If
				Else
					g_FocusControl = txtTIS_PalletNo
				End If

			Case "btnTSK_ViewPallet"
				m_LastActiveControlName = ""
				g_FocusControl = cboTSK_PackPalletNo
			Case "btnTIS_ViewPallet"
				m_LastActiveControlName = ""
				g_FocusControl = cboTIS_PackPalletNo
			' Option 1 back-orders and option 2 closes the SO. Any other option, or a cancelled
			' dialog, does nothing, and focus returns to the SO number either way.
			Case "btnH_ClosePick"
				m_LastActiveControlName = ""
				If g_frmOption.IsSelected = True Then
					Select Case g_frmOption.SelectedOption
						Case 1
							'back order
							Call BackOrderSO()
						Case 2
							'close so
							Call CloseSO()
					End Select
				End If
				g_FocusControl = txtH_SONo
		End Select
		' Final reset so that a later activation without a dialog, such as switching back to the
		' app, is not treated as a popup return.
		m_LastActiveControlName = ""
	End Sub
	Private Sub frmPicking_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		' The CancelEventArgs is passed on to ClosingForm.
		ClosingForm(Me, e)
	End Sub

	Private Sub frmReplenishment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' Size and menu are set up before the controls are configured.
		InitFormSize(Me)
		InitMainMenu1(Me.mainMenu1, Me.PanelA, Me.PanelB)

		' Every scanned or typed entry field takes the device-wide EscCodeEnabled setting.
		txtH_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtH_SONo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtH_WONo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

		cboTQ_PackPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		cboTSK_PackPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtTSK_Location.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtTSK_PalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtTSK_SkuNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtTS_SerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

		cboTIS_PackPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtTIS_Location.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtTIS_PalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtTIS_ItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
		txtTIS_SerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

		txtU_CartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

		Call InitListView()

		Call InitTabCaptions()

		MenuItem1.Text = ML_Text("Clear")
		MenuItem2.Text = ML_Text("Get")
		MenuItem1.Enabled = True

		MenuItem2.Enabled = True
		' The client carries over from g_Client, so a client chosen earlier is already filled in
		' when the form opens.
		txtH_Client.Text = g_Client
		m_ClientInfo.Client = g_Client
		Call RefreshReplenishmentStatus()

		' btnH_End starts disabled.
		btnH_End.Enabled = False

		If clsDebugInfo.DebugEnabled = True Then
		End If
		ML_InitCaptions(Me)
	End Sub

	Private Sub frmPicking_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
		' CloseForm is called only when MinimizeBox is False.
		If Me.MinimizeBox = False Then
			CloseForm(Me)
		End If
	End Sub
	''' <summary>
	''' Columns for lvwD_Listview are added without first clearing, unlike the other four list
	''' views. This method must therefore run only once per form instance. Column order sets each
	''' value's subitem index.
	''' </summary>
	Private Sub InitListView()
		With lvwD_Listview
			With .Columns
				.Add(LV_GridColumnHeader("#", -1, ""))
				.Add(LV_GridColumnHeader("Item No", -1, ""))
				.Add(LV_GridColumnHeader("Qty Req", -1, ""))
				.Add(LV_GridColumnHeader("Qty Picked", -1, ""))
				.Add(LV_GridColumnHeader("Qty Open", -1, ""))
				.Add(LV_GridColumnHeader("UOM", -1, ""))
				.Add(LV_GridColumnHeader("Grade", -1, ""))
				.Add(LV_GridColumnHeader("Lot No", -1, ""))
				.Add(LV_GridColumnHeader("Batch No", -1, ""))
				.Add(LV_GridColumnHeader("Cust Lot", -1, ""))
				.Add(LV_GridColumnHeader("Pallet", -1, ""))
				.Add(LV_GridColumnHeader("Zone", -1, ""))
				.Add(LV_GridColumnHeader("Location", -1, ""))
				.Add(LV_GridColumnHeader("Item Desc", -1, ""))
				.Add(LV_GridColumnHeader("RecNum", 0, ""))
				.Add(LV_GridColumnHeader("Despatch", 0, ""))
				.Add(LV_GridColumnHeader("Pallet To", 0, ""))
				.Add(LV_GridColumnHeader("Item Size", -1, ""))
				.Add(LV_GridColumnHeader("Item Color", -1, ""))
				.Add(LV_GridColumnHeader("Item Class", -1, ""))
				.Add(LV_GridColumnHeader("Supplier", -1, ""))
				.Add(LV_GridColumnHeader("Owner", -1, ""))
				.Add(LV_GridColumnHeader("Country", -1, ""))
				.Add(LV_GridColumnHeader("PPQ Packing", -1, ""))
				.Add(LV_GridColumnHeader("PPQ Qty", -1, ""))
				.Add(LV_GridColumnHeader("UDF1", -1, ""))
				.Add(LV_GridColumnHeader("UDF2", -1, ""))
				.Add(LV_GridColumnHeader("UDF3", -1, ""))
				.Add(LV_GridColumnHeader("UDF4", -1, ""))
				.Add(LV_GridColumnHeader("UDF5", -1, ""))
				.Add(LV_GridColumnHeader("Expiry Date", -1, ""))
				.Add(LV_GridColumnHeader("Mfg Date", -1, ""))
				.Add(LV_GridColumnHeader("Task/Act", 0, ""))
				.Add(LV_GridColumnHeader("Task #", 5, ""))
				.Add(LV_GridColumnHeader("Act #", 5, ""))
				.Add(LV_GridColumnHeader("Remark", -1, ""))
				.Add(LV_GridColumnHeader("SO No", -1, ""))
				.Add(LV_GridColumnHeader("SO Line No", -1, ""))
			End With
			.FullRowSelect = True
			.View = View.Details
		End With

		' The trailing numbers on these columns are their subitem indices.
		With lvwTH_Listview
			.Items.Clear()
			With .Columns
				.Clear()
				.Add(LV_GridColumnHeader("#", -1, ""))		'0
				.Add(LV_GridColumnHeader("Item No", -1, ""))	'1
				.Add(LV_GridColumnHeader("Type", -1, ""))	'2
				.Add(LV_GridColumnHeader("P/C/S No", -1, ""))	'3
				.Add(LV_GridColumnHeader("Qty", -1, ""))	'4
				.Add(LV_GridColumnHeader("SO No", -1, ""))   '5
				.Add(LV_GridColumnHeader("WO No", -1, ""))  '6
				.Add(LV_GridColumnHeader("Time", -1, ""))    '7
				.Add(LV_GridColumnHeader("UOM", -1, ""))    '8
			End With
			.FullRowSelect = True
			.View = View.Details
		End With

		With lvwTSK_Listview
			.Items.Clear()
			With .Columns
				.Clear()
				.Add(LV_GridColumnHeader("#", -1, ""))
				.Add(LV_GridColumnHeader("SKU No", 15, ""))
				.Add(LV_GridColumnHeader("Scan Qty", 10, ""))
				.Add(LV_GridColumnHeader("Extended Qty", 10, ""))
				.Add(LV_GridColumnHeader("Item No", -1, ""))
				.Add(LV_GridColumnHeader("Item Size", -1, ""))
				.Add(LV_GridColumnHeader("Item Color", -1, ""))
				.Add(LV_GridColumnHeader("Item Class", -1, ""))
				.Add(LV_GridColumnHeader("Item Desc", -1, ""))
				.Add(LV_GridColumnHeader("LUOM Qty", -1, ""))
				.Add(LV_GridColumnHeader("LV Line No", 0, ""))
				.Add(LV_GridColumnHeader("Open Qty", -1, ""))
			End With
			.FullRowSelect = True
			.View = View.Details
		End With

		With lvwTS_Listview
			.Items.Clear()
			With .Columns
				.Clear()
				.Add(LV_GridColumnHeader("Serial No", -1, ""))
			End With
			.FullRowSelect = True
			.View = View.Details
		End With

		With lvwTIS_Listview
			.Items.Clear()
			With .Columns
				.Clear()
				.Add(LV_GridColumnHeader("Item No", -1, ""))
				.Add(LV_GridColumnHeader("Serial No", -1, ""))
				.Add(LV_GridColumnHeader("LV Line No", 0, ""))
			End With
			.FullRowSelect = True
			.View = View.Details
		End With
	End Sub
	Private Sub InitTabCaptions()
		' The counter starts at -1 so the first tab counts as 0. Tabs at position 3 and later get
		' blank captions. For example, with five tabs, the fourth and fifth show no text, and the
		' first three keep theirs.
		Dim loopCtr As Int32 = -1
		Dim tp As TabPage

		For Each tp In Me.TabControl1.TabPages
			loopCtr = loopCtr + 1
			If loopCtr >= 3 Then
				tp.Text = ""
			End If
		Next
	End Sub
	''' <summary>
	''' Clears SO, WO, status and customer fields but leaves the client. SetRecordRead(False) is
	''' called on each clear.
	''' </summary>
	Private Sub ClearHeaderPage()

		txtH_SONo.Text = ""
		txtH_WONo.Text = ""
		SetRecordRead(False)

		txtH_Status.Text = ""

		txtH_Customer.Text = ""
		txtH_CustomerName.Text = ""

	End Sub
	Private Sub ClearDetailPage()

		' Only the first selected row is deselected. The rows themselves stay in the list.
		If lvwD_Listview.SelectedIndices.Count > 0 Then lvwD_Listview.Items(lvwD_Listview.SelectedIndices(0)).Selected = False

		txtD_PalletNo.Text = ""
		txtD_Zone.Text = ""
		txtD_Location.Text = ""
		txtD_ItemNo.Text = ""
		m_D_BatchNo = ""
		txtD_QtyReq.Text = ""
		txtD_QtyPicked.Text = ""
		txtD_QtyBal.Text = ""
		lblD_UOM.Text = ""

		' m_PickLine is cleared along with the detail text boxes and m_D_BatchNo.
		m_PickLine.Clear()
	End Sub

End Class
