' Validates the locations, pallets and sales order header that the adhoc picking form works with,
' and fills the source pallet list that the pick buttons depend on. Enter-key handlers pass the
' typed value through ProcessText2 and then to a check routine. Each check routine clears the
' field and the matching member on failure, so later steps see no pallet or location. The form
' members m_SourceLocation, m_SourcePalletInfo, m_UndoPalletInfo, m_MobileLocation, m_CustomerInfo
' and m_SOHeader carry results between routines. CreateSOHeader checks client, customer and SO
' number in that order before it creates the header.
Partial Public Class frmPickingAdhoc
    Inherits WMS_RF3_ControlLibrary.CSForm

    '=========================================================================
    '
    ' FORM:	            frmPickingAdhoc
    '
    ' Description:	    Adhoc Picking Module for WMS RF3
    '
    '================= DECLARATIONS  ==========================================

    Private Const D_LV_CUSTOM_LOT_NO As Integer = 13

    '================= METHODS ================================================

    Private Function GetSourcePalletDetails() As Boolean

        'Check that pallet no has been specified.
        If txtTL_SourcePalletNo.Text = "" Then
            ' The empty-pallet message is shown only when the page flag allows it, but focus
            ' returns to the pallet box either way and the function returns False.
            If m_TrxLocPageShowEmptyPalletMessage = True Then
                Sound_Error()
                ErrorMsgBox("Source Pallet No must be specified.", Me.Text)
            End If
            SetFocusTextbox(txtTL_SourcePalletNo, False)
            Return False
        End If

        ' The list is cleared and both pick buttons disabled before the lookup, so every failure
        ' path below leaves an empty list and disabled buttons.
        lvwTL_SourcePalletContents.Items.Clear()
        btnTL_PickPallet.Enabled = False
        btnTL_PickItem.Enabled = False

        ' PalletExists, Warehouse and the item list of m_SourcePalletInfo are read only after
        ' PalletNo has been assigned below, with mode and client set first.
        m_SourcePalletNo = txtTL_SourcePalletNo.Text

        ShowWaitCursor()
        m_SourcePalletInfo.ListProcessingMode = 65535
        m_SourcePalletInfo.Client = txtH_Client.Text
        m_SourcePalletInfo.PalletNo = m_SourcePalletNo
        HideWaitCursor()

        ' On a missing pallet, the stored number, the pallet info and the textbox are all blanked,
        ' so a later refresh cannot reuse the rejected pallet.
        If Not m_SourcePalletInfo.PalletExists Then
            If m_TrxLocPageShowEmptyPalletMessage = True Then
                Sound_Error()
                ErrorMsgBox("The specified source pallet " & m_SourcePalletNo & " does not exist!", Me.Text)
            End If
            m_SourcePalletNo = ""
            m_SourcePalletInfo.PalletNo = ""
            txtTL_SourcePalletNo.Text = ""
            Return False
        End If

        ' Unlike the missing-pallet case, the warehouse mismatch message is not governed by
        ' m_TrxLocPageShowEmptyPalletMessage and always appears.
        If m_SourcePalletInfo.Warehouse <> g_UserProfile.Warehouse Then
            Sound_Error()
            ErrorMsgBox("The specified source pallet is in warehouse " & m_SourcePalletInfo.Warehouse & _
                        " and cannot be transacted from warehouse " & g_UserProfile.Warehouse & ".", Me.Text)
            m_SourcePalletNo = ""
            m_SourcePalletInfo.PalletNo = ""
            txtTL_SourcePalletNo.Text = ""
            Return False
        End If

        Dim numItems As Integer
        Dim cntr As Integer

        numItems = m_SourcePalletInfo.StdItemListCount
        ' With zero items no rows are built, and EnableTrxLocPageButtons then keeps both pick
        ' buttons disabled even though the function returns True.
        If numItems > 0 Then
            ' The array's upper bound is numItems - 1, so it holds exactly numItems rows, for
            ' example indexes 0 to 4 for five items.
            Dim lviItems(numItems - 1) As ListViewItem

            For cntr = 0 To numItems - 1
                lviItems(cntr) = New ListViewItem

                With lviItems(cntr)

                    '' No. Column
                    .Text = (cntr + 1).ToString()

                    '' Type Column
                    If m_SourcePalletInfo(cntr).CartonNo <> "" Then
                        ' A row is typed CTN when the item has a carton number and ITM otherwise.
                        .SubItems.Add("CTN")
                    Else
                        .SubItems.Add("ITM")
                    End If

                    '' New - Pallet Column
                    .SubItems.Add(m_SourcePalletInfo(cntr).ItemNo)

                    '' Qty Column
                    .SubItems.Add(m_SourcePalletInfo(cntr).QtyAvail.ToString())

                    .SubItems.Add("")   '' UOM Qty 
                    ' CartonNo fills sub-item index 5 here and is added again as the final column
                    ' at index 29.
                    .SubItems.Add(m_SourcePalletInfo(cntr).CartonNo)    ''Serial No

                    '' Old - Child Pallet
                    .SubItems.Add("")

                    '' etc Column +
                    .SubItems.Add(m_SourcePalletInfo(cntr).ItemDescription)
                    .SubItems.Add(m_SourcePalletInfo(cntr).RecNum.ToString())
                    .SubItems.Add(m_SourcePalletInfo(cntr).UOM)
                    .SubItems.Add(m_SourcePalletInfo(cntr).Grade)
                    .SubItems.Add(m_SourcePalletInfo(cntr).LotNo)
                    .SubItems.Add(m_SourcePalletInfo(cntr).BatchNo)
                    ' Counting the row text as index 0, CustomLotNo lands at sub-item index 13,
                    ' which is the value of D_LV_CUSTOM_LOT_NO. Adding or removing a column before
                    ' this line would shift it out of step with that constant.
                    .SubItems.Add(m_SourcePalletInfo(cntr).CustomLotNo)
                    .SubItems.Add(m_SourcePalletInfo(cntr).ItemSize)
                    .SubItems.Add(m_SourcePalletInfo(cntr).ItemColor)
                    .SubItems.Add(m_SourcePalletInfo(cntr).ItemClass)
                    ' Expiry and manufacture dates are shown as text in the user profile's date
                    ' format via TextDate.
                    .SubItems.Add(TextDate(m_SourcePalletInfo(cntr).ExpiryDate, g_UserProfile.DateFormat))
                    .SubItems.Add(TextDate(m_SourcePalletInfo(cntr).MfgDate, g_UserProfile.DateFormat))
                    .SubItems.Add(m_SourcePalletInfo(cntr).Supplier)
                    .SubItems.Add(m_SourcePalletInfo(cntr).Owner)
                    .SubItems.Add(m_SourcePalletInfo(cntr).CountryOrigin)
                    .SubItems.Add(m_SourcePalletInfo(cntr).PPQPacking)
                    .SubItems.Add(m_SourcePalletInfo(cntr).PPQQty.ToString)
                    .SubItems.Add(m_SourcePalletInfo(cntr).UDF1)
                    .SubItems.Add(m_SourcePalletInfo(cntr).UDF2)
                    .SubItems.Add(m_SourcePalletInfo(cntr).UDF3)
                    .SubItems.Add(m_SourcePalletInfo(cntr).UDF4)
                    .SubItems.Add(m_SourcePalletInfo(cntr).UDF5)
                    .SubItems.Add(m_SourcePalletInfo(cntr).CartonNo)
                End With

                lvwTL_SourcePalletContents.Items.Add(lviItems(cntr))

            Next
        End If

        ' The pick buttons become enabled only if at least one row was added above.
        EnableTrxLocPageButtons()

        ' Clearing the flag records that the source pallet page now matches the pallet just
        ' loaded.
        m_TrxLocPageRefreshRequired = False

        Return True

    End Function

    ''' <summary>
    ''' Follows the same checks as GetSourcePalletDetails but fills no list and returns nothing.
    ''' Callers can tell the outcome only from m_UndoPalletNo, which is blank after any failure.
    ''' </summary>
    Private Sub GetUndoPalletDetails()

        'Check that pallet no has been specified.
        If txtU_DestPalletNo.Text = "" Then
            If m_UndoPageShowEmptyPalletMessage = True Then
                Sound_Error()
                ErrorMsgBox("Undo Pallet No must be specified.", Me.Text)
            End If
            SetFocusTextbox(txtU_DestPalletNo, False)
            Exit Sub
        End If

        ' The pallet number is stored before the lookup and blanked again on each failure below.
        m_UndoPalletNo = txtU_DestPalletNo.Text

        ShowWaitCursor()
        m_UndoPalletInfo.ListProcessingMode = 65535
        m_UndoPalletInfo.Client = txtH_Client.Text
        m_UndoPalletInfo.PalletNo = m_UndoPalletNo
        HideWaitCursor()

        If Not m_UndoPalletInfo.PalletExists Then
            If m_UndoPageShowEmptyPalletMessage = True Then
                Sound_Error()
                ErrorMsgBox("The specified undo pallet " & m_UndoPalletNo & " does not exist!", Me.Text)
            End If
            m_UndoPalletNo = ""
            m_UndoPalletInfo.PalletNo = ""
            txtU_DestPalletNo.Text = ""
            Exit Sub
        End If

        If m_UndoPalletInfo.Warehouse <> g_UserProfile.Warehouse Then
            Sound_Error()
            ErrorMsgBox("The specified undo pallet is in warehouse " & m_UndoPalletInfo.Warehouse & _
                        " and cannot be transacted from warehouse " & g_UserProfile.Warehouse & ".", Me.Text)
            m_UndoPalletNo = ""
            m_UndoPalletInfo.PalletNo = ""
            txtU_DestPalletNo.Text = ""
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Ties both pick buttons to whether the source pallet list has any rows.
    ''' </summary>
    Private Sub EnableTrxLocPageButtons()

        If lvwTL_SourcePalletContents.Items.Count > 0 Then
            btnTL_PickPallet.Enabled = True
            btnTL_PickItem.Enabled = True
        Else
            btnTL_PickPallet.Enabled = False
            btnTL_PickItem.Enabled = False
        End If

    End Sub

    'KeyUp--> Changed keypress to keyup

    Private Sub txtH_SONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_SONo.KeyUp

        ' Only Enter triggers processing. The SO number is passed through ProcessText2 before the
        ' mobile pallet details are fetched with False.
        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtH_SONo)
            GetMobilePalletDetails(False)

        End If

    End Sub

    ''' <summary>
    ''' Runs three checks in order: the location exists, it is in AVAIL status, and its zone type is
    ''' MOBILE or WIP. Each failure clears the location box and returns focus to it. The status box
    ''' is blanked first, so it shows AVAIL only after all three checks pass.
    ''' </summary>
    Private Sub CheckMobileLocation()

        txtH_MobileLocationStatus.Text = ""

        m_MobileLocation.Warehouse = g_UserProfile.Warehouse
        m_MobileLocation.Location = txtH_MobileLocation.Text

        If Not m_MobileLocation.LocationExists Then
            Sound_Error()
            ErrorMsgBox(txtH_MobileLocation.Text & " is an invalid location.", Me.Text)
            txtH_MobileLocation.Text = ""
            SetFocusTextbox(txtH_MobileLocation, False)
            Exit Sub
        End If

        If m_MobileLocation.AvailStatus <> "AVAIL" Then
            Sound_Error()
            ErrorMsgBox("Location " & txtH_MobileLocation.Text & " is not in AVAIL status.", Me.Text)
            txtH_MobileLocation.Text = ""
            SetFocusTextbox(txtH_MobileLocation, False)
            Exit Sub
        End If

        ' Both comparisons must be unequal to reject, so a WIP location passes even though it is
        ' not MOBILE.
        If m_MobileLocation.ZoneType <> "MOBILE" And m_MobileLocation.ZoneType <> "WIP" Then
            Sound_Error()
            ErrorMsgBox("Location " & txtH_MobileLocation.Text & " is not from a MOBILE or WIP zone type.", Me.Text)
            txtH_MobileLocation.Text = ""
            SetFocusTextbox(txtH_MobileLocation, False)
            Exit Sub
        End If

        txtH_MobileLocationStatus.Text = "AVAIL"

        ' When a customer is already filled in, focus skips ahead to the SO number.
        If txtH_Customer.Text = "" Then  'If the customer Text is not empty, then the cursor should
            'move to next field which is  sub SO
            SetFocusTextbox(txtH_Customer, False)
        Else
            SetFocusTextbox(txtH_SONo, False)
        End If

    End Sub

    Private Sub txtH_MobileLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_MobileLocation.KeyUp

        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtH_MobileLocation)
            ' An entry that is empty after ProcessText2 is ignored instead of being validated.
            If txtH_MobileLocation.Text <> "" Then
                CheckMobileLocation()
            End If

        End If

    End Sub

    '=========================================================================
    '   Popup source locations for selection.

    Private Sub btnTL_SourceLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTL_SourceLocation.Click

        ' The clicked button's name is recorded before the popup opens so the form knows which
        ' control started it.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupLocationsWithStock(Me, txtTL_SourceLocation, g_UserProfile.Warehouse, txtH_Client.Text)

    End Sub

    Private Sub txtTL_SourceLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTL_SourceLocation.KeyUp

        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtTL_SourceLocation)
            If txtTL_SourceLocation.Text <> "" Then
                ValidateSourceLocation()
            End If

        End If

    End Sub

    ''' <summary>
    ''' The result is set through the function name. It starts False, so every Exit Function below
    ''' returns False, and only the end of the routine sets True.
    ''' </summary>
    Private Function ValidateSourceLocation() As Boolean

        ValidateSourceLocation = False

        Dim l_SourceLocation As String = ""

        l_SourceLocation = txtTL_SourceLocation.Text

        ' When the warehouse uses check digits, the typed text is given to LocationWithCheckdigit.
        ' A blank Location afterwards means the check digit did not match.
        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then

            m_SourceLocation.Warehouse = g_UserProfile.Warehouse
            m_SourceLocation.LocationWithCheckdigit = l_SourceLocation

            If m_SourceLocation.Location = "" Then
                Sound_Error()
                ErrorMsgBox("Incorrect checkdigit specified for location.", Me.Text)
                ' On a check-digit failure the typed text is left in the box, while the two checks
                ' below blank it.
                txtTL_SourceLocation.Focus()
                Exit Function
            End If

        Else
            m_SourceLocation.Warehouse = g_UserProfile.Warehouse
            m_SourceLocation.Location = l_SourceLocation

        End If

        If Not m_SourceLocation.LocationExists Then
            Sound_Error()
            ErrorMsgBox(txtTL_SourceLocation.Text & " is an invalid location.", Me.Text)
            txtTL_SourceLocation.Text = ""
            txtTL_SourceLocation.Focus()
            Exit Function
        End If

        If m_SourceLocation.AvailStatus <> "AVAIL" Then
            Sound_Error()
            ErrorMsgBox("Location " & txtTL_SourceLocation.Text & " is not in AVAIL status.", Me.Text)
            txtTL_SourceLocation.Text = ""
            txtTL_SourceLocation.Focus()
            Exit Function
        End If

        ValidateSourceLocation = True

        ' On success, focus moves to the source pallet box for the next scan.
        txtTL_SourcePalletNo.Focus()

    End Function

    '=========================================================================
    '   Popup source pallet for selection.

    Private Sub btnTL_SourcePalletNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTL_SourcePalletNo.Click

        If txtTL_SourceLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify a source location.", Me.Text)
            SetFocusTextbox(txtTL_SourceLocation, False)
            Exit Sub
        End If

        ' Validation runs again only when the typed location differs from the one last accepted
        ' into m_SourceLocation.
        If txtTL_SourceLocation.Text <> m_SourceLocation.Location Then
            If Not ValidateSourceLocation() Then
                Exit Sub
            End If
        End If

        m_LastActiveControlName = CType(sender, Button).Name
        ' The popup is filtered by the validated m_SourceLocation.Location instead of the raw
        ' textbox text.
        g_frmPopup.PopupLocationPallets(Me, txtTL_SourcePalletNo, txtH_Client.Text, g_UserProfile.Warehouse, m_SourceLocation.Location, Nothing)

    End Sub

    Private Sub btnH_CreateSOHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_CreateSOHeader.Click

        ' The button only delegates, so the header creation logic is kept in one routine.
        Call CreateSOHeader()

    End Sub

    ''' <summary>
    ''' Each required field is checked before any lookup: client, then customer, then SO number.
    ''' Each failure focuses the offending box and leaves the create button as it was.
    ''' </summary>
    Private Sub CreateSOHeader()

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        If txtH_Customer.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Customer must be specified.", Me.Text)
            SetFocusTextbox(txtH_Customer, False)
            Exit Sub
        End If

        ' Client and customer are reassigned only when either differs from what m_CustomerInfo
        ' already holds.
        If m_CustomerInfo.Client <> txtH_Client.Text Or m_CustomerInfo.Customer <> txtH_Customer.Text Then
            m_CustomerInfo.Client = txtH_Client.Text
            m_CustomerInfo.Customer = txtH_Customer.Text
        End If

        If Not m_CustomerInfo.CustomerExists Then
            Sound_Error()
            ErrorMsgBox("Customer " & txtH_Customer.Text & " does not exist.", Me.Text)
            SetFocusTextbox(txtH_Customer, False)
            Exit Sub
        End If

        If txtH_SONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("SO No must be specified.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Exit Sub
        End If

        m_SOHeader.Client = txtH_Client.Text
        m_SOHeader.SONo = txtH_SONo.Text

        ' If the header already exists, the create button is disabled, because creating it again
        ' would duplicate it.
        If m_SOHeader.SOExists Then
            Sound_Error()
            ErrorMsgBox("SO " & txtH_SONo.Text & " header has already been created.", Me.Text)
            btnH_CreateSOHeader.Enabled = False
            Exit Sub
        End If

        ShowWaitCursor()

        ' The new header is fixed as an ADHOC order with full pick Y and back order N. It is in
        ' DATA ENTRY status, with today's date and time as delivery date, and takes its despatch
        ' station and warehouse from the user profile.
        m_SOHeader.DocRefNo = txtH_SONo.Text
        m_SOHeader.Customer = txtH_Customer.Text
        m_SOHeader.OrderType = "ADHOC"
        m_SOHeader.FullPickFlag = "Y"
        m_SOHeader.BackOrderFlag = "N"
        m_SOHeader.DeliveryDate = Now
        m_SOHeader.Status = "DATA ENTRY"
        m_SOHeader.DespatchStation = g_UserProfile.DespatchStation
        m_SOHeader.DespatchWarehouse = g_UserProfile.Warehouse
        m_SOHeader.CreateSOHeader()

        HideWaitCursor()

        ' Success is judged by reading SOExists again after CreateSOHeader. On failure the create
        ' button stays enabled so the user can retry.
        If Not m_SOHeader.SOExists Then
            Sound_Error()
            ErrorMsgBox("Error creating Sales Order " & txtH_SONo.Text & " for client " & txtH_Client.Text & "!", Me.Text)
            Exit Sub
        End If

        btnH_CreateSOHeader.Enabled = False

        Sound_OK()
        InfoMsgBox("Sales Order " & txtH_SONo.Text & " header initialised.", Me.Text)

    End Sub


    Private Sub rbT_Ctn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbT3_SKU.Click, _
                                                                                                   rbT_Qty.Click, _
                                                                                                   rbT3_Serial.Click
        ' The three radio buttons share this handler, and the clicked control is passed on so
        ' EnableTrxFields can tell which one fired.
        EnableTrxFields(sender)

    End Sub

    '=========================================================================
    '   Process tab change.

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' The previous page is recorded only when the current page index is 5 or higher. For
        ' example, leaving page 6 stores 6, while leaving page 2 keeps the earlier value. The
        ' recording happens before SwitchTabPage runs.
        If m_CurrentTabControlPage >= 5 Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
        End If
        SwitchTabPage(TabControl1.SelectedIndex, False)

    End Sub

End Class
