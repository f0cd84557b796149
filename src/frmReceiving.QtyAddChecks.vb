' Checks a receiving quantity entry before the item is added to a pallet, and also handles tab
' navigation, saving the receipt header and checking that attributes are filled. Pressing Enter in
' the qty box parses the data identifier, then runs btnTQ_Add_PreProcessing, and calls
' AddItemToPallet only when that returns 0. The pre-processing runs in a fixed order:
' transaction-tab post processing, then non-standard pack PPQ checks, then ASN outstanding-qty
' checks, returning a negative code at the first failure. The navigation buttons share
' m_PreviousTabControlPage and m_CurrentTabControlPage, so Back can return to the page that was
' left.
#Region " Imports "

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.modDeclares
Imports WMS_RF3_ClassLibrary.modMain
Imports WMS_RF3_ControlLibrary.CSUI
Imports WMS_RF3_ClassLibrary.modFunctions
Imports WMS_RF3_ClassLibrary.modSQLGeneral
Imports WMS_RF3_ClassLibrary.modUI_EscCode
Imports WMS_RF3_ClassLibrary.modSQL2K
Imports WMS_RF3_ClassLibrary.modSQLCE
Imports WMS_RF3_ControlLibrary.modUI
Imports WMS_RF3_ClassLibrary.modSound
Imports WMS_RF3_ClassLibrary.modNumeric
Imports WMS_RF3_ClassLibrary.modData

#End Region


Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Label Definitions "

#End Region

#Region " Variables "

#End Region

#Region " Controls "

#End Region

#Region " Built-in Functions "

    ''' <summary>
    ''' Returns 0 when the entered item and qty may be added, otherwise a negative code; every
    ''' failure plays the error sound and shows a message before returning, so callers only need to
    ''' test for non-zero.
    ''' </summary>
    Private Function btnTQ_Add_PreProcessing(ByRef InItemNo_TEXTBOX As System.Windows.Forms.TextBox) As Integer

#Region "(1) Check attributes of item entered"

        '********************************************************
        '	code added to retrieve field attributes of  this 
        '********************************************************

        Dim l_intErrNo As Integer
        Dim l_QtyToReceive As Double
        Dim l_ActualPalletQty As Integer
        Dim l_UserPacking, l_InUOM As String

        ' A negative result from PostProcess_tabTrx is passed back unchanged, so the caller sees
        ' that routine's own code rather than one from this function.
        l_intErrNo = PostProcess_tabTrx(chkTQ_BondedStatus)
        If l_intErrNo < 0 Then
            btnTQ_Add_PreProcessing = l_intErrNo
            Exit Function
        End If

#End Region

#Region "(1b) Check if PPQ is defined in Non-Standard Item"

        ' For non-standard pack items the packing/qty pair on the second attribute tab must match
        ' one of the item's PPQ definitions, otherwise -10 is returned.
        If m_ProductInfo.NonStandardPackFlag = "Y" Then
            If m_ProductInfo.PPQListIndexOf(txtA2_PPQPacking.Text, txtA2_PPQQty.Text) < 0 Then
                Sound_Error()
                ErrorMsgBox("Error: PPQ Packing/Qty (" & txtA2_PPQPacking.Text & "/" & txtA2_PPQQty.Text & ")" & _
                    " is not a valid PPQ definition for item " & m_ProductInfo.ItemNo & vbNewLine & vbNewLine & ".", Me.Text)
                btnTQ_Add_PreProcessing = -10
                Exit Function
            End If

            l_InUOM = txtTQ_UOM.Text
            l_QtyToReceive = CDbl2(txtTQ_Qty.Text)
            l_ActualPalletQty = Val(txtA2_PPQQty.Text)
            l_UserPacking = txtA2_PPQPacking.Text

            ' A PPQ qty of 1 or less makes any input qty acceptable, so the multiple and UOM
            ' checks below are skipped.
            If l_ActualPalletQty > 1 Then
                ' When the input UOM equals the PPQ packing itself, any qty is accepted; only
                ' other UOMs are checked.
                If l_InUOM <> l_UserPacking Then

                    If l_InUOM = m_ProductInfo.LowestUOM Then
                        ' Qty in the lowest UOM must fill whole PPQs: with a PPQ qty of 12,
                        ' entering 30 gives 30 Mod 12 = 6 and returns -11, while 36 gives 0 and
                        ' passes.
                        If l_QtyToReceive Mod l_ActualPalletQty > 0 Then
                            Sound_Error()
                            ErrorMsgBox("Error: Input Qty (" & txtTQ_Qty.Text & ")" & _
                                " must be a multiple of the PPQ Qty (" & txtA2_PPQQty.Text & ")" & _
                                " for Non-Standard Pack item " & m_ProductInfo.ItemNo & vbNewLine & vbNewLine & ".", Me.Text)
                            btnTQ_Add_PreProcessing = -11
                            Exit Function
                        End If
                    Else
                        ' Any UOM that is neither the PPQ packing nor the item's lowest UOM is
                        ' rejected with -12.
                        Sound_Error()
                        ErrorMsgBox("Error: Input UOM (" & txtTQ_UOM.Text & ")" & _
                            " is not compatible with the PPQ Packing (" & txtA2_PPQPacking.Text & ")" & _
                            " for Non-Standard Pack item " & m_ProductInfo.ItemNo & vbNewLine & vbNewLine & ".", Me.Text)
                        btnTQ_Add_PreProcessing = -12
                        Exit Function
                    End If

                End If
            End If
        End If

#End Region

#Region "(2) Check Qty Against Outstanding ASN Qty"

        ' Set to -1 before the ASN checks so that each Exit Function in this section returns -1;
        ' only reaching the end sets 0.
        btnTQ_Add_PreProcessing = -1
        If m_ReceiptHeader.ASNFlag = "Y" Then

            ' ASN detail is refreshed before matching when it is marked dirty, so the match works
            ' from current balances; the checks below then read m_ASNLineNo_Matched, treating -3
            ' as no match and 1 as a match.
            If m_ASNLineNo_Matched = -2 Then        'Haven't doing any attempted match of RC Line with ASN Line
                If m_btabDetail_Dirty = True Then
                    D_Refresh_ASN()
                End If
                MatchReceiptASNLine()
            End If

            ' An item with no outstanding ASN line is rejected, and the message lists its flagged
            ' attributes so the user can see which combination failed.
            If m_ASNLineNo_Matched = -3 Then        'So far there's no matching ASNLine
                Sound_Error()
                ErrorMsgBox("Error: Item " & ErrorItemAttributesText() & vbNewLine & vbNewLine & _
                    "is not an outstanding item in ASN " & txtH_ReceiptNo.Text & ".", Me.Text)
                m_ASNLineNo_Matched = -2    'We've to insert new item as fresh line as preserving to be over-receipted item in the ASN is NOT a priority
                Exit Function
            End If

            If m_ASNLineNo_Matched = 1 Then
                ' The excess check applies only when the client forbids excess receipt and the
                ' entry is in the ASN line's UOM; otherwise no qty limit is enforced here.
                If m_ClientInfo.ReceiptAllowExcessReceiptFlag = "N" Then       'If not allow excess receipt

                    'Allow to scan a SKU in a different UOM than the ASN UOM
                    If m_ReceiptASNLine.UOM = txtTQ_UOM.Text Then
                        ' Serial-tracked items are limited by the count of serials scanned, not
                        ' the typed qty; with QtyBal 5, scanning 6 serials is rejected, and with
                        ' no serials processed nothing is checked.
                        If m_ProductInfo.SerialNoFlag <> "N" Then

                            If m_SerialsProcessed > 0 Then
                                If m_ReceiptASNLine.QtyBal < m_SerialsProcessed Then
                                    Sound_Error()
                                    ErrorMsgBox("Error: No of serials scanned (" & m_SerialsProcessed & _
                                        ") exceed outstanding qty (" & m_ReceiptASNLine.QtyBal & ").", Me.Text)
                                    Exit Function
                                End If
                            End If

                        Else    'If the item has no serials then check the qty entered by user

                            ' Example: with QtyBal 10, entering 12 is rejected while 10 passes.
                            If m_ReceiptASNLine.QtyBal < Val(txtTQ_Qty.Text) Then
                                Sound_Error()
                                ErrorMsgBox("Error: Qty entered (" & txtTQ_Qty.Text & _
                                    ") exceed outstanding qty (" & m_ReceiptASNLine.QtyBal & ").", Me.Text)
                                Exit Function
                            End If

                        End If
                    End If

                End If
            End If
        End If

#End Region

        btnTQ_Add_PreProcessing = 0  'If everything looks good, return 0

    End Function

    ''' <summary>
    ''' Builds an item description such as "ABC (Lot:L1|Size:M)" for error messages, listing only
    ''' the attributes whose product flag is "Y", each taken from its textbox.
    ''' </summary>
    Private Function ErrorItemAttributesText() As String

        Dim l_sb As New System.Text.StringBuilder

        If m_ProductInfo.LotNoFlag = "Y" Then l_sb.Append("Lot:" & txtA1_LotNo.Text & "|")
        If m_ProductInfo.BatchNoFlag = "Y" Then l_sb.Append("Batch:" & txtA1_BatchNo.Text & "|")
        If m_ProductInfo.ItemSizeFlag = "Y" Then l_sb.Append("Size:" & txtA1_ItemSize.Text & "|")
        If m_ProductInfo.ItemColorFlag = "Y" Then l_sb.Append("Color:" & txtA1_ItemColor.Text & "|")
        If m_ProductInfo.ItemClassFlag = "Y" Then l_sb.Append("Class:" & txtA1_ItemClass.Text & "|")
        If m_ProductInfo.ExpiryDateFlag = "Y" Then l_sb.Append("Expiry:" & txtA1_ExpiryDate.Text & "|")
        If m_ProductInfo.MfgDateFlag = "Y" Then l_sb.Append("Mfg:" & txtA1_MfgDate.Text & "|")
        If m_ProductInfo.SupplierFlag = "Y" Then l_sb.Append("Supplier:" & txtA2_Supplier.Text & "|")
        If m_ProductInfo.OwnerFlag = "Y" Then l_sb.Append("Owner:" & txtA2_Owner.Text & "|")
        If m_ProductInfo.CountryOriginFlag = "Y" Then l_sb.Append("Country:" & txtA1_CountryOrigin.Text & "|")

        ' The trailing pipe is removed and the parentheses are added only when at least one
        ' attribute was appended, so an item with no flagged attributes shows just its item
        ' number.
        If l_sb.Length > 0 Then
            l_sb.Remove(l_sb.Length - 1, 1)
            l_sb.Append(")")
            l_sb.Insert(0, " (")
        End If

        l_sb.Insert(0, m_ProductInfo.ItemNo)

        ErrorItemAttributesText = l_sb.ToString

    End Function

    ''' <summary>
    ''' Only the Enter key acts; every other key leaves the box unchanged.
    ''' </summary>
    Private Sub txtTQ_Qty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Qty.KeyUp

        Dim l_intRetVal As Integer
        Dim l_strInput As String
        l_intRetVal = 0
        l_strInput = ""

        If e.KeyCode <> Keys.Enter Then
        Else
            ProcessText2(txtTQ_Qty)
            ' The text is captured after ProcessText2 but before DI_ProcessQtyText, so error
            ' messages quote what was entered rather than the parsed value.
            l_strInput = txtTQ_Qty.Text

            l_intRetVal = DI_ProcessQtyText(txtTQ_Qty, m_ClientInfo.DataIdentifier.DI_Qty, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode)

            If l_intRetVal <> 0 Then
                Sound_Error()
                ' A result of -1 means the data identifier prefix is missing and the text is kept
                ' so it can be corrected; any other non-zero result clears the box as not numeric.
                If l_intRetVal = -1 Then
                    ErrorMsgBox("""" & l_strInput & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_Qty & """!", Me.Text)
                Else
                    ErrorMsgBox("""" & l_strInput & """ does not contain a valid numeric value!", Me.Text)
                    txtTQ_Qty.Text = ""
                End If
                SetFocusTextbox(txtTQ_Qty, False)
                Exit Sub
            Else
                ' An empty qty after processing does nothing, so pressing Enter on a blank box
                ' neither shows an error nor adds anything.
                If txtTQ_Qty.Text = "" Then Exit Sub

                l_intRetVal = btnTQ_Add_PreProcessing(txtTQ_ItemNo)

                If l_intRetVal <> 0 Then Exit Sub

                ' Reached only when every pre-processing check returned 0.
                AddItemToPallet()

            End If
        End If
    End Sub

    Private Sub txtTQ_Qty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTQ_Qty.LostFocus

    End Sub

    Private Sub txtT_Qty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTQ_Qty.TextChanged

    End Sub


    ''' <summary>
    ''' Back does not overwrite m_PreviousTabControlPage, so pressing it again keeps returning to
    ''' the same recorded page.
    ''' </summary>
    Private Sub btnA_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA3a_Back.Click, btnA4_Back.Click, btnA3_Back.Click, btnTQ_Back.Click, btnA2_Back.Click, btnA1_Back.Click

        SwitchTabPage(m_PreviousTabControlPage, True)

    End Sub

    Private Sub btnA1_Header_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_Header.Click, btnA2_Header.Click, btnA3_Header.Click, btnTQ_Header.Click, btnA4_Header.Click, btnA3a_Header.Click

        ' The current page is recorded before switching so Back can return to it; page 0 is the
        ' header tab.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(0, True)

    End Sub

    Private Sub btnA1_Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_Details.Click, btnA2_Details.Click, btnTQ_Details.Click, btnA3_Details.Click, btnA4_Details.Click, btnA3a_Details.Click

        ' Same pattern as the header button, switching to page 1.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(1, True)

    End Sub

    Private Sub btnA1_Trx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_Trx.Click, btnA2_Trx.Click, btnA3_Trx.Click, btnA4_Trx.Click, btnA3a_Trx.Click

        ' Same pattern, switching to page 2.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(2, True)

    End Sub


    Private Sub btnTQ_Attr_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Attr.Click

        ' Same pattern, switching to page 3.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(3, True)

    End Sub

#End Region

#Region " Custom Functions "

    Private Sub btnH_SaveReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_SaveReceipt.Click

        SaveReceiptHeader()

    End Sub

    ''' <summary>
    ''' Checks run in order: client, receipt no, stocktake, new-receipt rules, then doc ref. Each
    ''' failure moves to the header tab and focuses the field at fault. On success the function
    ''' value is never assigned, so it returns the Integer default 0.
    ''' </summary>
    Private Function SaveReceiptHeader() As Integer

        Dim l_intErrorNo As Integer
        Dim l_clsReceiptHeader As clsReceiptHeader

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_Client, False)
            SaveReceiptHeader = -1
            Exit Function
        End If

        If txtH_ReceiptNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Receipt No must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_ReceiptNo, False)
            SaveReceiptHeader = -2
            Exit Function
        End If

        'If it's Stocktake, no new receipt nor incomplete stocktake must be undertaken!
        If m_ClientInfo.StkcountStocktakeFlag = "Y" Then
            Sound_Error()
            ErrorMsgBox(m_ClientInfo.Client & " is currently doing a STOCKTAKE evercise. No receiving is allowed.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_ReceiptNo, False)
            SaveReceiptHeader = -7
            Exit Function
        End If

        l_clsReceiptHeader = New clsReceiptHeader(txtH_Client.Text, txtH_ReceiptNo.Text)

        ' An empty Status from the loaded header is treated as a receipt that does not exist yet,
        ' so the blind-receipt and uniqueness rules apply only to new receipts.
        If l_clsReceiptHeader.Status = "" Then  'If a new receipt

            If m_ClientInfo.ReceiptAllowBlindReceiptFlag = "N" Then     'If not allow blind receipt and it's NOT a return type then give the error.
                ' When blind receipts are not allowed, only the RETURNS type may still be created
                ' from the RF.
                If cboH_ReceiptType.Text <> "RETURNS" Then
                    Sound_Error()
                    ErrorMsgBox("Blind Receipts of " & cboH_ReceiptType.Text & " type cannot be created from the RF for " & m_ClientInfo.Client & " client.", Me.Text)

                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(0, True)
                    SetFocusTextbox(txtH_ReceiptNo, False)
                    SaveReceiptHeader = -3
                    Exit Function
                End If
            End If

            ' Doc ref defaults to the receipt no for new receipts, so the blank check below can
            ' only fail for an existing receipt.
            If txtH_DocRefNo.Text = "" Then txtH_DocRefNo.Text = txtH_ReceiptNo.Text
            If m_ClientInfo.ReferenceFlag = "Y" Then
                ' A count above zero means the doc ref is already used for this client under the
                ' "RC" type.
                If SP_RF3_CHECK_UNIQUE_DOC_REF_NO(txtH_Client.Text, "RC", txtH_DocRefNo.Text) > 0 Then
                    Sound_Error()
                    ErrorMsgBox("Doc Ref No must be unique.", Me.Text)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(0, True)
                    SetFocusTextbox(txtH_DocRefNo, False)
                    SaveReceiptHeader = -4
                    Exit Function
                End If
            End If

        End If

        If txtH_DocRefNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Doc Ref No must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_DocRefNo, False)
            SaveReceiptHeader = -3
            Exit Function
        End If

        ' A non-zero save result is returned to the caller as is; on 0 the receipt record is
        ' reloaded instead.
        l_intErrorNo = RF3_RECEIPT_SAVE_RECEIPT_MASTER()

        If l_intErrorNo <> 0 Then     'If got error, debug here.
            SaveReceiptHeader = l_intErrorNo
        Else  'If no error then carry on.
            GetReceiptRecord()
        End If
    End Function

    ''' <summary>
    ''' Clears the captions of tab pages at index 20 and above; the counter starts at -1 so the
    ''' first page counts as 0, and with 22 pages only pages 20 and 21 lose their text.
    ''' </summary>
    Private Sub InitTabCaptions()

        Dim l_intTabCount As Integer
        Dim oTabPage As System.Windows.Forms.TabPage

        l_intTabCount = -1

        For Each oTabPage In TabControl1.TabPages
            l_intTabCount = l_intTabCount + 1
            If l_intTabCount > 19 Then oTabPage.Text = ""
        Next

    End Sub

    Private Sub txtT_Grade_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTHB_Grade.KeyUp, txtTQ_Grade.KeyUp
        Dim l_strInput As String

        ' The text is read before ProcessText2 runs, so the grade lookup uses the text as entered.
        l_strInput = CType(sender, System.Windows.Forms.TextBox).Text

        If e.KeyCode <> Keys.Enter Then
        Else
            ProcessText2(CType(sender, WMS_RF3_ControlLibrary.CSTextBox))

            ' An empty grade is accepted; an unknown grade is cleared and the box refocused for
            ' another try.
            If l_strInput <> "" Then

                If Not clsGradeList.GradeList.ContainsKey(l_strInput) Then
                    Sound_Error()
                    ErrorMsgBox(l_strInput & " is an invalid grade.", Me.Text)
                    CType(sender, System.Windows.Forms.TextBox).Text = ""
                    CType(sender, System.Windows.Forms.TextBox).Focus()
                Else

                End If

            End If
        End If

    End Sub

    Private Sub txtT_Grade_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTQ_Grade.LostFocus

    End Sub

    ''' <summary>
    ''' Focuses the box and returns -1 only when it is enabled and empty; a disabled box counts as
    ''' filled.
    ''' </summary>
    Private Function FocusUnfilledAttribute(ByRef InTextbox As System.Windows.Forms.TextBox) As Integer

        If InTextbox.Enabled = True And InTextbox.Text = "" Then
            InTextbox.Focus()
            FocusUnfilledAttribute = -1
        Else
            FocusUnfilledAttribute = 0
        End If
    End Function

    ''' <summary>
    ''' Same test as FocusUnfilledAttribute but without moving focus.
    ''' </summary>
    Private Function CheckUnfilledAttribute(ByRef InTextbox As System.Windows.Forms.TextBox) As Integer
        If InTextbox.Enabled = True And InTextbox.Text = "" Then
            CheckUnfilledAttribute = -1
        Else
            CheckUnfilledAttribute = 0
        End If
    End Function

    ''' <summary>
    ''' Returns -1 at the first enabled, empty attribute on the first attribute tab; the custom lot
    ''' no is required only when the bonded checkbox is ticked.
    ''' </summary>
    Private Function CheckFocusTabAttribute1(ByRef InBondedStatus_CHECKBOX As System.Windows.Forms.CheckBox) As Integer

        If CheckUnfilledAttribute(txtA1_BatchNo) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA1_LotNo) < 0 Then Return -1

        If CheckUnfilledAttribute(txtA1_ExpiryDate) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA1_MfgDate) < 0 Then Return -1

        If CheckUnfilledAttribute(txtA1_ItemSize) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA1_ItemColor) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA1_ItemClass) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA1_CountryOrigin) < 0 Then Return -1

        If InBondedStatus_CHECKBOX.Checked = True Then
            If CheckUnfilledAttribute(txtA1_CustomLotNo) < 0 Then Return -1
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Same first-empty test for the second attribute tab, covering the measurements, PPQ packing
    ''' and qty, supplier and owner.
    ''' </summary>
    Private Function CheckFocusTabAttribute2() As Integer

        If CheckUnfilledAttribute(txtA2_CatchWeight) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA2_ItemHeight) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA2_ItemWidth) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA2_ItemDepth) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA2_ItemWeight) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA2_PPQPacking) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA2_PPQQty) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA2_Supplier) < 0 Then Return -1
        If CheckUnfilledAttribute(txtA2_Owner) < 0 Then Return -1

        Return 0    'If the program reaches here then return 0

    End Function

#End Region

End Class
