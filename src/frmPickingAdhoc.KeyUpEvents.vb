' Handles the key and click events of the ad hoc picking screen, turning scanned or typed values
' into picks. On Enter, each text box runs ProcessText2 and a data-identifier check on its own
' contents, then either moves focus to the next empty field or starts a pick. The source-pallet
' page fills its list through GetSourcePalletDetails. The list selection then fills the
' transaction fields (item, quantity, carton, attributes and the row pointer txtT_Ptr) that
' PickQty, PickPartialCarton, PickWholeCarton and PickSKU work from. Form fields such as
' m_ProductInfo, m_SkuInfo, m_SourcePalletNo and the flags m_TrxLocPageShowEmptyPalletMessage,
' m_TrxLocPageRefreshRequired and m_DetailPageRefreshRequired carry state between these handlers.
Partial Public Class frmPickingAdhoc
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Variable Declarations"

#End Region

#Region "KeyUp Events"

    ''' <summary>
    ''' On Enter, the item number goes through these steps in order: data-identifier check, product
    ''' or SKU lookup, a check for a quantity, a match against the source pallet list, and finally
    ''' the pick. Each failing step beeps, reports the problem and stops, so later steps can rely on
    ''' the earlier ones having passed.
    ''' </summary>
    Private Sub txtT_ItemNo_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtT_ItemNo.KeyUp

        Dim iResults As Integer = 0
        Dim sMsg As String = ""

        If e.KeyCode = Keys.Enter Then

            Call ProcessText2(txtT_ItemNo)
            ' sMsg keeps the text as it was before DI_ProcessProductText is given the text box, so
            ' error messages quote the value as scanned.
            sMsg = txtT_ItemNo.Text

            iResults = DI_ProcessProductText(txtT_ItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, _
                                             m_ClientInfo.DIEnabledFlag, _
                                             m_ClientInfo.CustomisationCode, _
                                             m_ClientInfo.Client)

            ' A result of 0 means the text was accepted. A result of -1 means the client's item
            ' data identifier prefix is missing, and any other nonzero value is reported as an
            ' invalid item number.
            If iResults <> 0 Then

                Call Sound_Error()

                If iResults = -1 Then
                    ErrorMsgBox("""" & sMsg & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
                Else
                    ErrorMsgBox("""" & sMsg & """ does not contain a valid Product Item Number!", Me.Text)
                End If

                SetFocusTextbox(txtT_ItemNo, False)

                Exit Sub

            Else

                '' ------------------------------------------------------------------------------------------
                '' Check to see if we need to convert the scanned barcode from SKU to Item Number
                '' ------------------------------------------------------------------------------------------

                Dim bProcessingSKU As Boolean = False

                '' Retrieve product info from the db
                If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> txtT_ItemNo.Text Then
                    ' The lookup runs only when the client or item differs from what m_ProductInfo
                    ' already holds, so pressing Enter again on the same item does not repeat the
                    ' database checks.
                    m_ProductInfo.Client = txtH_Client.Text
                    m_ProductInfo.ItemNo = txtT_ItemNo.Text
                    ' If the text is not a known product, it is tried as a SKU number for the same
                    ' client. On a match, both the text box and m_ProductInfo take the SKU's item
                    ' number, so a later Enter on the converted text hits the cache check above.
                    If m_ProductInfo.RecordExists() = False Then

                        '' No such Item No has been defined, could be SKU No, check if exists then
                        m_SkuInfo.Client = txtH_Client.Text
                        m_SkuInfo.SkuNo = txtT_ItemNo.Text

                        If m_SkuInfo.RecordExists() = False Then

                            ' Clearing both keys makes sure the cache check fails next time, so
                            ' rescanning the same wrong value is looked up again instead of being
                            ' treated as known.
                            m_ProductInfo.ItemNo = ""
                            m_SkuInfo.SkuNo = ""

                            Call Sound_Error()
                            ErrorMsgBox("No such Item No " & txtT_ItemNo.Text & " has been defined for client " & txtH_Client.Text & ".", Me.Text)
                            SetFocusTextbox(txtT_ItemNo, False)
                            Exit Sub

                        Else
                            txtT_ItemNo.Text = m_SkuInfo.ItemNo
                            m_ProductInfo.ItemNo = m_SkuInfo.ItemNo
                            ' bProcessingSKU selects the SKU search of the source pallet list
                            ' below instead of the item search.
                            bProcessingSKU = True
                        End If
                    End If
                End If

                ' With no quantity yet, focus moves to the quantity field. Its Enter handler picks
                ' straight away because the item number is now filled in.
                If txtT_Qty.Text = "" Then
                    SetFocusTextbox(txtT_Qty, False)
                    Exit Sub
                End If

                '' If user hasn't specified a source pallet line number OR has just changed the item number
                If lvwTL_SourcePalletContents.SelectedIndices.Count = 0 Or txtT_Ptr.Text = "" Then

                    ' The list search runs only when no row is selected or txtT_Ptr is empty. When
                    ' btnTL_PickItem has filled txtT_Ptr with the chosen row index and a row is
                    ' still selected, the search is skipped and the pick goes ahead.
                    Dim iCode As Integer
                    If bProcessingSKU Then
                        iCode = LocateSKUInSourcePalletGrid()
                    Else
                        iCode = LocateItemInSourcePalletGrid()
                    End If

                    ' Result codes from the search: 0 goes on to the pick; 1 means the item was
                    ' found in a carton, whose number is shown from txtT_CartonNo, and the handler
                    ' stops so the user confirms; -1 means the pallet is empty; -2 and -3 mean the
                    ' item was not found; -999 covers any other failure.
                    Select Case iCode

                        Case 0

                            '' Just continue...

                        Case 1

                            Sound_Attention()
                            InfoMsgBox("Item " & txtT_ItemNo.Text & " was found in carton " & txtT_CartonNo.Text & "." & vbNewLine & vbNewLine & _
                                       "Please re-confirm picking from this carton by clicking the Pick button again.", Me.Text)

                            Exit Sub

                        Case -999

                            Sound_Error()
                            ErrorMsgBox("Error : " & iCode & vbNewLine & vbNewLine & _
                                        "Unspecified erro.", Me.Text)
                            Exit Sub

                        Case -1

                            Sound_Error()
                            ErrorMsgBox("Error : " & iCode & vbNewLine & vbNewLine & _
                                        "There are no items on source pallet.", Me.Text)

                            ' Only the empty-pallet case also changes the tab page. Every other
                            ' error keeps the user on the current page.
                            SwitchTabPage(2, True)
                            Exit Sub

                        Case -2

                            Sound_Error()
                            ErrorMsgBox("Error : " & iCode & vbNewLine & vbNewLine & _
                                        "Item " & txtT_ItemNo.Text & " is not found in the Source Pallet.", Me.Text)
                            Exit Sub

                        Case -3

                            Sound_Error()
                            ErrorMsgBox("Error : " & iCode & vbNewLine & vbNewLine & _
                                        "Item " & txtT_ItemNo.Text & " is not found in the Source Pallet (2nd pass).", Me.Text)

                            Exit Sub

                    End Select

                End If

                ' An empty carton number means a plain quantity pick; a filled one means picking
                ' part of that carton. The quantity handler applies the same rule.
                If txtT_CartonNo.Text = "" Then
                    PickQty()
                Else
                    PickPartialCarton()
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' On Enter, the quantity is checked against the client's quantity data identifier. The handler
    ''' then either picks, when an item number is already present, or asks for the item number next.
    ''' </summary>
    Private Sub txtT_Qty_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtT_Qty.KeyUp

        Dim iResults As Integer = 0
        Dim sMsg As String = ""

        If e.KeyCode = Keys.Enter Then

            Call ProcessText2(txtT_Qty)
            sMsg = txtT_Qty.Text

            iResults = DI_ProcessQtyText(txtT_Qty, m_ClientInfo.DataIdentifier.DI_Qty, _
                              m_ClientInfo.DIEnabledFlag, _
                              m_ClientInfo.CustomisationCode)

            If iResults <> 0 Then

                Call Sound_Error()

                ' A missing prefix (-1) leaves the text so it can be corrected. Any other failure
                ' clears the field, because the value is not numeric.
                If iResults = -1 Then
                    ErrorMsgBox("""" & sMsg & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_Qty & """!", Me.Text)
                Else
                    ErrorMsgBox("""" & sMsg & """ does not contain a valid numeric value!", Me.Text)
                    txtT_Qty.Text = ""
                End If

                SetFocusTextbox(txtT_Qty, False)

                Exit Sub

            Else

                '' Check for empty Qty
                If txtT_Qty.Text = "" Then Exit Sub

                ' Enter on qty picks straight away when an item number is already there, from
                ' the carton when one is given. Otherwise the item number is asked for next.
                If txtT_ItemNo.Text <> "" And txtT_Qty.Text <> "" Then
                    If txtT_CartonNo.Text = "" Then
                        PickQty()
                    Else
                        PickPartialCarton()
                    End If
                Else
                    SetFocusTextbox(txtT_ItemNo, True)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps the carton number on the source pallet page in step with the selected row. A row whose
    ''' type column (sub-item 1) is "CTN" shows its carton number from sub-item 5; any other type,
    ''' or no selection, clears the field.
    ''' </summary>
    Private Sub lvwTL_SourcePalletContents_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvwTL_SourcePalletContents.SelectedIndexChanged

        If lvwTL_SourcePalletContents.SelectedIndices.Count = 0 Then

            If txtTL_CartonNo.Text <> "" Then txtTL_CartonNo.Text = ""

        Else

            Dim iIndex As Integer = lvwTL_SourcePalletContents.SelectedIndices(0)
            Dim sType As String = lvwTL_SourcePalletContents.Items(iIndex).SubItems(1).Text

            Select Case sType
                Case "CTN"
                    txtTL_CartonNo.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(5).Text
                Case Else
                    txtTL_CartonNo.Text = ""
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Moves everything on the source pallet onto the mobile pallet at the mobile location in one
    ''' stored-procedure call.
    ''' </summary>
    Private Sub btnTL_PickPallet_Click(sender As System.Object, e As System.EventArgs) Handles btnTL_PickPallet.Click

        Dim iResult As Integer
        Dim sErrMsg As String

        If txtTL_SourcePalletNo.Text = "" Then

            Sound_Error()
            ErrorMsgBox("Please specify the source Pallet No.", Me.Text)
            SetFocusTextbox(txtTL_SourcePalletNo, False)

        Else

            ' If the typed pallet differs from the one last loaded, the list is reloaded first,
            ' with the empty-pallet message enabled, so the move works on the pallet the user
            ' entered.
            If txtTL_SourcePalletNo.Text <> m_SourcePalletNo Then
                m_TrxLocPageShowEmptyPalletMessage = True
                GetSourcePalletDetails()
            End If

            ' An empty list means there is nothing to move, and the handler stops without a
            ' message; any empty-pallet message comes from the reload above.
            If lvwTL_SourcePalletContents.Items.Count = 0 Then Exit Sub

            sErrMsg = ""
            iResult = SP_RF3A_RELOCATE_RELOCATE_PALLET_ITEMS(txtH_Client.Text, m_SourcePalletNo, _
                                                             m_MobileLocation.Warehouse, _
                                                             m_MobileLocation.Location, _
                                                             m_MobilePalletNo, sErrMsg)

            ' A nonzero result is shown with its code and the sErrMsg text passed to the call.
            If iResult <> 0 Then
                Sound_Error()
                ErrorMsgBox("Error : " & iResult.ToString() & vbNewLine & vbNewLine & sErrMsg, Me.Text)
            Else
                ' On success the source list and its fields are cleared, and the detail page is
                ' flagged for a refresh.
                lvwTL_SourcePalletContents.Items.Clear()
                ClearTrxLocTextboxes()
                m_DetailPageRefreshRequired = True
                Sound_OK()
            End If

        End If

    End Sub

    ''' <summary>
    ''' With no row selected, the button just opens the quantity page (3) or the SKU/serial page
    ''' (5), depending on rbT_Qty. With a row selected, the row's type column decides which fields
    ''' are filled and which page opens; a type not listed below does nothing.
    ''' </summary>
    Private Sub btnTL_PickItem_Click(sender As System.Object, e As System.EventArgs) Handles btnTL_PickItem.Click

        If lvwTL_SourcePalletContents.SelectedIndices.Count = 0 Then

            If rbT_Qty.Checked Then
                SwitchTabPage(3, True)
            Else
                SwitchTabPage(5, True)
            End If

        Else

            Dim iIndex As Integer = lvwTL_SourcePalletContents.SelectedIndices(0)
            Dim sType As String = lvwTL_SourcePalletContents.Items(iIndex).SubItems(1).Text

            Select Case sType

                Case "ITM"

                    rbT_Qty.Checked = True
                    EnableTrxFields(rbT_Qty)

                    txtT_ItemNo.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(2).Text
                    txtT_Qty.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(3).Text
                    txtT_Grade.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_GRADE).Text
                    txtT_LotNo.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_LOT_NO).Text
                    txtT_BatchNo.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_BATCH_NO).Text
                    txtT_ItemSize.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_ITEM_SIZE).Text
                    txtT_ItemColor.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_ITEM_COLOR).Text
                    txtT_ItemClass.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_ITEM_CLASS).Text
                    ' txtT_Ptr stores the selected row index. This lets the item number's Enter
                    ' handler skip searching the list for this row.
                    txtT_Ptr.Text = CStr(iIndex)

                    SetFocusTextbox(txtT_Qty, False)
                    SwitchTabPage(3, True)

                Case "CTN"

                    rbT_Qty.Checked = True
                    EnableTrxFields(rbT_Qty)

                    txtT_CartonNo.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(5).Text
                    txtT_ItemNo.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(2).Text
                    ' A carton row fills the quantity as 1 and takes the carton number from
                    ' sub-item 5. Focus then goes to the carton field, and its Enter handler moves
                    ' on to the item number.
                    txtT_Qty.Text = CStr(1)
                    txtT_Grade.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_GRADE).Text
                    txtT_LotNo.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_LOT_NO).Text
                    txtT_BatchNo.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_BATCH_NO).Text
                    txtT_ItemSize.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_ITEM_SIZE).Text
                    txtT_ItemColor.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_ITEM_COLOR).Text
                    txtT_ItemClass.Text = lvwTL_SourcePalletContents.Items(iIndex).SubItems(D_LV_ITEM_CLASS).Text
                    txtT_Ptr.Text = CStr(iIndex)

                    SetFocusTextbox(txtT_CartonNo, False)
                    SwitchTabPage(3, True)

                Case "SKU"

                    ' SKU and serial rows only switch mode and open page 5 with an empty scan
                    ' field. The actual value is scanned there.
                    rbT3_SKU.Checked = True
                    EnableTrxFields(rbT3_SKU)

                    txtT3_SKUNo.Text = ""
                    SetFocusTextbox(txtT3_SKUNo, False)
                    SwitchTabPage(5, True)

                Case "SER"

                    rbT3_Serial.Checked = True
                    EnableTrxFields(rbT3_Serial)

                    txtT3_SerialNo.Text = ""
                    SetFocusTextbox(txtT3_SerialNo, False)
                    SwitchTabPage(5, True)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' On Enter, the SKU scan is checked with DI_ProcessSKUText using the client's item-number data
    ''' identifier. Only a negative result is treated as an error; PickSKU runs when text remains
    ''' after processing.
    ''' </summary>
    Private Sub txtT_SKUNo_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtT3_SKUNo.KeyUp

        If e.KeyCode = Keys.Enter Then

            Dim iResults As Integer = 0
            Dim sMsg As String = ""

            Call ProcessText2(txtT3_SKUNo)
            sMsg = txtT3_SKUNo.Text

            iResults = DI_ProcessSKUText(txtT3_SKUNo, m_ClientInfo.DataIdentifier.DI_ItemNo, _
                                         m_ClientInfo.DIEnabledFlag, _
                                         m_ClientInfo.CustomisationCode, _
                                         m_ClientInfo.Client)

            If iResults < 0 Then
                Call Sound_Error()
                ErrorMsgBox("""" & sMsg & """ does not contain a valid SKU number!", Me.Text)
                SetFocusTextbox(txtT3_SKUNo, False)
                Exit Sub
            End If

            If txtT3_SKUNo.Text <> "" Then PickSKU()

        End If

    End Sub

    ''' <summary>
    ''' On Enter, the source pallet number is checked for its data identifier. A non-empty value
    ''' loads that pallet's contents, with the empty-pallet message enabled.
    ''' </summary>
    Private Sub txtTL_SourcePalletNo_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTL_SourcePalletNo.KeyUp

        If e.KeyCode = Keys.Enter Then

            Dim bResult As Boolean

            Call ProcessText2(txtTL_SourcePalletNo)

            If Not DI_ProcessText(txtTL_SourcePalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) Then
                Call Sound_Error()
                ErrorMsgBox("""" & txtTL_SourcePalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                SetFocusTextbox(txtTL_SourcePalletNo, False)
                Exit Sub
            End If

            If txtTL_SourcePalletNo.Text <> "" Then
                m_TrxLocPageShowEmptyPalletMessage = True
                bResult = GetSourcePalletDetails()
                If bResult Then
                    ' Focus moves to the carton field only if the load succeeded and the pallet
                    ' field still has text afterwards.
                    If txtTL_SourcePalletNo.Text <> "" Then
                        SetFocusTextbox(txtTL_CartonNo, True)
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Customer entry only moves focus on to the sales order number. An empty value leaves focus
    ''' where it is.
    ''' </summary>
    Private Sub txtH_Customer_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtH_Customer.KeyUp

        If e.KeyCode = Keys.Enter Then

            Call ProcessText2(txtH_Customer)

            If txtH_Customer.Text <> "" Then
                SetFocusTextbox(txtH_SONo, False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' On Enter, the carton number is checked for its data identifier and the pallet list is
    ''' reloaded. If auto-pick is ticked, the whole carton is picked at once, and the list is
    ''' reloaded again when the pick sets m_TrxLocPageRefreshRequired.
    ''' </summary>
    Private Sub txtTL_CartonNo_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTL_CartonNo.KeyUp

        If e.KeyCode = Keys.Enter Then

            Call ProcessText2(txtTL_CartonNo)

            If Not DI_ProcessText(txtTL_CartonNo, m_ClientInfo.DataIdentifier.DI_CartonNo, m_ClientInfo.DIEnabledFlag) Then
                Call Sound_Error()
                ErrorMsgBox("""" & txtTL_CartonNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_CartonNo & """!", Me.Text)
                SetFocusTextbox(txtTL_CartonNo, False)
                Exit Sub
            End If

            If txtTL_CartonNo.Text <> "" Then
                m_TrxLocPageShowEmptyPalletMessage = True
                If GetSourcePalletDetails() Then
                    If chkTL_AutoPickCarton.Checked Then
                        PickWholeCarton()
                        If m_TrxLocPageRefreshRequired Then GetSourcePalletDetails()
                    End If
                End If
            End If

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Turns the carton label and Pick Carton button red while auto-pick is ticked. This is a
    ''' visible cue that pressing Enter in the carton field will pick the whole carton without a
    ''' button press.
    ''' </summary>
    Private Sub CheckUncheck_chkTL_AutoPickCarton()

        If chkTL_AutoPickCarton.Checked Then
            lblTL_CartonNo.ForeColor = System.Drawing.Color.Red
            btnTL_PickCarton.ForeColor = System.Drawing.Color.Red
        Else
            lblTL_CartonNo.ForeColor = System.Drawing.Color.Black
            btnTL_PickCarton.ForeColor = System.Drawing.Color.Black
        End If

    End Sub

    ''' <summary>
    ''' The manual counterpart of auto-pick. It refuses an empty carton number; otherwise it picks
    ''' the whole carton and reloads the list when the pick flags a refresh.
    ''' </summary>
    Private Sub btnTL_PickCarton_Click(sender As System.Object, e As System.EventArgs) Handles btnTL_PickCarton.Click

        If txtTL_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a valid Carton No.", Me.Text)
            SetFocusTextbox(txtTL_CartonNo, False)
        Else
            m_TrxLocPageShowEmptyPalletMessage = True
            PickWholeCarton()
            If m_TrxLocPageRefreshRequired Then GetSourcePalletDetails()
        End If

    End Sub

    ''' <summary>
    ''' On Enter, the carton number is checked for its data identifier. The handler then asks for
    ''' the quantity if it is missing, and otherwise moves to the item number.
    ''' </summary>
    Private Sub txtT_CartonNo_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtT_CartonNo.KeyUp

        If e.KeyCode = Keys.Enter Then

            Call ProcessText2(txtT_CartonNo)

            If Not DI_ProcessText(txtT_CartonNo, m_ClientInfo.DataIdentifier.DI_CartonNo, m_ClientInfo.DIEnabledFlag) Then
                Call Sound_Error()
                ErrorMsgBox("""" & txtT_CartonNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_CartonNo & """!", Me.Text)
                SetFocusTextbox(txtT_CartonNo, False)
                Exit Sub
            End If

            If txtT_Qty.Text = "" Then
                SetFocusTextbox(txtT_Qty, False)
                Exit Sub
            End If

            SetFocusTextbox(txtT_ItemNo, False)
            ' Selecting the existing item number lets the next scan replace it instead of being
            ' appended to it.
            If txtT_ItemNo.Text <> "" Then txtT_ItemNo.SelectAll()

        End If

    End Sub

    ''' <summary>
    ''' Undo is enabled only when a mobile pallet row is selected and the sales order header status
    ''' is exactly "DATA ENTRY". Every other case disables it.
    ''' </summary>
    Private Sub lvwD_MobilePalletContents_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvwD_MobilePalletContents.SelectedIndexChanged

        If lvwD_MobilePalletContents.SelectedIndices.Count = 0 Then
            btnD_Undo.Enabled = False
        Else
            If m_SOHeader.Status <> "DATA ENTRY" Then
                btnD_Undo.Enabled = False
            Else
                btnD_Undo.Enabled = True
            End If
        End If

    End Sub

End Class
