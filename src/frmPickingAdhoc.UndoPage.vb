' Runs the Undo page of the ad hoc picking form, which moves stock from the mobile pallet back to
' a chosen location and pallet. An operator selects a row in the mobile pallet contents list, and
' its values are copied into the undo fields before the form switches to page 4. The operator then
' enters a destination location and pallet, or generates a new pallet number, and confirms. The
' validated location and the looked-up pallet are cached in m_UndoLocation, m_UndoPalletNo and
' m_UndoPalletInfo, and each check compares these caches with the text boxes to decide whether to
' validate again. A successful relocate call adjusts or removes the list row, flags the detail
' page for refresh, clears the page and returns to page 1.
Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary
Imports Microsoft.WindowsCE.Forms

Partial Public Class frmPickingAdhoc
    Inherits CSForm


#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Column 1 of the selected row holds a type code. ITM and CTN rows copy the item number
    ''' (column 2), the quantity (column 3) and the attribute columns named by the D_LV_* constants,
    ''' and CTN rows also take the carton number from column 5. SKU and SER rows copy nothing. The
    ''' code assumes a row is selected.
    ''' </summary>
    Private Sub btnD_UndoItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Undo.Click
        Dim iIndex As Integer
        Dim sType As String

        iIndex = lvwD_MobilePalletContents.SelectedIndices(0)
        sType = lvwD_MobilePalletContents.Items(iIndex).SubItems(1).Text

        Select Case sType
            Case "ITM"
                ' A blank carton number is what later makes the confirm button run UndoQty rather
                ' than UndoPartialCarton.
                txtU_CartonNo.Text = ""
                txtU_ItemNo.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(2).Text
                txtU_Qty.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(3).Text

                txtU_Grade.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_GRADE).Text
                txtU_LotNo.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_LOT_NO).Text
                txtU_BatchNo.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_BATCH_NO).Text
                txtU_ItemSize.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_ITEM_SIZE).Text
                txtU_ItemColor.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_ITEM_COLOR).Text
                txtU_ItemClass.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_ITEM_CLASS).Text

                ' The row index is kept as text so that the undo routines can find the same list
                ' row after the page switch.
                txtU_Ptr.Text = iIndex

            Case "CTN"
                txtU_CartonNo.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(5).Text ' WarehouseTransfer.Fields.CartonNo

                txtU_ItemNo.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(2).Text
                txtU_Qty.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(3).Text

                txtU_Grade.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_GRADE).Text
                txtU_LotNo.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_LOT_NO).Text
                txtU_BatchNo.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_BATCH_NO).Text
                txtU_ItemSize.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_ITEM_SIZE).Text
                txtU_ItemColor.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_ITEM_COLOR).Text
                txtU_ItemClass.Text = lvwD_MobilePalletContents.Items(iIndex).SubItems(D_LV_ITEM_CLASS).Text

                txtU_Ptr.Text = iIndex


            Case "SKU"

            Case "SER"

        End Select

        ' Focus goes to the location field when it is empty; otherwise a location is already
        ' entered and the pallet field is next.
        If txtU_DestLocation.Text = "" Then modUI.SetFocusTextbox(txtU_DestLocation) Else modUI.SetFocusTextbox(txtU_DestPalletNo)

        SwitchTabPage(4, True)

    End Sub

    Private Sub btnU_UndoLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnU_DestLocation.Click
        ' The button name is recorded before the location popup fills txtU_DestLocation.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupLocations(Me, txtU_DestLocation, g_UserProfile.Warehouse)
    End Sub

    Private Sub btnU_UndoLocation_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles btnU_DestLocation.KeyUp
        If e.KeyCode = Keys.Enter Then
            If txtU_DestLocation.Text <> "" Then ValidateUndoLocation()
        End If
    End Sub

    ''' <summary>
    ''' Loads the typed location into m_UndoLocation and checks it. Every failure shows an error,
    ''' refocuses and leaves through Exit Function, so the result is the Boolean default of False.
    ''' On success focus moves to the pallet field. Callers skip this check when txtU_DestLocation
    ''' already equals m_UndoLocation.Location.
    ''' </summary>
    Private Function ValidateUndoLocation() As Boolean

        Dim bValidated As Boolean = False
        Dim sTempLocation As String = ""

        sTempLocation = txtU_DestLocation.Text

        ' Check that scanned location has correct check digit if check-digit is turned on

        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            ' With check digits on, assigning LocationWithCheckdigit is expected to fill Location,
            ' and an empty Location is taken to mean that the check digit failed.
            m_UndoLocation.Warehouse = g_UserProfile.Warehouse
            m_UndoLocation.LocationWithCheckdigit = sTempLocation
            If m_UndoLocation.Location = "" Then
                ' Specified Location does not pass CheckDigit Check 
                Sound_Error()
                ErrorMsgBox("Incorrect checkdigit specified for location.", Me.Text)
                SetFocusTextbox(txtU_DestLocation)
                Exit Function
            End If
        Else
            ' No Check Digit processing
            m_UndoLocation.Warehouse = g_UserProfile.Warehouse
            m_UndoLocation.Location = sTempLocation
        End If

        ' Warehouse and Location must already be set, in both branches, before LocationExists and
        ' AvailStatus are read.
        If m_UndoLocation.LocationExists = False Then
            Sound_Error()
            ErrorMsgBox(txtU_DestLocation.Text & " is an invalid location.", Me.Text)
            ' Clearing the field forces the operator to enter a location again before any undo can
            ' pass CheckUndoParameters.
            txtU_DestLocation.Text = ""
            SetFocusTextbox(txtU_DestLocation)
            Exit Function
        End If

        ' Only a status of exactly "AVAIL" is accepted.
        If m_UndoLocation.AvailStatus <> "AVAIL" Then
            Sound_Error()
            ErrorMsgBox("Location " & txtU_DestLocation.Text & " is not in AVAIL status.", Me.Text)
            txtU_DestLocation.Text = ""
            SetFocusTextbox(txtU_DestLocation)
            Exit Function
        End If

        bValidated = True

        SetFocusTextbox(txtU_DestPalletNo)
        Return bValidated

    End Function

    ''' <summary>
    ''' The pallet popup lists the client's pallets at the cached undo location, so a location is
    ''' required and is validated again whenever the text differs from the cache.
    ''' </summary>
    Private Sub btnU_UndoPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnU_DestPalletNo.Click
        If txtU_DestLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify an Undo location.", Me.Text)
            SetFocusTextbox(txtU_DestLocation)
            Exit Sub
        End If

        If txtU_DestLocation.Text <> m_UndoLocation.Location Then
            If ValidateUndoLocation() = False Then Exit Sub
        End If

        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupLocationPallets(Me, txtU_DestPalletNo, txtH_Client.Text, g_UserProfile.Warehouse, m_UndoLocation.Location, Nothing)
    End Sub

    ''' <summary>
    ''' A row with no carton number is undone by quantity; otherwise the carton number is passed to
    ''' the relocate call.
    ''' </summary>
    Private Sub btnU_ConfirmUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnU_UndoItem.Click
        If CheckUndoParameters() = False Then Exit Sub
        If txtU_CartonNo.Text = "" Then
            UndoQty()
        Else
            UndoPartialCarton()
        End If
    End Sub

    ''' <summary>
    ''' Relocates dQtyUndo from the mobile pallet to the cached undo location and pallet. The row is
    ''' found again through txtU_Ptr, and column 8 of that row gives the SO line id. The quantity
    ''' comes from txtU_Qty, so it can be less than the row's quantity.
    ''' </summary>
    Private Sub UndoQty()
        Dim iPtr As Integer = CInt2(txtU_Ptr.Text)

        Dim sItemNo As String
        Dim dQtyUndo As Double
        Dim iErrNo As Integer
        Dim sErrMsg As String
        Dim sGrade, sRelocType As String
        Dim iSOLineID As Integer

        sItemNo = txtU_ItemNo.Text
        dQtyUndo = CDbl(txtU_Qty.DecimalValue)

        sRelocType = lvwD_MobilePalletContents.Items(iPtr).SubItems(9).Text

        iSOLineID = CInt2(lvwD_MobilePalletContents.Items(iPtr).SubItems(8).Text)

        sGrade = txtU_Grade.Text

        ' Get Product Information
        If (m_ProductInfo.Client <> txtH_Client.Text) Or (m_ProductInfo.ItemNo <> txtU_ItemNo.Text) Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = txtU_ItemNo.Text
        End If

        ' Items flagged "T" for serial tracking are refused here.
        If m_ProductInfo.SerialNoFlag = "T" Then
            Sound_Error()
            ErrorMsgBox("Item " & txtU_ItemNo.Text & " has Serial Tracking enabled. Please relocate by Serials.", Me.Text & " (Undo)")
            Exit Sub
        End If

        sErrMsg = ""

        ' Execute REIV stored procedure
        iErrNo = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtH_Client.Text, iSOLineID, m_MobilePalletNo, m_UndoLocation.Warehouse, m_UndoLocation.Location, m_UndoPalletNo, dQtyUndo, sGrade, sErrMsg _
            , "", "")

        ' A nonzero return code means the relocation failed; the code and sErrMsg are shown, and
        ' the list is left unchanged.
        If iErrNo <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iErrNo.ToString & vbNewLine & vbNewLine & sErrMsg, Me.Text & " (Undo)")
            Exit Sub
        End If

        ' Update listview
        If (CDbl2(lvwD_MobilePalletContents.Items(iPtr).SubItems(3).Text) = dQtyUndo) Then
            ' If the undone quantity equals the row quantity the row is removed; otherwise the row
            ' is reduced. For example, a row of 10 with 4 undone shows 6, while 10 undone removes
            ' the row. The test is an exact Double comparison.
            lvwD_MobilePalletContents.Items.RemoveAt(iPtr)
        Else
            lvwD_MobilePalletContents.Items(iPtr).SubItems(3).Text = CDbl2(lvwD_MobilePalletContents.Items(iPtr).SubItems(3).Text) - dQtyUndo
        End If

        ' The flag is set so that the detail page is refreshed from the database the next time it
        ' is needed.
        m_DetailPageRefreshRequired = True

        Sound_OK()
        ClearUndoPage()
        SwitchTabPage(1, True)

    End Sub

    ''' <summary>
    ''' Follows the same steps as UndoQty, but passes the carton number from txtU_CartonNo to the
    ''' relocate call so that only dQtyUndo of that carton is moved.
    ''' </summary>
    Private Sub UndoPartialCarton()

        Dim iPtr As Integer = CInt2(txtU_Ptr.Text)

        Dim iErrNo As Integer
        Dim dQtyUndo As Double
        Dim sErrMsg As String

        Dim sCartonNo As String
        Dim sRelocType As String

        Dim iSOLineID As Integer
        Dim sItemNo, sGrade As String


        sCartonNo = txtU_CartonNo.Text
        dQtyUndo = CDbl(txtU_Qty.DecimalValue)

        sRelocType = lvwD_MobilePalletContents.Items(iPtr).SubItems(9).Text

        sItemNo = txtU_ItemNo.Text
        sGrade = txtU_Grade.Text

        sErrMsg = ""

        ' Get SO_DTL.SO_Line_ID
        iSOLineID = CInt2(lvwD_MobilePalletContents.Items(iPtr).SubItems(8).Text)

        ' Get Product Information
        If (m_ProductInfo.Client <> txtH_Client.Text) Or (m_ProductInfo.ItemNo <> sItemNo) Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = sItemNo
        End If

        If m_ProductInfo.SerialNoFlag = "T" Then
            Sound_Error()
            ErrorMsgBox("The carton's item " & sItemNo & " has Serial Tracking enabled. Please relocate by Serials.", Me.Text & " (Undo)")
            Exit Sub
        End If

        ' Execute the relocation
        iErrNo = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtH_Client.Text, iSOLineID, m_MobilePalletNo, m_UndoLocation.Warehouse, m_UndoLocation.Location, m_UndoPalletNo, dQtyUndo, sGrade, sErrMsg,
            sCartonNo, "")

        If iErrNo <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iErrNo.ToString & vbNewLine & vbNewLine & sErrMsg, Me.Text & " (Undo)")
            Exit Sub
        End If

        ' Update listview
        If (CDbl2(lvwD_MobilePalletContents.Items(iPtr).SubItems(3).Text) = dQtyUndo) Then
            lvwD_MobilePalletContents.Items.RemoveAt(iPtr)
        Else
            lvwD_MobilePalletContents.Items(iPtr).SubItems(3).Text = CDbl2(lvwD_MobilePalletContents.Items(iPtr).SubItems(3).Text) - dQtyUndo
        End If

        m_DetailPageRefreshRequired = True

        Sound_OK()
        ClearUndoPage()
        SwitchTabPage(1, True)


    End Sub

    ''' <summary>
    ''' Moves the whole carton through SP_RF3A_RELOCATE_RELOCATE_CARTON. The fourth argument is True
    ''' when the destination pallet was not found, for example a freshly generated number. The list
    ''' row is not edited here, and the detail page relies on the refresh flag.
    ''' </summary>
    Private Sub UndoWholeCarton()

        Dim iPtr As Integer = CInt2(txtU_Ptr.Text)

        Dim iErrNo As Integer
        Dim dQtyUndo As Double
        Dim sErrMsg As String

        Dim sCartonNo As String
        Dim sRelocType As String

        Dim sItemNo, sGrade As String

        sCartonNo = txtU_CartonNo.Text

        dQtyUndo = CDbl(txtU_Qty.DecimalValue)

        sRelocType = lvwD_MobilePalletContents.Items(iPtr).SubItems(9).Text


        sItemNo = txtU_ItemNo.Text
        sGrade = txtU_Grade.Text

        sErrMsg = ""

        ' Execute the relocation
        iErrNo = SP_RF3A_RELOCATE_RELOCATE_CARTON(txtH_Client.Text, sCartonNo, m_UndoPalletNo, Not m_UndoPalletInfo.PalletExists, m_UndoLocation.Location, "", sErrMsg)

        ' The same error handling as in the quantity undo applies: on failure nothing else
        ' changes.
        If iErrNo <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iErrNo.ToString & vbNewLine & vbNewLine & sErrMsg, Me.Text & " (Undo)")
            Exit Sub
        End If

        m_DetailPageRefreshRequired = True

        Sound_OK()
        ClearUndoPage()
        SwitchTabPage(1, True)

    End Sub

    Private Sub btnU_NewUndoPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnU_NewDestPalletNo.Click
        NewUndoPalletNo()
    End Sub

    ''' <summary>
    ''' A client is required. Without one, the current page is remembered as the previous page and
    ''' the header page (0) is shown.
    ''' </summary>
    Private Sub NewUndoPalletNo()
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Pallet No")
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            txtH_Client.Focus()
            Exit Sub
        End If

        ' The new number and the pallet info are set up the same way CheckUndoParameters does, so
        ' the later check sees the number as already looked up.
        m_UndoPalletNo = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")
        m_UndoPalletInfo.ListProcessingMode = 65535
        m_UndoPalletInfo.Client = txtH_Client.Text
        m_UndoPalletInfo.PalletNo = m_UndoPalletNo
        ' Field, cached number and pallet info are set together, so CheckUndoParameters treats
        ' this number as already looked up.
        txtU_DestPalletNo.Text = m_UndoPalletNo
    End Sub

    ''' <summary>
    ''' ProcessText2 runs on the scanned text before the location is validated.
    ''' </summary>
    Private Sub txtU_UndoLocation_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtU_DestLocation.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtU_DestLocation)

            If txtU_DestLocation.Text <> "" Then ValidateUndoLocation()
        End If
    End Sub

    ''' <summary>
    ''' A whole carton undo only makes sense for rows that carry a carton number, which here means
    ''' CTN rows.
    ''' </summary>
    Private Sub btnU_UndoCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnU_UndoCarton.Click
        If txtU_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Undo Carton is only applicable on records with a Carton No.", Me.Text)
            Exit Sub
        End If

        If CheckUndoParameters() = False Then Exit Sub

        UndoWholeCarton()

    End Sub

    ''' <summary>
    ''' Checks run in this order: the location is present and revalidated if changed; a pallet is
    ''' given; the pallet is looked up when its text differs from m_UndoPalletNo; an existing pallet
    ''' must share the mobile location's warehouse and sit at the undo location; a list row is
    ''' selected. A pallet that does not exist passes, which lets stock go onto a new pallet.
    ''' </summary>
    Private Function CheckUndoParameters() As Boolean

        If txtU_DestLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify an Undo Destination Location.", Me.Text)
            SetFocusTextbox(txtU_DestLocation)
            Return False
        End If

        If txtU_DestLocation.Text <> m_UndoLocation.Location Then
            If ValidateUndoLocation() = False Then Return False
        End If


        If txtU_DestPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify an Undo Destination Pallet.", Me.Text)
            SetFocusTextbox(txtU_DestPalletNo)
            Return False
        End If

        If m_UndoPalletNo <> txtU_DestPalletNo.Text Then
            m_UndoPalletNo = txtU_DestPalletNo.Text

            ' The wait cursor covers the pallet lookup, which is triggered by setting Client and
            ' PalletNo.
            ShowWaitCursor()

            m_UndoPalletInfo.ListProcessingMode = 65535
            m_UndoPalletInfo.Client = txtH_Client.Text
            m_UndoPalletInfo.PalletNo = m_UndoPalletNo

            HideWaitCursor()

            If m_UndoPalletInfo.PalletExists Then

                If m_UndoPalletInfo.Warehouse <> m_MobileLocation.Warehouse Then
                    Sound_Error()
                    ErrorMsgBox("The Undo Destination Pallet is already in warehouse " & m_UndoPalletInfo.Warehouse & " and cannot be transacted from warehouse " & m_MobileLocation.Warehouse & ".", Me.Text)
                    ' Clearing the cached number and PalletNo makes the next check look the pallet
                    ' up again instead of trusting this failed result.
                    m_UndoPalletNo = ""
                    m_UndoPalletInfo.PalletNo = ""
                    SetFocusTextbox(txtU_DestPalletNo)
                    Return False
                End If

                If m_UndoPalletInfo.Location <> m_UndoLocation.Location Then
                    Sound_Error()
                    ErrorMsgBox("The Undo Destination Pallet is already in location " & m_UndoPalletInfo.Location & " and is not in location " & txtU_DestLocation.Text & ".", Me.Text)
                    m_UndoPalletNo = ""
                    m_UndoPalletInfo.PalletNo = ""
                    SetFocusTextbox(txtU_DestLocation)
                    Return False
                End If

            End If

        End If


        ' Only the presence of a selection is checked; the undo routines use the row index saved
        ' in txtU_Ptr, not the current selection.
        If lvwD_MobilePalletContents.SelectedIndices.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("Please select an item line on the Mobile Pallet for Undo.", Me.Text)
            SwitchTabPage(1, True)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' On Enter, the client is processed against the mobile location field. New SO No is enabled
    ''' only when the client exists and its PickingCreateSONumFlag is "Y".
    ''' </summary>
    Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtH_Client.KeyUp
        If e.KeyCode = Keys.Enter Then
            BoldOff(txtH_Client)
            ProcessText2(txtH_Client)
            Process_txtClient_KeyUp_Event(txtH_Client, txtH_MobileLocation, m_ClientInfo, Me)

            If m_ClientInfo.ClientExists = True And m_ClientInfo.PickingCreateSONumFlag = "Y" Then btnH_NewSONo.Enabled = True Else btnH_NewSONo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' All auto-pick-carton state handling is done in CheckUncheck_chkTL_AutoPickCarton.
    ''' </summary>
    Private Sub chkTL_AutoPickCarton_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTL_AutoPickCarton.CheckStateChanged
        CheckUncheck_chkTL_AutoPickCarton()
    End Sub

    Private Sub txtT_CartonNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtT_CartonNo.TextChanged

    End Sub

    ''' <summary>
    ''' A scanned pallet number is rejected when DI_ProcessText returns False for the client's
    ''' pallet data identifier and DI-enabled flag.
    ''' </summary>
    Private Sub txtU_DestPalletNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtU_DestPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtU_DestPalletNo)
            If DI_ProcessText(txtU_DestPalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" & txtU_DestPalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                SetFocusTextbox(txtU_DestPalletNo)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Serial scans get the same data identifier check, using the client's serial number
    ''' identifier.
    ''' </summary>
    Private Sub txtT3_SerialNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtT3_SerialNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtT3_SerialNo)
            If DI_ProcessText(txtT3_SerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" & txtT3_SerialNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_SerialNo & """!", Me.Text)
                SetFocusTextbox(txtT3_SerialNo)
                Exit Sub
            End If
        End If
    End Sub

    Private Sub txtH_MobileLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtH_MobileLocation.TextChanged

    End Sub

    Private Sub txtTL_CartonNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTL_CartonNo.TextChanged

    End Sub

End Class
