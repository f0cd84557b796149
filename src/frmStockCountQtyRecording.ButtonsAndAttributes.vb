' Handles the tab pages, list view and buttons of a stock count quantity recording form. It clears
' the attribute pages and tracks and removes recorded transaction lines in the list view. It opens
' lookup popups for location, pallet, item, grade and UOM, and records which button opened each
' one. When Enter is pressed in an attribute box, it checks the data identifier prefix and the
' date format. It then walks the attribute boxes in a fixed order so focus lands on the next
' unfilled one. Once all are filled, focus returns to the quantity box on tab page 2.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary

Partial Public Class frmStockCountQtyRecording
    Inherits Form

#Region "TabPage Display   (Clear)"
    ''' <summary>
    ''' Clears every second-page attribute box without condition, unlike the third and fourth pages,
    ''' which honour their keep-values checkboxes.
    ''' </summary>
    Private Sub ClearAttr2Page()
        txtA2_CatchWeight.Text = ""
        txtA2_ItemHeight.Text = ""
        txtA2_ItemWidth.Text = ""
        txtA2_ItemDepth.Text = ""
        txtA2_ItemWeight.Text = ""
        txtA2_PPQPacking.Text = ""
        txtA2_PPQQty.Text = ""
        txtA2_Supplier.Text = ""
        txtA2_Owner.Text = ""
    End Sub

    Private Sub ClearAttr3Page()
        ' When Keep Values is ticked, the user-defined fields carry over to the next line instead
        ' of being blanked.
        If chkA3_KeepValues.Checked = False Then
            txtA3_UDF1.Text = ""
            txtA3_UDF2.Text = ""
            txtA3_UDF3.Text = ""
            txtA3_UDF4.Text = ""
            txtA3_UDF5.Text = ""
        End If
    End Sub

    Private Sub ClearAttr4Page()
        If chkA4_KeepValues.Checked = False Then txtA4_LineRemark.Text = ""
    End Sub
#End Region

#Region "Listview Events"
    ''' <summary>
    ''' Only the first selected index is used because the loop exits after one pass, so a
    ''' multi-selection still yields a single line. The record number comes from the D_LV_RECORD_NO
    ''' sub-item and the line number from the item text. btnTQ_Remove_Click reads both.
    ''' </summary>
    Private Sub lvwTQ_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTQ_Listview.SelectedIndexChanged
        Dim rtn As Integer

        For Each rtn In Me.lvwTQ_Listview.SelectedIndices
            m_ListviewRecordNo = lvwTQ_Listview.Items(rtn).SubItems(D_LV_RECORD_NO).Text
            m_ListviewSelected = CInt2(lvwTQ_Listview.Items(rtn).Text)
            Exit For
        Next

    End Sub

    Private Sub btnTQ_Remove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_Remove.Click

        Dim iError As Integer
        Dim iIndex As Integer
        Dim strListviewSelected As String
        Dim LV As ListViewItem


        ' Both values must be positive, so nothing is removed until a list view row has been
        ' selected.
        If m_ListviewRecordNo > 0 And m_ListviewSelected > 0 Then
            If YesNoMsgBox("Do you want to remove transaction line " & m_ListviewSelected & "?", "Confirm", 1) = MsgBoxResult.Yes Then
                ' A return of 0 is treated as success. Any other value leaves the list view
                ' untouched and falls through to the focus logic below.
                iError = RF3_STKCOUNT_REMOVE_TRX()

                If iError = 0 Then
                    'Remove the item from Listview
                    strListviewSelected = CStr(m_ListviewSelected)
                    ' The counter starts at -1 so that its first increment gives index 0. The
                    ' first row whose text equals the selected line number is removed, and later
                    ' duplicates are left.
                    iIndex = -1 'To start from 0 as the first item in Listview

                    For Each LV In lvwTQ_Listview.Items
                        iIndex = iIndex + 1
                        If LV.Text = strListviewSelected Then
                            lvwTQ_Listview.Items.RemoveAt(iIndex)
                            Exit For
                        End If
                    Next

                    SetFocusTextbox(txtTQ_ItemNo, False)
                    Exit Sub
                End If
            End If
        End If

        ' Reached when nothing was selected, the user declined, or the removal failed. Focus goes
        ' to the first empty box among item, grade and UOM, otherwise to quantity.
        If txtTQ_ItemNo.Text = "" Then
            modUI.SetFocusTextbox(txtTQ_ItemNo, False)
        ElseIf txtTQ_Grade.Text = "" Then
            modUI.SetFocusTextbox(txtTQ_Grade, False)
        ElseIf txtTQ_UOM.Text = "" Then
            modUI.SetFocusTextbox(txtTQ_UOM, False)
        Else
            modUI.SetFocusTextbox(txtTQ_Qty, False)
        End If
    End Sub

#End Region

#Region "Button Clicked Handler"
    Private Sub btnH_Location_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Location.Click
        ' Records which button opened the popup before it is shown; every lookup button in this
        ' region does the same.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupStockCountLocations(Me, Me.txtH_Location, Me.txtN_Client.Text, Me.txtN_StockTakeNo.Text)
    End Sub

    Private Sub btnH_Pallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Pallet.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' The pallet lookup is narrowed by client, stock take number, the user's warehouse and the
        ' location held in m_StockCountLocation.
        g_frmPopup.PopupStockCountPallets(Me, Me.cboH_PalletNo, Me.txtN_Client.Text, Me.txtN_StockTakeNo.Text, g_UserProfile.Warehouse, m_StockCountLocation.Location)
    End Sub

    Private Sub btnTQ_ItemNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_ItemNo.Click
        Dim strItemNoCriteria As String
        m_LastActiveControlName = CType(sender, Button).Name
        ' Builds a LIKE pattern from the typed item number. If the text already has a % or _
        ' wildcard it is passed unchanged: "AB_1" stays "AB_1". Otherwise it is wrapped so that
        ' "ABC" becomes "%ABC%". An empty box becomes "%", matching every item.
        If Me.txtTQ_ItemNo.Text <> "" Then
            ' InStr returns 0 when a character is absent, so the sum is positive if either
            ' wildcard appears anywhere.
            If InStr(Me.txtTQ_ItemNo.Text, "%") + InStr(Me.txtTQ_ItemNo.Text, "_") > 0 Then
                strItemNoCriteria = Me.txtTQ_ItemNo.Text
            Else
                strItemNoCriteria = "%" & Me.txtTQ_ItemNo.Text & "%"
            End If
        Else
            strItemNoCriteria = "%"
        End If

        g_frmPopup.PopupProductList(Me, Me.txtTQ_ItemNo, Me.txtN_Client.Text, strItemNoCriteria, "Y", "1", "N", "N")
    End Sub

    Private Sub btnTQ_Grade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_Grade.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClientGrades(Me, Me.txtTQ_Grade, m_ClientInfo)
    End Sub

    Private Sub chkTQ_BondedStatus_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTQ_BondedStatus.CheckStateChanged
        ' The custom lot number box is editable only while the bonded checkbox is ticked.
        modUI.EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)
    End Sub

    Private Sub PostProcess_Grade()

        ' A grade whose first character is "B" marks the line as bonded. An empty grade gives an
        ' empty Mid result, so the box is unticked.
        If Mid(txtTQ_Grade.Text, 1, 1) = "B" Then
            chkTQ_BondedStatus.Checked = True
        Else
            chkTQ_BondedStatus.Checked = False
        End If
        ' Repeated here so the custom lot number box matches the checkbox even when setting
        ' Checked did not change its state.
        modUI.EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)

        If txtTQ_Grade.Text = "" Then
            modUI.SetFocusTextbox(txtTQ_Grade, False)
        Else
            ' Grade is stored only when non-empty. Focus then moves to UOM if that box is blank,
            ' else to quantity.
            Grade = txtTQ_Grade.Text
            If txtTQ_UOM.Text = "" Then
                modUI.SetFocusTextbox(txtTQ_UOM, False)
            Else
                modUI.SetFocusTextbox(txtTQ_Qty, False)
            End If
        End If
    End Sub

    Private Sub btnTQ_UOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_UOM.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupItemUOM(Me, Me.txtTQ_UOM, Me.txtN_Client.Text, Me.txtTQ_ItemNo.Text)
    End Sub
#End Region

#Region "Attribute Textboxes Scanning and Validation"
    Private Sub txtA1_Attributes_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtA1_BatchNo.KeyUp, txtA1_LotNo.KeyUp, _
                                                                                                txtA1_ExpiryDate.KeyUp, txtA1_MfgDate.KeyUp, _
                                                                                                txtA1_ItemClass.KeyUp, txtA1_ItemColor.KeyUp, _
                                                                                                txtA1_ItemSize.KeyUp, txtA1_CountryOrigin.KeyUp, txtA1_CustomLotNo.KeyUp
        Dim rtn As Integer = 0
        Dim strInput As String = ""

        ' Only the Enter key triggers validation, so ordinary typing in these boxes does nothing
        ' here.
        If e.KeyCode = Keys.Enter Then
            ' The box's text is processed before the data identifier checks below read it.
            modUI_EscCode.ProcessText2(CType(sender, CSTextBox))

            Select Case CType(sender, CSTextBox).Name

                Case "txtA1_BatchNo"  'If the user has entered a value in Batch No field
                    ' A False result means the text lacks the client's Batch No data identifier.
                    ' The error is sounded and shown, and focus returns to the box so the scan can
                    ' be redone. The same pattern follows for lot number, item class, colour and
                    ' size.
                    If DI_ProcessText(txtA1_BatchNo, m_ClientInfo.DataIdentifier.DI_BatchNo, m_ClientInfo.DIEnabledFlag) = False Then
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("""" & txtA1_BatchNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_BatchNo & """!", Me.Text)
                        modUI.SetFocusTextbox(txtA1_BatchNo, False)
                        Exit Sub
                    End If

                Case "txtA1_LotNo"
                    If DI_ProcessText(txtA1_LotNo, m_ClientInfo.DataIdentifier.DI_LotNo, m_ClientInfo.DIEnabledFlag) = False Then
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("""" & txtA1_LotNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_LotNo & """!", Me.Text)
                        modUI.SetFocusTextbox(txtA1_LotNo, False)
                        Exit Sub
                    End If

                Case "txtA1_ItemClass"
                    If DI_ProcessText(txtA1_ItemClass, m_ClientInfo.DataIdentifier.DI_ItemClass, m_ClientInfo.DIEnabledFlag) = False Then
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("""" & txtA1_ItemClass.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemClass & """!", Me.Text)
                        modUI.SetFocusTextbox(txtA1_ItemClass, False)
                        Exit Sub
                    End If

                Case "txtA1_ItemColor"
                    If DI_ProcessText(txtA1_ItemColor, m_ClientInfo.DataIdentifier.DI_ItemColor, m_ClientInfo.DIEnabledFlag) = False Then
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("""" & txtA1_ItemColor.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemColor & """!", Me.Text)
                        modUI.SetFocusTextbox(txtA1_ItemColor, False)
                        Exit Sub
                    End If

                Case "txtA1_ItemSize"
                    If DI_ProcessText(txtA1_ItemSize, m_ClientInfo.DataIdentifier.DI_ItemSize, m_ClientInfo.DIEnabledFlag) = False Then
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("""" & txtA1_ItemSize.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemSize & """!", Me.Text)
                        modUI.SetFocusTextbox(txtA1_ItemSize, False)
                        Exit Sub
                    End If

                Case "txtA1_ExpiryDate"
                    ' The raw text is saved before DI_ProcessDateText runs, so the error message
                    ' quotes what the user scanned or typed.
                    strInput = txtA1_ExpiryDate.Text
                    rtn = DI_ProcessDateText(txtA1_ExpiryDate, m_ClientInfo.DataIdentifier.DI_ExpiryDate, m_ClientInfo.DIEnabledFlag)

                    ' A result of -1 means the data identifier prefix is missing, and the text is
                    ' kept for correction. Any other non-zero result is reported as an invalid
                    ' date in the user's date format, and the box is cleared.
                    If rtn <> 0 Then
                        Sound_Error()
                        If rtn = -1 Then
                            ErrorMsgBox("""" & strInput & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ExpiryDate & """!", Me.Text)
                        Else
                            ErrorMsgBox("""" & strInput & """ does not contain a valid date in Date Format """ & g_UserProfile.DateFormat & """!", Me.Text)
                            txtA1_ExpiryDate.Text = ""
                        End If
                        modUI.SetFocusTextbox(txtA1_ExpiryDate, False)
                        Exit Sub
                    End If

                Case "txtA1_MfgDate"
                    strInput = txtA1_MfgDate.Text
                    rtn = DI_ProcessDateText(txtA1_MfgDate, m_ClientInfo.DataIdentifier.DI_MfgDate, m_ClientInfo.DIEnabledFlag)

                    If rtn <> 0 Then
                        Sound_Error()
                        If rtn = -1 Then
                            ErrorMsgBox("""" & strInput & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_MfgDate & """!", Me.Text)
                        Else
                            ErrorMsgBox("""" & strInput & """ does not contain a valid date in Date Format """ & g_UserProfile.DateFormat & """!", Me.Text)
                            txtA1_MfgDate.Text = ""
                        End If
                        modUI.SetFocusTextbox(txtA1_MfgDate, False)
                        Exit Sub
                    End If

            End Select

            ' Country of origin and custom lot number have no case above, so they get no prefix
            ' check but still take part in this walk. Each FocusUnfilledAttribute call is made in
            ' the on-screen order. A negative result ends the handler there, leaving focus where
            ' that call put it.
            If FocusUnfilledAttribute(Me.txtA1_BatchNo) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA1_LotNo) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA1_ExpiryDate) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA1_MfgDate) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA1_ItemSize) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA1_ItemColor) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA1_ItemClass) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA1_CountryOrigin) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA1_CustomLotNo) < 0 Then Exit Sub

            'For All Attributes Field are Filled
            If CheckFocusTabAttribute2() < 0 Then
                SwitchTabPage(4, True)
                If FocusUnfilledAttribute(Me.txtA2_CatchWeight) < 0 Then Exit Sub
                If FocusUnfilledAttribute(Me.txtA2_ItemHeight) < 0 Then Exit Sub
                If FocusUnfilledAttribute(Me.txtA2_ItemWidth) < 0 Then Exit Sub
                If FocusUnfilledAttribute(Me.txtA2_ItemDepth) < 0 Then Exit Sub
                If FocusUnfilledAttribute(Me.txtA2_ItemWeight) < 0 Then Exit Sub
                If FocusUnfilledAttribute(Me.txtA2_PPQPacking) < 0 Then Exit Sub
                If FocusUnfilledAttribute(Me.txtA2_PPQQty) < 0 Then Exit Sub
                If FocusUnfilledAttribute(Me.txtA2_Supplier) < 0 Then Exit Sub
                If FocusUnfilledAttribute(Me.txtA2_Owner) < 0 Then Exit Sub
            Else
                SwitchTabPage(2, True)
                modUI.SetFocusTextbox(Me.txtTQ_Qty, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Second-page attributes are not checked for a data identifier; Enter only processes the text
    ''' and resumes the unfilled-field walk.
    ''' </summary>
    Private Sub txtA2_Attributes_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtA2_Supplier.KeyUp, txtA2_Owner.KeyUp, _
                                                                                                txtA2_PPQPacking.KeyUp, txtA2_PPQQty.KeyUp, _
                                                                                                txtA2_CatchWeight.KeyUp, txtA2_ItemDepth.KeyUp, _
                                                                                                txtA2_ItemHeight.KeyUp, txtA2_ItemWeight.KeyUp, txtA2_ItemWidth.KeyUp

        If e.KeyCode = Keys.Enter Then
            ProcessText2(CType(sender, CSTextBox))

            If FocusUnfilledAttribute(Me.txtA2_CatchWeight) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA2_ItemHeight) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA2_ItemWidth) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA2_ItemDepth) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA2_ItemWeight) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA2_PPQPacking) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA2_PPQQty) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA2_Supplier) < 0 Then Exit Sub
            If FocusUnfilledAttribute(Me.txtA2_Owner) < 0 Then Exit Sub

            ' Reached only when every second-page box is filled, returning the user to the
            ' quantity entry.
            SwitchTabPage(2, True)
            modUI.SetFocusTextbox(Me.txtTQ_Qty, False)
        End If
    End Sub

#End Region

End Class
