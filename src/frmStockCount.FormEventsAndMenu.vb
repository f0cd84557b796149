' Event and menu handling for a stock-count form: it prepares the controls on load, resumes work
' when the form is reactivated after a popup closes, runs the two menu items for whichever tab is
' showing, clears the entry pages and checks a typed location. Button handlers such as
' btnN_Client_Click save their own name in m_LastActiveControlName before opening g_frmPopup. When
' the popup closes, the Activated handler branches on that saved name, reads g_frmPopup.IsSelected
' and SelectedResult, and leaves the next control to focus in g_FocusControl. The location fields
' m_StockCountLocation, m_SCLocationStockInfo and m_StockCountPalletList are shared, and
' GetLocationInfo must succeed before the pallet list is read from m_SCLocationStockInfo.
Option Explicit On

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time the form regains focus, but acts only when a popup button left its name
    ''' behind. Each case blanks m_LastActiveControlName first, so a later activation, for example
    ''' after an error box closes, does not replay the same popup result.
    ''' </summary>
    Private Sub frmStockCount_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnN_Client"
                    m_LastActiveControlName = ""
                    ' When the client popup result is accepted, every entry page is reset, because
                    ' counts belong to one client, and the stock count number is fetched again for
                    ' the new client.
                    If Process_frm_Activated_btnClient(txtN_Client, txtN_Client, m_ClientInfo, Me) = True Then
                        ClearTrxQtyPage(True)
                        ClearAttr1Page()
                        ClearAttr2Page()
                        ClearAttr3Page()
                        ClearAttr4Page()
                        RF3_STKCOUNT_GET_STOCKCOUNT_NO()
                    End If
                Case "btnTQ_Location"
                    m_LastActiveControlName = ""
                    ' The location is reloaded only when the popup returned a different location
                    ' or the box is empty. For example, if the current location is A, the popup
                    ' returns A and the box still shows A, nothing is reloaded and focus simply
                    ' returns to the location box at the end of this case.
                    If g_frmPopup.IsSelected Then
                        'Refresh the screen by getting the location info, unless the same location was selected
                        If Not (g_frmPopup.SelectedResult = m_StockCountLocation.Location) _
                          Or txtTQ_Location.Text = "" Then
                            txtTQ_Location.Text = g_frmPopup.SelectedResult
                            cboTQ_PalletNo.Text = ""
                            cboTQ_PalletNo.SelectedIndex = -1
                            cboTQ_PalletNo.Items.Clear()
                            ' Both location records are blanked before the lookup, so a failed
                            ' lookup cannot leave the previous location's data in place.
                            m_StockCountLocation.Location = ""
                            m_SCLocationStockInfo.Location = ""
                            ' The lookup runs here only when check digits are off. With check
                            ' digits on, the chosen location is placed in the box and control
                            ' falls through to focus it, so the user still has to supply the
                            ' check-digit form.
                            If g_WarehouseInfo.CheckDigit_Flag <> "Y" Then
                                ' GetLocationInfo returns a negative code on any failure (-1
                                ' empty, -2 bad check digit, -3 invalid location) and has already
                                ' shown the error.
                                If GetLocationInfo() < 0 Then
                                    g_FocusControl = txtTQ_Location
                                    Exit Sub
                                Else
                                    ' If the user declines the recount prompt, the location is
                                    ' cleared from the box and from both records, so no pallet
                                    ' list is loaded.
                                    If PromptRecountLocationConfirmation() = False Then
                                        txtTQ_Location.Text = ""
                                        m_StockCountLocation.Location = ""
                                        m_SCLocationStockInfo.Location = ""
                                        g_FocusControl = txtTQ_Location
                                    Else
                                        m_StockCountPalletList = m_SCLocationStockInfo.StockCountPalletList()
                                        ' With exactly one pallet at the location it is filled in
                                        ' and focus jumps to the item number. With zero or several
                                        ' pallets the user must pick one, so focus goes to the
                                        ' pallet box.
                                        If m_StockCountPalletList.Count = 1 Then
                                            cboTQ_PalletNo.Text = CStr(m_StockCountPalletList(0))
                                            g_FocusControl = txtTQ_ItemNo
                                        Else
                                            g_FocusControl = cboTQ_PalletNo
                                        End If
                                    End If
                                    ' Leaving here keeps the focus chosen above from being
                                    ' replaced by the default focus on the location box below.
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                    ' Reached when the popup was cancelled, when the same location was reselected,
                    ' or when check digits are on.
                    g_FocusControl = txtTQ_Location
                Case "btnTQ_Pallet"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' An empty selection leaves the typed pallet number untouched.
                        If g_frmPopup.SelectedResult <> "" Then
                            cboTQ_PalletNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    g_FocusControl = cboTQ_PalletNo
                Case "btnTQ_ViewPallet"
                    m_LastActiveControlName = ""
                    g_FocusControl = cboTQ_PalletNo
                Case "btnTQ_ItemNo"
                    m_LastActiveControlName = ""
                    ' Focus defaults to the quantity box even when the popup is cancelled. Item
                    ' post-processing runs only when a different item was picked, so reselecting
                    ' the same item keeps the entered details.
                    g_FocusControl = txtTQ_Qty
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTQ_ItemNo.Text Then
                            txtTQ_ItemNo.Text = g_frmPopup.SelectedResult
                            txtTQ_ItemNo_PostProcessing()
                        End If
                    End If
                Case "btnTQ_Grade"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTQ_Grade.Text Then
                            txtTQ_Grade.Text = g_frmPopup.SelectedResult
                            ' Grade post-processing may change other values on screen, hence the
                            ' forced repaint that follows.
                            PostProcess_Grade()
                            'Since the grade may refreshed some info shown in this screen
                            'Force a screen refresh here
                            Me.Refresh()
                        End If
                    End If
                    ' Focus moves to the first empty box in the order grade, UOM, quantity. For
                    ' example, with a grade but no UOM, focus lands on the UOM box.
                    If txtTQ_Grade.Text = "" Then
                        g_FocusControl = txtTQ_Grade
                    Else
                        If txtTQ_UOM.Text = "" Then
                            g_FocusControl = txtTQ_UOM
                        Else
                            g_FocusControl = txtTQ_Qty
                        End If
                    End If
                Case "btnTQ_UOM"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTQ_UOM.Text Then
                            txtTQ_UOM.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    If txtTQ_UOM.Text = "" Then
                        g_FocusControl = txtTQ_UOM
                    Else
                        g_FocusControl = txtTQ_Qty
                    End If
                Case "btnT_CartonDetails"
                    m_LastActiveControlName = ""
                    g_FocusControl = cboT_CartonNo
                Case "btnPalletDetails"
                    m_LastActiveControlName = ""
                Case "btnTC_CountQty"
                    m_LastActiveControlName = ""
                    ' The count quantity is taken from the whole/loose query form's LUOM quantity
                    ' only when nothing has been typed yet, so a typed count is never overwritten.
                    If txtTC_CountQty.Text = "" Then
                        txtTC_CountQty.Text = m_frmQueryWholeLoose.txtLuomQty.Text
                    End If
            End Select
            ' A second reset covers names that match no case above, so an unknown name is cleared
            ' too.
            m_LastActiveControlName = ""
        End If

    End Sub

    ''' <summary>
    ''' Handles DateConversionError from the two date boxes wired up in Load. The sender is cast to
    ''' DateTextBox, so it must only be attached to that control type. It plays the error sound and
    ''' shows the control's error code and message.
    ''' </summary>
    Private Sub DateTextBoxErrorHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Date Text Box Error Handler.
        Sound_Error()
        ErrorMsgBox("Error Code : " & _
            CType(sender, WMS_RF3_ControlLibrary.DateTextBox).ErrorCode & ControlChars.NewLine & ControlChars.NewLine & _
            CType(sender, WMS_RF3_ControlLibrary.DateTextBox).ErrorMsg, "Date Entry")
    End Sub

    ''' <summary>
    ''' Setup order: date error handlers, form size and menu, per-device escape-code handling, date
    ''' formats, list view columns, cleared pages and default combo choices. Then comes client
    ''' validation, the cycle-count default, and finally caption setup after all other text has been
    ''' set.
    ''' </summary>
    Private Sub frmStockCountCartonCount_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddHandler txtA1_ExpiryDate.DateConversionError, AddressOf DateTextBoxErrorHandler
        AddHandler txtA1_MfgDate.DateConversionError, AddressOf DateTextBoxErrorHandler

        InitFormSize(Me)

        InitMainMenu1(mainMenu1, PanelA, PanelB)

        ' Every data-entry box takes the device-wide escape-code setting, so scanner behaviour is
        ' the same across all pages.
        txtN_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTQ_Location.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        cboTQ_PalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTQ_ItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTQ_Grade.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTQ_UOM.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA1_BatchNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA1_LotNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA1_ItemSize.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA1_ItemColor.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA1_ItemClass.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA1_CountryOrigin.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA1_CustomLotNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA2_Supplier.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA2_Owner.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA3_UDF1.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA3_UDF2.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA3_UDF3.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA3_UDF4.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtA3_UDF5.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        ' Each date box parses with the user's date format, and the label beside it shows that
        ' format to the user.
        txtA1_ExpiryDate.DateFormat = g_UserProfile.DateFormat
        lblA1_ExpiryDateFormat.Text = g_UserProfile.DateFormat
        txtA1_MfgDate.DateFormat = g_UserProfile.DateFormat
        lblA1_MfgDateFormat.Text = g_UserProfile.DateFormat

        InitListViews()
        ClearTrxCountPage()
        ClearTrxQtyPage(True)
        ' Setting SelectedIndex to 0 requires each combo box to already hold at least one item; an
        ' empty list would throw.
        cboD_ItemDisplayMode.SelectedIndex = 0
        cboTSK_ActionMode.SelectedIndex = 0
        cboTS_ActionMode.SelectedIndex = 0
        Process_frm_Load_ClientValidation(txtN_Client, m_ClientInfo)

        rbN_CycleCount.Checked = True

        ML_InitCaptions(Me)
    End Sub

    Private Sub frmPickingCarton_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        ' The shared CloseForm routine is called only when MinimizeBox is False.
        If Me.MinimizeBox = False Then
            CloseForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Defines the columns of the four list views. The first two keep their existing rows. The SKU
    ''' and serial views also have their rows removed.
    ''' </summary>
    Private Sub InitListViews()
        With lvwD_Listview
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("Task", 5, ""))
                .Add(LV_GridColumnHeader("Location", -1, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("System Qty", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Grade", -1, ""))
                .Add(LV_GridColumnHeader("Batch No", -1, ""))
                .Add(LV_GridColumnHeader("Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Exp Date", -1, ""))
                .Add(LV_GridColumnHeader("Mfg Date", -1, ""))
                .Add(LV_GridColumnHeader("Item Size", -1, ""))
                .Add(LV_GridColumnHeader("Item Color", -1, ""))
                .Add(LV_GridColumnHeader("Item Class", -1, ""))
                .Add(LV_GridColumnHeader("Pallet No", -1, ""))
                .Add(LV_GridColumnHeader("Count No", -1, ""))
                .Add(LV_GridColumnHeader("Count Qty", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With
        'Trx Qty Page
        With lvwTQ_Listview
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("Qty", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Grade", -1, ""))
                .Add(LV_GridColumnHeader("Batch No", -1, ""))
                .Add(LV_GridColumnHeader("Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Exp Date", -1, ""))
                .Add(LV_GridColumnHeader("Mfg Date", -1, ""))
                .Add(LV_GridColumnHeader("Item Size", -1, ""))
                .Add(LV_GridColumnHeader("Item Color", -1, ""))
                .Add(LV_GridColumnHeader("Item Class", -1, ""))
                .Add(LV_GridColumnHeader("Country", -1, ""))
                .Add(LV_GridColumnHeader("Custom Lot", -1, ""))
                .Add(LV_GridColumnHeader("Catch Wt", -1, ""))
                .Add(LV_GridColumnHeader("Height", -1, ""))
                .Add(LV_GridColumnHeader("Width", -1, ""))
                .Add(LV_GridColumnHeader("Depth", -1, ""))
                .Add(LV_GridColumnHeader("Weight", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Packing", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Qty", -1, ""))
                .Add(LV_GridColumnHeader("Supplier", -1, ""))
                .Add(LV_GridColumnHeader("Owner", -1, ""))
                .Add(LV_GridColumnHeader("UDF1", -1, ""))
                .Add(LV_GridColumnHeader("UDF2", -1, ""))
                .Add(LV_GridColumnHeader("UDF3", -1, ""))
                .Add(LV_GridColumnHeader("UDF4", -1, ""))
                .Add(LV_GridColumnHeader("UDF5", -1, ""))
                ' Record No is the last column, after the attribute and UDF columns.
                .Add(LV_GridColumnHeader("Record No", -1, ""))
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
    End Sub

    Private Sub lvwS_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwS_Listview.SelectedIndexChanged
        Dim intCurrentRow As Integer

        ' Copies sub-items 1 to 3 of each selected row into the serial, carton and pallet boxes,
        ' so every row needs at least four sub-items. With several rows selected, the last one
        ' processed wins.
        For Each intCurrentRow In lvwS_Listview.SelectedIndices
            txtS_SerialNo.Text = lvwS_Listview.Items(intCurrentRow).SubItems(1).Text
            txtS_CartonNo.Text = lvwS_Listview.Items(intCurrentRow).SubItems(2).Text
            txtS_PalletNo.Text = lvwS_Listview.Items(intCurrentRow).SubItems(3).Text
        Next
    End Sub

    Private Sub btnN_Client_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnN_Client.Click
        ' The saved name tells the Activated handler which popup result it is handling once the
        ' client popup closes.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtN_Client, txtN_Client, g_UserProfile.UserID, "")
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem1.Click
        ' First menu item, depending on the tab shown: tabs 0 and 1 do nothing, tab 2 opens page
        ' 4, and the other tabs clear their own page.
        Select Case TabControl1.SelectedIndex
            Case 0 'Trx Count Page
            Case 1 'Attribute 1 button page
            Case 2 'Attribute 2 button page
                SwitchTabPage(4, True)
            Case 3 'Trx Qty Page
                ' A first press clears only the item fields and keeps the location. A second
                ' press, with the item already empty, clears the location and pallet too.
                If txtTQ_ItemNo.Text = "" Then
                    ClearTrxQtyPage(True)
                Else
                    ClearTrxQtyPage()
                End If
            Case 4 'Trx SKU Page
                ClearTrxSKUPage()
            Case 5 'Trx Serial Page
                ClearTrxSerialPage()
            Case 6 'Attr1
                ClearAttr1Page()
            Case 7 'Attr2
                ClearAttr2Page()
            Case 8 'Attr3
                ClearAttr3Page()
            Case 9 'Attr4
                ClearAttr4Page()
        End Select
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem2.Click
        ' Second menu item: on the count page it fetches the stock count number, but only once a
        ' client is set. Tab 2 opens page 5, and tabs 3 to 9 return to the previously shown page.
        Select Case TabControl1.SelectedIndex
            Case 0 'Trx Count Page
                If txtN_Client.Text <> "" Then
                    RF3_STKCOUNT_GET_STOCKCOUNT_NO()
                Else
                    Sound_Error()
                    ErrorMsgBox("Please specify a client.", Me.Text)
                End If
            Case 1 'Attribute 1 button page
            Case 2 'Attribute 2 button page
                SwitchTabPage(5, True)
            Case 3 'Trx Qty Page
                SwitchTabPage(PreviousTabControlPage, True)
            Case 4, 5 'Trx SKU Page, Trx Serial Page
                SwitchTabPage(PreviousTabControlPage, True)
            Case 6, 7, 8, 9 'Attr1 to Attr4
                SwitchTabPage(PreviousTabControlPage, True)
        End Select
    End Sub

    ''' <summary>
    ''' Blanks every field of the count page, including the system quantity and UOM label, so no
    ''' earlier record stays visible.
    ''' </summary>
    Private Sub ClearTrxCountPage()

        txtTC_RecordNo.Text = ""
        txtTC_Location.Text = ""
        txtTC_PalletNo.Text = ""
        txtTC_ItemNo.Text = ""
        txtTC_ItemDescription.Text = ""
        txtTC_Grade.Text = ""
        txtTC_BatchNo.Text = ""
        txtTC_LotNo.Text = ""
        txtTC_ExpiryDate.Text = ""
        txtTC_MfgDate.Text = ""
        txtTC_SystemQty.Text = ""
        lblTC_UOM.Text = ""
        txtTC_CountQty.Text = ""

    End Sub

    ''' <summary>
    ''' Always clears the item, quantity, UOM, grade and bonded fields. The location and pallet are
    ''' cleared only when InClearLocationFlag is True.
    ''' </summary>
    Private Sub ClearTrxQtyPage(Optional ByVal InClearLocationFlag As Boolean = False)

        If InClearLocationFlag = True Then
            ' The list is emptied only if the location and pallet were already blank before this
            ' call. For example, the first full clear keeps the rows and blanks the location; a
            ' second full clear then removes the rows.
            If txtTQ_Location.Text = "" And cboTQ_PalletNo.Text = "" Then
                lvwTQ_Listview.Items.Clear()
            End If
            txtTQ_Location.Text = ""
            cboTQ_PalletNo.Text = ""
            cboTQ_PalletNo.SelectedIndex = -1
        End If
        txtTQ_ItemNo.Text = ""
        txtTQ_ItemDescription.Text = ""
        txtTQ_Qty.Text = ""
        txtTQ_UOM.Text = ""
        txtTQ_Grade.Text = ""
        chkTQ_BondedStatus.Checked = False
        ' Unchecking the bonded box and passing its state keeps the custom lot box in step with
        ' it.
        EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)
        ' Focus goes to the location box if no location remains, otherwise to the item number for
        ' the next entry at the same location.
        If txtTQ_Location.Text = "" Then
            txtTQ_Location.Focus()
        Else
            txtTQ_ItemNo.Focus()
        End If

    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles PanelA.Click

    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles PanelB.Click

    End Sub

    Private Sub btnN_Get_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnN_Get.Click
    End Sub

    ''' <summary>
    ''' Resolves the typed location against the user's warehouse. It returns 0 on success and fills
    ''' m_SCLocationStockInfo; otherwise it returns -1, -2 or -3 after showing an error and
    ''' refocusing the box.
    ''' </summary>
    Private Function GetLocationInfo() As Integer

        If txtTQ_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("A Location in " & g_UserProfile.Warehouse & " must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Location, False)
            Return -1
        End If
        ' Cleared first, so that any failure return leaves the stock-info record without a
        ' location.
        m_SCLocationStockInfo.Location = ""
        m_LocationName = txtTQ_Location.Text
        ' With check digits on, the text is given to LocationWithCheckdigit, and an empty Location
        ' afterwards is taken to mean the check digit did not match.
        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            m_StockCountLocation.Warehouse = g_UserProfile.Warehouse
            m_StockCountLocation.LocationWithCheckdigit = m_LocationName
            If m_StockCountLocation.Location = "" Then
                Sound_Error()
                ErrorMsgBox("Incorrect checkdigit specified for location.", Me.Text)
                SetFocusTextbox(txtTQ_Location, False)
                Return -2
            End If
        Else
            m_StockCountLocation.Warehouse = g_UserProfile.Warehouse
            m_StockCountLocation.Location = m_LocationName
        End If
        ' An empty availability status marks the location as unknown. Location is then cleared so
        ' later code does not treat it as loaded.
        If m_StockCountLocation.AvailStatus = "" Then
            m_StockCountLocation.Location = ""
            Sound_Error()
            ErrorMsgBox(m_LocationName & " is an invalid location.", Me.Text)
            SetFocusTextbox(txtTQ_Location, False)
            Return -3
        Else
            ' On success the stock-info record receives the client, warehouse and resolved
            ' location, and the typed text is saved as the user's last accessed location.
            m_SCLocationStockInfo.Client = txtN_Client.Text
            m_SCLocationStockInfo.Warehouse = m_StockCountLocation.Warehouse
            m_SCLocationStockInfo.Location = m_StockCountLocation.Location
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_LOCATION", txtTQ_Location.Text)
            Return 0
        End If
    End Function

End Class
