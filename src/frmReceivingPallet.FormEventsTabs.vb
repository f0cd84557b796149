' Drives a pallet receiving-confirmation screen on an RF handheld: it resets tab pages, applies
' popup selections when the form is reactivated, confirms each receipt line's quantity and then
' checks the whole pallet in. Button clicks store their own name in m_LastActiveControlName before
' opening a popup, and the Activated handler reads and resets it. ConfirmQty steps through
' lvwD_Listview using m_lvwDPtr and enables check-in only once every line has an actual quantity,
' which CheckInPallet checks again before calling the check-in routine. Load must build the
' listview columns before anything fills them. Tab changes keep CurrentTabControlPage and
' PreviousTabControlPage in step with the menu captions.
Imports System.Data.SqlServerCe
Imports WMS_RF3_ClassLibrary.modDeclare
Imports WMS_RF3_ClassLibrary.modFunction
Imports WMS_RF3_ClassLibrary.modGlobalVariables
Imports WMS_RF3_ClassLibrary.modMessageBoxHelper
Imports WMS_RF3_ClassLibrary.modSound
Imports WMS_RF3_ClassLibrary.modSQLCE
Imports WMS_RF3_ClassLibrary.modUI
Imports WMS_RF3_ClassLibrary.modWebService
Imports WMS_RF3_ControlLibrary
Partial Public Class frmReceivingPallet
    Inherits WMS_RF3_ControlLibrary.CSForm
#Region "Declaration"
#Region "Methods"
#Region "Private Methods"

#Region "Clear Page"
    Private Sub ClearAttr3Page()
        txtA3_UDF1.Text = ""
        txtA3_UDF2.Text = ""
        txtA3_UDF3.Text = ""
        txtA3_UDF4.Text = ""
        txtA3_UDF5.Text = ""
    End Sub
    Private Sub ClearShipmentPage()
        txtS_ShipmentNo.Text = ""
        txtS_ETADate.Text = ""
        txtS_ShippingMode.Text = ""
        txtS_Carrier.Text = ""
        txtS_Trucker.Text = ""
        txtS_VehicleNo.Text = ""
        txtS_VesselNo.Text = ""
        txtS_ContainerNo.Text = ""
        txtS_Supplier.Text = ""
    End Sub
    Private Sub ClearShipment2Page()
        txtS2_AWBNo.Text = ""
        txtS2_HAWBNo.Text = ""
        txtS2_BOLNo.Text = ""
        txtS2_RcWarehouse.Text = ""
        txtS2_RcCheckinStation.Text = ""
    End Sub
    ''' <summary>
    ''' Also empties the PO line listview, so lines from the previous PO do not stay on screen next
    ''' to the cleared PO header fields.
    ''' </summary>
    Private Sub ClearPOPage()
        txtP_PONo.Text = ""
        txtP_Status.Text = ""
        txtP_Remarks.Text = ""
        txtP_PORefNo.Text = ""
        txtP_PODate.Text = ""
        lvwPL_Listview.Items.Clear()
    End Sub
#End Region

#Region "frmReceivingQty_Activated"
    ''' <summary>
    ''' Runs whenever the form regains focus, including after a popup closes.
    ''' m_LastActiveControlName holds the name of the button whose popup was opened, and it is reset
    ''' inside each case so that a later activation does not replay the same popup result.
    ''' </summary>
    Private Sub frmReceivingQty_Activated( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
    Handles Me.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnT_Client"
                    m_LastActiveControlName = ""
                    ' When Process_frm_Activated_btnClient returns True, the header and Attr1
                    ' pages are cleared so values tied to the previous client do not remain.
                    If Process_frm_Activated_btnClient(txtT_Client, txtT_PalletNo, m_ClientInfo, Me) Then
                        ClearHeaderPage()
                        ClearAttr1Page()
                    End If
                Case "btnT_PalletNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected = True Then
                        ' The pallet is reloaded only when the selection differs from the current
                        ' text, which avoids refetching the same pallet.
                        If g_frmPopup.SelectedResult <> txtT_PalletNo.Text Then
                            txtT_PalletNo.Text = g_frmPopup.SelectedResult
                            GetPalletDetails()
                            ' If GetPalletDetails left no item number, focus stays on the pallet
                            ' box; otherwise it moves on to the quantity box.
                            If txtT_ItemNo.Text = "" Then
                                g_FocusControl = txtT_PalletNo
                            Else
                                g_FocusControl = txtT_Qty
                            End If
                        End If
                    Else
                        ' The popup was closed without a selection, so focus returns to the pallet
                        ' box.
                        g_FocusControl = txtT_PalletNo
                    End If
                Case "btnT_Grade"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected = True Then
                        If g_frmPopup.SelectedResult <> txtT_Grade.Text Then
                            txtT_Grade.Text = g_frmPopup.SelectedResult
                            ' PostProcess_Grade runs only on an actual grade change, but focus
                            ' moves to the quantity box in every case.
                            PostProcess_Grade()
                            Me.Refresh()
                        End If
                    End If
                    g_FocusControl = txtT_Qty
                Case "btnA1_CustomLotNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected = True Then
                        If g_frmPopup.SelectedResult <> txtA1_CustomLotNo.Text Then
                            txtA1_CustomLotNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    g_FocusControl = txtA1_CustomLotNo
            End Select

            ' Also clears names that matched no Case above, so an unrelated value cannot trigger a
            ' case on a later activation.
            m_LastActiveControlName = ""
        End If
    End Sub
#End Region

#Region "ConfirmQty"
    ''' <summary>
    ''' Checks run in a fixed order: quantity present, item chosen (item, grade and receipt-detail
    ''' qty all filled), then quantity equal to the receipt-detail qty. The first failure beeps,
    ''' sets focus and stops. For example, entering 10 against a RECEIPT_DETAIL qty of 12 is
    ''' rejected and focus stays on txtT_Qty.
    ''' </summary>
    Private Sub ConfirmQty()
        If txtT_Qty.Text = "" Then
            Sound_Error()
            SetFocusTextbox(txtT_Qty, False)
            Exit Sub
        End If

        If txtT_ItemNo.Text = "" Or txtT_Grade.Text = "" Or txtT_QtyRD.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please select an item from the [Plt Items] tab.", Me.Text)
            SetFocusTextbox(txtT_PalletNo, False)
            Exit Sub
        End If

        If Decimal.Parse(txtT_Qty.Text) <> txtT_QtyRD.DecimalValue Then
            Sound_Error()
            ErrorMsgBox("Error! The qty confirmed (" & txtT_Qty.Text & ") must be the same as the RECEIPT_DETAIL qty already entered (" & txtT_QtyRD.Text & ")." & _
                        vbCrLf & vbCrLf & "To change the RECEIPT_DETAIL qty, please use the Desktop Receipt Check In program.", Me.Text)
            SetFocusTextbox(txtT_Qty, False)
            Exit Sub
        End If

        'Confirm the qty entered
        Dim r As Integer
        ' A negative result means the confirmation failed; m_lvwDPtr is left unchanged, so the
        ' same line stays selected.
        r = RF3_RECEIPT_CONFIRM_CHECKIN_PALLET_QTY(False)
        If r < 0 Then Exit Sub

        'After updating the quantity, if we are not at the last line yet
        'go to the next line if there are still lines that needs Qty update,
        'otherwise, stay in the quantity confirm screen.
        '------------------------------------------------------------------
        If m_lvwDPtr < lvwD_Listview.Items.Count - 1 Then
            Sound_Beep()
            SelectLvwdLine(m_lvwDPtr + 1)
        Else
            Sound_Attention()
            Dim AllConfirmed As Boolean = True
            Dim tmpStr As String = ""

            ' Even at the last line, earlier lines may still be unconfirmed, so every row's Qty
            ' Act column (subitem 3) is scanned. Check-in is enabled only if none is blank;
            ' nothing here disables it.
            For Each Item As ListViewItem In lvwD_Listview.Items
                If Item.SubItems(3).Text = "" Then
                    AllConfirmed = False
                    Exit For
                End If
            Next Item

            If AllConfirmed = True Then
                'All lines confirmed, enable the checkin button.
                EnableDisableCheckIn(True)
            End If
        End If
    End Sub
#End Region

#Region "CheckInPallet"
    Private Sub CheckInPallet(ByRef InBondedStatus_CHECKBOX As CheckBox)
        If txtT_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            SetFocusTextbox(txtT_PalletNo, False)
            Exit Sub
        End If

        ' An empty line list would pass the all-confirmed scan below, so it is rejected explicitly
        ' first.
        If lvwD_Listview.Items.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtT_PalletNo.Text & " has no RECEIPT_DETAIL lines. Pallet Confirmation is not applicable to this pallet!", Me.Text)
            SetFocusTextbox(txtT_PalletNo, False)
            Exit Sub
        End If

        Dim AllConfirmed As Boolean = True
        Dim tmpStr As String = ""

        ' Reports only the first unconfirmed line, showing its "#" column, item number and subitem
        ' 9 (Item Desc in InitListView's column order).
        For Each Item As ListViewItem In lvwD_Listview.Items
            If Item.SubItems(3).Text = "" Then
                AllConfirmed = False
                tmpStr = "Qty not updated!" & vbCrLf & vbCrLf & "#" & Item.SubItems(0).Text & ". " & Item.SubItems(1).Text & " ( " & Item.SubItems(9).Text & " )"
                Exit For
            End If
        Next Item

        If AllConfirmed = False Then
            Sound_Error()
            ErrorMsgBox(tmpStr, Me.Text)
            SetFocusTextbox(txtT_Qty, False)
            Exit Sub
        End If

        '--------------------------------------------------------------------------------------
        ' Check In Pallet
        '--------------------------------------------------------------------------------------
        Dim msg As String = ""
        Dim suggLoc As String = ""
        Dim HostMsg As String = ""

        ' r < 0 aborts with the screen untouched. r = 0 is a normal check-in, r = 1 means the ASN
        ' was completed, and any other value is handled inside the function, per the comment
        ' below.
        Dim r As Integer = RF3_RECEIPT_CONFIRM_CHECKIN_PALLET(msg, suggLoc, HostMsg)
        If r < 0 Then Exit Sub

        ' The suggested location is written before ClearAll. In the r = 1 branch it is written
        ' again after the second ClearAll.
        txtT_Location.Text = suggLoc

        'Reset the tab and textbox focus on the header page
        '-------------------------------------------------------------------------
        ClearAll()

        'Set focus on pallet textbox
        '-------------------------------------------------------------------------
        SetFocusTextbox(txtT_PalletNo, False)

        If r = 0 Then
            Sound_OK()
            SetFocusTextbox(txtT_PalletNo, False)
        ElseIf r = 1 Then
            Sound_ReceiptCompleted()
            InfoMsgBox("ASN completed.", Me.Text)
            ClearAll()
            txtT_Location.Text = suggLoc

            SetFocusTextbox(txtT_PalletNo, False)
        Else
            ' Message already being taken care of inside the function
        End If
    End Sub
#End Region

#Region "Init Listview"
    ''' <summary>
    ''' The column order set here fixes the subitem indexes used elsewhere: 3 is Qty Act and 9 is
    ''' Item Desc. Inserting or moving a column breaks ConfirmQty and CheckInPallet.
    ''' </summary>
    Private Sub InitListView()
        Dim ClientName As String
        With lvwD_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                ' Takes the client code up to the first hyphen. For example, "MIDEREL-01" gives
                ' "MIDEREL", which gets width 5 for Item No instead of -1.
                ClientName = Split(g_Client, "-")(0).ToString
                If ClientName = "MIDEREL" Then
                    .Add(LV_GridColumnHeader("Item No", 5, ""))
                Else
                    .Add(LV_GridColumnHeader("Item No", -1, ""))
                End If
                .Add(LV_GridColumnHeader("Qty", -1, ""))
                .Add(LV_GridColumnHeader("Qty Act", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Grade", -1, ""))
                .Add(LV_GridColumnHeader("Custom Lot", -1, ""))
                .Add(LV_GridColumnHeader("Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Batch No", -1, ""))
                .Add(LV_GridColumnHeader("Item Desc", -1, ""))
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
                .Add(LV_GridColumnHeader("Exp Date", -1, ""))
                .Add(LV_GridColumnHeader("Mfg Date", -1, ""))
                .Add(LV_GridColumnHeader("Catch Wt", -1, ""))
                .Add(LV_GridColumnHeader("Height", -1, ""))
                .Add(LV_GridColumnHeader("Width", -1, ""))
                .Add(LV_GridColumnHeader("Depth", -1, ""))
                .Add(LV_GridColumnHeader("Weight", -1, ""))
                .Add(LV_GridColumnHeader("Rcpt Line", 5, ""))
                .Add(LV_GridColumnHeader("PO Line", 5, ""))
                .Add(LV_GridColumnHeader("Rcpt No", 10, ""))
                .Add(LV_GridColumnHeader("Rcpt Line Status", 10, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        ' The PO line list has its own, shorter column set, independent of the pallet detail list
        ' above.
        With lvwPL_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("Req", -1, ""))
                .Add(LV_GridColumnHeader("Rcvd", -1, ""))
                .Add(LV_GridColumnHeader("Bal", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Batch#", -1, ""))
                .Add(LV_GridColumnHeader("Lot#", -1, ""))
                .Add(LV_GridColumnHeader("Item Desc", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

    End Sub
#End Region

#Region "DateTextBoxErrorHandler"
    ''' <summary>
    ''' A shared handler wired in Load to three date boxes. It casts sender to DateTextBox, so it
    ''' must only be attached to that control type.
    ''' </summary>
    Private Sub DateTextBoxErrorHandler( _
       ByVal sender As Object, _
       ByVal e As System.EventArgs)

        Sound_Error()
        ErrorMsgBox("Error Code : " & CType(sender, WMS_RF3_ControlLibrary.DateTextBox).ErrorCode & vbCrLf & vbCrLf & CType(sender, WMS_RF3_ControlLibrary.DateTextBox).ErrorMsg, Me.Text)
    End Sub
#End Region

#Region "Enable Disable Buttons"
    ''' <summary>
    ''' Locks the quantity box and the confirm button together so a quantity cannot be typed without
    ''' a way to confirm it, or the reverse.
    ''' </summary>
    Private Sub EnableDisableUpdateQty(ByVal InEnabledFlag As Boolean)
        If InEnabledFlag Then
            txtT_Qty.ReadOnly = False
            btnT_ConfirmQty.Enabled = True
        Else
            txtT_Qty.ReadOnly = True
            btnT_ConfirmQty.Enabled = False
        End If
    End Sub

    Private Sub EnableDisableCheckIn(ByVal InEnabledFlag As Boolean)
        If InEnabledFlag Then
            btnT_Checkin.Enabled = True
        Else
            btnT_Checkin.Enabled = False
        End If
    End Sub
#End Region

#End Region
#End Region
#End Region

#Region "Events"
#Region "frmReceivingQty_Load"
    ''' <summary>
    ''' Event hookup, sizing and menu setup come first, and InitListView runs before the clear
    ''' routines and client validation. Label names are then read from SYSCONFIG, and focus is
    ''' placed last, before the ML captions are applied.
    ''' </summary>
    Private Sub frmReceivingQty_Load( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' All three date boxes report conversion errors through the same message handler.
        AddHandler txtA1_ExpiryDate.DateConversionError, AddressOf DateTextBoxErrorHandler
        AddHandler txtA1_MfgDate.DateConversionError, AddressOf DateTextBoxErrorHandler
        AddHandler txtS_ETADate.DateConversionError, AddressOf DateTextBoxErrorHandler

        ShowWaitCursor()
        InitFormSize(Me)
        InitMainMenu1(MainMenu1, PanelA, PanelB)
        txtT_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtT_PalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        txtT_PalletNo.Text = ""
        txtT_Location.Text = ""

        InitListView()

        'Init the ML captions as Chinese or English based on last setting.
        InitTabCaptions()
        MenuItem1.Text = ML_Text("Clear")
        MenuItem2.Text = ML_Text("Get")

        MenuItem1.Enabled = True
        MenuItem2.Enabled = True

        ' To work around the AxtiveX failure the first time.
        If lvwD_Listview.Items.Count > 0 Then
            lvwD_Listview.Items.Item(0).Selected = True
        End If

        lvwD_Listview.Items.Clear()
        lvwPL_Listview.Items.Clear()

        ClearHeaderPage()
        ClearAttr1Page()
        ClearTrxPage(False)

        '********************************************************************
        Process_frm_Load_ClientValidation(txtT_Client, m_ClientInfo)

        ' Retrieve the Print option from SYSCONFIG
        '********************************************************************
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        ' Mode "OFF" gives no carton label and "ALT" reads the ALT label key. Any other value,
        ' including an empty one, is treated as STD, and an empty STD name falls back to the
        ' built-in report name.
        If m_CartonLabelMode = "OFF" Then
            m_CartonLabelName = ""
        ElseIf m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            ' Default is "STD"
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
        End If

        ' Pallet labels follow the same OFF / ALT / STD-with-fallback rule as carton labels.
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        If m_PalletLabelMode = "OFF" Then
            m_PalletLabelName = ""
        ElseIf m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            ' Default is "STD"
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL"
        End If
        ' Retrieve Print Option end
        '*********************************************************************

        ' Set focus after screen is finished loading.
        If txtT_Client.Text = "" Then
            SetFocusTextbox(txtT_Client, False)
        Else
            SetFocusTextbox(txtT_PalletNo, False)
        End If


        ML_InitCaptions(Me)
        HideWaitCursor()
    End Sub
#End Region

#Region "frmReceivingCarton_Closed"
    ''' <summary>
    ''' CloseForm is called only when MinimizeBox is False.
    ''' </summary>
    Private Sub frmReceivingCarton_Closed( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles Me.Closed

        If Me.MinimizeBox = False Then
            CloseForm(Me)
        End If
    End Sub
#End Region

#Region "lvwP_Listview_SelectedIndexChanged"
    Private Sub lvwP_Listview_SelectedIndexChanged( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles lvwPL_Listview.SelectedIndexChanged

    End Sub

#End Region

#Region "btnT_Client_Click"
    Private Sub btnT_Client_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
    Handles btnT_Client.Click
        ' Records which button opened the popup so the Activated handler can pick the matching
        ' case once the popup closes.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtT_Client, txtT_PalletNo, g_UserProfile.UserID, "")
    End Sub
#End Region

#Region "Clear Non Enabled Attributes Textboxes"
    ''' <summary>
    ''' Clears every attribute box whose product flag is not exactly "Y", so any other value,
    ''' including empty, clears it. The dimension flag clears height, width and depth together, and
    ''' the non-standard-pack flag clears both PPQ boxes.
    ''' </summary>
    Private Sub ClearNonEnabledAttributesTextboxes()
        If m_ProductInfo.BatchNoFlag <> "Y" Then txtA1_BatchNo.Text = ""
        If m_ProductInfo.LotNoFlag <> "Y" Then txtA1_LotNo.Text = ""
        If m_ProductInfo.ExpiryDateFlag <> "Y" Then txtA1_ExpiryDate.Text = ""
        If m_ProductInfo.MfgDateFlag <> "Y" Then txtA1_MfgDate.Text = ""
        If m_ProductInfo.ItemClassFlag <> "Y" Then txtA1_ItemClass.Text = ""
        If m_ProductInfo.ItemColorFlag <> "Y" Then txtA1_ItemColor.Text = ""
        If m_ProductInfo.ItemSizeFlag <> "Y" Then txtA1_ItemSize.Text = ""
        If m_ProductInfo.CountryOriginFlag <> "Y" Then txtA1_CountryOrigin.Text = ""
        If m_ProductInfo.CatchWeightFlag <> "Y" Then txtA2_CatchWeight.Text = ""
        If m_ProductInfo.DimensionsFlag <> "Y" Then
            txtA2_ItemHeight.Text = ""
            txtA2_ItemWidth.Text = ""
            txtA2_ItemDepth.Text = ""
        End If
        If m_ProductInfo.WeightRequiredFlag <> "Y" Then txtA2_ItemWeight.Text = ""
        If m_ProductInfo.NonStandardPackFlag <> "Y" Then
            txtA2_PPQPacking.Text = ""
            txtA2_PPQQty.Text = ""
        End If
        If m_ProductInfo.SupplierFlag <> "Y" Then txtA2_Supplier.Text = ""
        If m_ProductInfo.OwnerFlag <> "Y" Then txtA2_Owner.Text = ""

    End Sub
#End Region

#Region "Switch Tab Page"

    ''' <summary>
    ''' An index above 9 restores the previous tab and skips the menu setup. Indexes 8 and 9 pass
    ''' through the Select without changing the menus.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer

        If InTargetTabPage > 9 Then

            ' If Page Tab No. is too big, then default to the previous tab.
            TabControl1.SelectedIndex = PreviousTabControlPage
            CurrentTabControlPage = PreviousTabControlPage
            Exit Function

        Else
            ' Page Tab No. is within legal boundary, proceed normally.
            Select Case InTargetTabPage
                Case 0
                    ' Tab 0 uses literal captions here, while Load passes the same captions
                    ' through ML_Text.
                    MenuItem1.Text = "Clear"
                    MenuItem2.Text = "Get"

                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                    ' Focus goes to the first empty key field: the client, then the pallet,
                    ' otherwise the quantity.
                    If txtT_Client.Text = "" Then
                        SetFocusTextbox(txtT_Client, False)
                    Else
                        If txtT_PalletNo.Text = "" Then
                            SetFocusTextbox(txtT_PalletNo, False)
                        Else
                            SetFocusTextbox(txtT_Qty, False)
                        End If
                    End If


                Case 2
                    MenuItem1.Text = ""
                    MenuItem2.Text = ""

                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = False

                Case 1
                    MenuItem1.Text = ""
                    MenuItem2.Text = ""

                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = False

                Case 3, 4, 5
                    MenuItem1.Text = "Home"
                    MenuItem2.Text = "Back"

                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 6, 7
                    MenuItem1.Text = ""
                    MenuItem2.Text = ""

                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = False

            End Select

            ' When the flag is True, setting SelectedIndex to a different tab raises
            ' SelectedIndexChanged, which re-enters this method with the flag False. The False
            ' path never sets the index, so the recursion stops there.
            If InSetSelectedIndexFlag Then
                PreviousTabControlPage = CurrentTabControlPage
                TabControl1.SelectedIndex = InTargetTabPage
            End If

            ' Read back from the control so the stored page matches what is actually shown, even
            ' when the flag was False.
            CurrentTabControlPage = TabControl1.SelectedIndex
        End If

    End Function
#End Region

#Region "TabControl1_SelectedIndexChanged"
    ''' <summary>
    ''' The user has already changed the tab, so the old page is saved as previous here.
    ''' SwitchTabPage is then told not to set SelectedIndex again, which would re-raise this event.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles TabControl1.SelectedIndexChanged
        PreviousTabControlPage = CurrentTabControlPage
        SwitchTabPage(TabControl1.SelectedIndex, False)
    End Sub
#End Region

#End Region


End Class
