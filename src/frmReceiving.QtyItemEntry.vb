' Handles the item, grade and unit-of-measure entry steps of the receiving form's quantity tab.
' When Enter is pressed in the item box, the scan is validated and resolved to a product, directly
' or through its SKU, and its attribute fields are filled. On an ASN receipt, a single matching
' ASN line supplies those fields instead. A post-processing step then checks product status, sets
' up serial and ASN matching state, defaults the UOM and moves focus. The grade and UOM handlers
' fill in or pick up the grade and UOM and move the cursor to the next empty field.
Imports WMS_RF3.modUI
Imports WMS_RF3.modUI_EscCode
Imports WMS_RF3.modSound
Imports WMS_RF3.clsGS1_128
Imports WMS_RF3.clsCheckdigit

Partial Public Class frmReceiving

'----------------------------------------------------------------------------------------------------
Private Sub PostProcess_Grade(ByVal InButtonName As String)

    ' Each branch sets the bonded checkbox from the first character of the grade before the empty
    ' check, so an empty grade leaves it unchecked.
    Select Case InButtonName
        Case "btnTQ_Grade"
            ' Only an uppercase leading "B" counts as bonded: "B1" checks the box, "A1" or "b1"
            ' clears it.
            If Mid(txtTQ_Grade.Text, 1, 1) = "B" Then
                chkTQ_BondedStatus.Checked = True
            Else
                chkTQ_BondedStatus.Checked = False
            End If
            ' The custom lot number box is only editable while the item is bonded, and only on the
            ' quantity tab.
            EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)

            If txtTQ_Grade.Text = "" Then
                SetFocusTextbox(txtTQ_Grade)
                Exit Sub
            End If
            ' The form-level Grade is only updated once a non-empty grade has been entered.
            Grade = txtTQ_Grade.Text

            ' Focus moves to the first field still needed: UOM if it is blank, otherwise quantity.
            If txtTQ_UOM.Text = "" Then
                SetFocusTextbox(txtTQ_UOM)
                Exit Sub
            Else
                SetFocusTextbox(txtTQ_Qty)
                Exit Sub
            End If

        ' Same flow for the other tab, except that no custom lot number box is enabled here.
        Case "btnTHB_Grade"
            If Mid(txtTHB_Grade.Text, 1, 1) = "B" Then
                chkTHB_BondedStatus.Checked = True
            Else
                chkTHB_BondedStatus.Checked = False
            End If

            If txtTHB_Grade.Text = "" Then
                SetFocusTextbox(txtTHB_Grade)
                Exit Sub
            End If
            Grade = txtTHB_Grade.Text

            If txtTHB_UOM.Text = "" Then
                SetFocusTextbox(txtTHB_UOM)
                Exit Sub
            Else
                SetFocusTextbox(txtTHB_Qty)
                Exit Sub
            End If

    End Select

End Sub
'----------------------------------------------------------------------------------------------------
Private Sub btnT_UOM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTHB_UOM.Click, btnTQ_UOM.Click
    ' Records which button opened the popup so later handlers can tell which tab's UOM box was
    ' being filled.
    m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

    ' The UOM list comes from the header client and the item number on the same tab as the button.
    Select Case m_LastActiveControlName
        Case "btnTQ_UOM" : g_frmPopup.PopupItemUOM(Me, txtTQ_UOM, txtH_Client.Text, txtTQ_ItemNo.Text)
        Case "btnTHB_UOM" : g_frmPopup.PopupItemUOM(Me, txtTHB_UOM, txtH_Client.Text, txtTHB_ItemNo.Text)
    End Select
End Sub
'----------------------------------------------------------------------------------------------------
Private Sub txtTQ_ItemNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTQ_ItemNo.TextChanged

End Sub
'----------------------------------------------------------------------------------------------------
Private Sub txtTQ_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_ItemNo.KeyUp
    Dim intRtn As Integer
    Dim CheckString As String


    intRtn = 0
    CheckString = ""
    ' Only Enter triggers validation; other keys leave the text as typed.
    If e.KeyCode <> Keys.Enter Then Exit Sub

    ProcessText2(txtTQ_ItemNo)
    ' Keeps the scan as entered so error messages show the raw input even if it is rewritten
    ' below.
    CheckString = txtTQ_ItemNo.Text
    intRtn = DI_ProcessProductText(txtTQ_ItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_clientinfo.CustomisationCode, m_ClientInfo.Client)

    ' -1 means the data identifier prefix was missing; any other non-zero result means no item
    ' number could be taken from the scan.
    Select Case intRtn
        Case -1 : Sound_Error() : ErrorMsgBox("""" & CheckString & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text) : SetFocusTextbox(txtTQ_ItemNo) : Exit Sub

        Case Is <> 0 : Sound_Error() : ErrorMsgBox("""" & CheckString & """ does not contain a valid Product Item Number!", Me.Text) : SetFocusTextbox(txtTQ_ItemNo) : Exit Sub

    End Select

    ' An empty result, for example after the prefix was stripped from a scan holding nothing else,
    ' ends quietly without an error.
    If txtTQ_ItemNo.Text = "" Then Exit Sub

    ' Check digits are verified only when the client flag is "Y" or "T"; "T" passes True as the
    ' third argument.
    If m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T" Then
        Dim strTempItem As String = txtTQ_ItemNo.Text

        If clsCheckdigit.VerifyCheckdigit(strTempItem, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False)) = False Then
            Sound_Error()
            ErrorMsgBox(txtTQ_ItemNo.Text & " Checkdigit Error!", Me.Text)
            txtTQ_ItemNo.Text = ""
            SetFocusTextbox(txtTQ_ItemNo)
            Exit Sub
        Else
            ' If the verified value differs from the box, the box takes the verified form.
            If strTempItem <> txtTQ_ItemNo.Text Then
                txtTQ_ItemNo.Text = strTempItem
            End If
        End If
    End If

    ' When processing is enabled, the scan is parsed and the item box is updated from it before
    ' the lookup.
    If ProcessingEnabled = True Then
        Parse(txtTQ_ItemNo.Text)
        UpdateItemNoTextBox(txtTQ_ItemNo)
    End If

    ' Sets the lookup keys for the product lookup; RecordExists is then tested against this client
    ' and item.
    m_ProductInfo.Client = txtH_Client.Text
    m_ProductInfo.ItemNo = txtTQ_ItemNo.Text

    ' A value that is not a product item number is tried as a SKU; on a match the box is replaced
    ' by that SKU's item number.
    If m_ProductInfo.RecordExists = False Then
        m_SKUInfo.Client = txtH_Client.Text
        m_SKUInfo.SkuNo = txtTQ_ItemNo.Text
        If m_SKUInfo.RecordExists = False Then
            ' Clears both keys so stale product or SKU data is not used after a failed lookup.
            m_ProductInfo.ItemNo = ""
            m_SKUInfo.SkuNo = ""
            Sound_Error()
            ErrorMsgBox("No such Item No defined.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo)
            Exit Sub
        Else
            txtTQ_ItemNo.Text = m_SKUInfo.ItemNo
            m_ProductInfo.ItemNo = m_SKUInfo.ItemNo
        End If
    Else
        ' Re-keys the SKU lookup only when it differs, so a product match still has SKU data for
        ' the attribute defaults below.
        If m_SKUInfo.SkuNo <> txtTQ_ItemNo.Text Then
            m_SKUInfo.Client = txtH_Client.Text
            m_SKUInfo.SkuNo = txtTQ_ItemNo.Text
        End If
    End If

    ClearFields_TQ()

    ' Writes the resolved item number back after the tab's fields are cleared.
    txtTQ_ItemNo.Text = m_ProductInfo.ItemNo

    If m_ReceiptHeader.ASNFlag = "Y" Then
        intRtn = PopulateFromASN(m_ProductInfo.ItemNo, txtTQ_ItemNo.Name)

        ' A unique ASN match has already filled the attributes, so the SKU and parsed defaults are
        ' skipped; -1 or 1 falls through.
        If intRtn = 0 Then GoTo SKIP_FIELDS
    End If

    If m_SKUInfo.RecordExists Then
        ' SKU attributes are copied only when the product tracks that attribute and the SKU has a
        ' value for it.
        If m_ProductInfo.ItemSizeFlag = "Y" And m_skuinfo.ItemSize <> "" Then
            txtA1_ItemSize.Text = m_SKUInfo.ItemSize
        End If

        If m_ProductInfo.ItemColorFlag = "Y" And m_skuinfo.ItemColor <> "" Then
            txtA1_ItemColor.Text = m_SKUInfo.ItemColor
        End If

        If m_ProductInfo.ItemClassFlag = "Y" And m_skuinfo.ItemClass <> "" Then
            txtA1_ItemClass.Text = m_SKUInfo.ItemClass
        End If

        If m_ProductInfo.CountryOriginFlag = "Y" And m_skuinfo.CountryOrigin <> "" Then
            txtA1_CountryOrigin.Text = m_SKUInfo.CountryOrigin
        End If
    End If

    If ProcessingEnabled = True Then
        UpdateAttributeTextboxes(txtA1_BatchNo, m_ProductInfo.BatchNoFlag, txtA1_LotNo, m_ProductInfo.LotNoFlag, txtA1_MfgDate, m_ProductInfo.MfgDateFlag, txtA1_ExpiryDate, m_ProductInfo.ExpiryDateFlag)
    End If

SKIP_FIELDS:
    ' Runs on both paths: status check, serial and UOM set-up, then readiness for the add step.
    txtTQ_ItemNo_PostProcessing()
    btnTQ_Add_PreProcessing(txtTQ_ItemNo)

End Sub
'---------------------------------------------------------------------------------------------------
Private Function PopulateFromASN(ByVal ItemNo As String, ByVal TrxSource As String) As Integer
    Dim intRowCounter As Integer = 0
    Dim intCurrentRow As Integer = -1
    Dim intLineIndex As Integer = -1

    PopulateFromASN = -1
    intRowCounter = 0
    intCurrentRow = -1
    intLineIndex = -1

    ' Only "N" exits early; any other flag value goes on to scan the lines.
    If m_ReceiptHeader.ASNFlag = "N" Then Exit Function

    ' Column 1 holds the item number; intCurrentRow is the zero-based row. With matches on rows 0
    ' and 3, the counter reaches 2 at row 3 and the result is 1.
    For Each LI As ListViewItem In lvwD_Listview.Items
        intCurrentRow = intCurrentRow + 1

        If LI.SubItems(1).Text <> ItemNo Then
            Continue For
        End If

        intRowCounter = intRowCounter + 1

        If intRowCounter >= 2 Then
            PopulateFromASN = 1
            Exit For
        End If

        intLineIndex = intCurrentRow

    Next

    ' With more than one matching line, the fields are left untouched.
    If PopulateFromASN = 1 Then Exit Function

    If intLineIndex < 0 Then
        PopulateFromASN = -1
        Exit Function
    End If

    With lvwD_Listview.Items.Item(intLineIndex)

        ' When the item came from the other tab, its number is copied into this tab's item box as
        ' well; grade comes from column 6.
        Select Case TrxSource
            Case "txtTQ_ItemNo"
                txtTQ_ItemDescription.Text = m_ProductInfo.ItemDescription
                txtTQ_Grade.Text = CType(lvwD_Listview.Items.Item(intLineIndex), System.Windows.Forms.ListViewItem).SubItems(6).Text

            Case "txtTPC_ItemNo"
                txtTQ_ItemNo.Text = txtTPC_ItemNo.Text
                txtTQ_ItemDescription.Text = m_ProductInfo.ItemDescription
                txtTQ_Grade.Text = CType(lvwD_Listview.Items.Item(intLineIndex), System.Windows.Forms.ListViewItem).SubItems(6).Text

        End Select

        ' IIf evaluates both branches, so each column is read even when its flag is not "Y"; a
        ' disabled attribute is blanked rather than left as it was.
        txtA1_LotNo.Text = IIf(m_ProductInfo.LotNoFlag = "Y", .SubItems(7).Text, "")
        txtA1_BatchNo.Text = IIf(m_ProductInfo.BatchNoFlag = "Y", .SubItems(8).Text, "")
        txtA1_ItemSize.Text = IIf(m_ProductInfo.ItemSizeFlag = "Y", .SubItems(10).Text, "")
        txtA1_ItemColor.Text = IIf(m_ProductInfo.ItemColorFlag = "Y", .SubItems(11).Text, "")
        txtA1_ItemClass.Text = IIf(m_ProductInfo.ItemClassFlag = "Y", .SubItems(12).Text, "")
        txtA1_ExpiryDate.Text = IIf(m_ProductInfo.ExpiryDateFlag = "Y", .SubItems(D_LV_EXPIRY_DATE).Text, "")
        txtA1_MfgDate.Text = IIf(m_ProductInfo.MfgDateFlag = "Y", .SubItems(D_LV_MFG_DATE).Text, "")
        txtA2_Supplier.Text = IIf(m_ProductInfo.SupplierFlag = "Y", .SubItems(13).Text, "")
        txtA2_Owner.Text = IIf(m_ProductInfo.OwnerFlag = "Y", .SubItems(14).Text, "")
        txtA1_CountryOrigin.Text = IIf(m_ProductInfo.CountryOriginFlag = "Y", .SubItems(15).Text, "")

        ' With Keep Values unchecked, every UDF is overwritten, including with blanks; with it
        ' checked, ASN values only fill boxes that are still empty.
        If Me.chkA3_KeepValues.Checked = False Then
            txtA3_UDF1.Text = .SubItems(19).Text
            txtA3_UDF2.Text = .SubItems(D_LV_UDF2).Text
            txtA3_UDF3.Text = .SubItems(D_LV_UDF3).Text
            txtA3_UDF4.Text = .SubItems(D_LV_UDF4).Text
            txtA3_UDF5.Text = .SubItems(D_LV_UDF5).Text
        Else
            Dim strValue As String = .SubItems(19).Text

            If txtA3_UDF1.Text = "" And strValue <> "" Then txtA3_UDF1.Text = strValue

            strValue = .SubItems(D_LV_UDF2).Text

            If txtA3_UDF2.Text = "" And strValue <> "" Then txtA3_UDF2.Text = strValue

            strValue = .SubItems(D_LV_UDF3).Text

            If txtA3_UDF3.Text = "" And strValue <> "" Then txtA3_UDF3.Text = strValue

            strValue = .SubItems(D_LV_UDF4).Text

            If txtA3_UDF4.Text = "" And strValue <> "" Then txtA3_UDF4.Text = strValue

            strValue = .SubItems(D_LV_UDF5).Text

            If txtA3_UDF5.Text = "" And strValue <> "" Then txtA3_UDF5.Text = strValue

        End If

        ' Same rule for the second UDF group, controlled by its own Keep Values box.
        If Me.chkA3a_KeepValues.Checked = False Then
            txtA3a_UDF6.Text = .SubItems(D_LV_UDF6).Text
            txtA3a_UDF7.Text = .SubItems(D_LV_UDF7).Text
            txtA3a_UDF8.Text = .SubItems(D_LV_UDF8).Text
            txtA3a_UDF9.Text = .SubItems(D_LV_UDF9).Text
            txtA3a_UDF10.Text = .SubItems(D_LV_UDF10).Text
        Else
            Dim strValue As String = .SubItems(D_LV_UDF6).Text

            If txtA3a_UDF6.Text = "" And strValue <> "" Then txtA3a_UDF6.Text = strValue

            strValue = .SubItems(D_LV_UDF7).Text

            If txtA3a_UDF7.Text = "" And strValue <> "" Then txtA3a_UDF7.Text = strValue

            strValue = .SubItems(D_LV_UDF8).Text

            If txtA3a_UDF8.Text = "" And strValue <> "" Then txtA3a_UDF8.Text = strValue

            strValue = .SubItems(D_LV_UDF9).Text

            If txtA3a_UDF9.Text = "" And strValue <> "" Then txtA3a_UDF9.Text = strValue

            strValue = .SubItems(D_LV_UDF10).Text

            If txtA3a_UDF10.Text = "" And strValue <> "" Then txtA3a_UDF10.Text = strValue
        End If


        txtA4_LineRemark.Text = .SubItems(18).Text

        ' Both known sources load ASN quantity and UOM from columns 4 and 5, and the UOM box is
        ' preset to the ASN UOM; any other source leaves them unchanged.
        Select Case TrxSource
            Case "txtTQ_ItemNo" : txtTQ_ASNQty.Text = .SubItems(4).Text : lblTQ_ASNUOM.Text = .SubItems(5).Text : txtTQ_UOM.Text = .SubItems(5).Text
            Case "txtTPC_ItemNo" : txtTQ_ASNQty.Text = .SubItems(4).Text : lblTQ_ASNUOM.Text = .SubItems(5).Text : txtTQ_UOM.Text = .SubItems(5).Text
        End Select

    End With

    PopulateFromASN = 0

End Function
'---------------------------------------------------------------------------------------------------
Private Sub txtTQ_ItemNo_PostProcessing()
    Dim intRtn As Integer

    ' Only products with status exactly "ACTIVE" can be received. g_FocusControl is set with each
    ' focus change so the chosen field can be focused again later.
    If m_ProductInfo.Status <> "ACTIVE" Then
        Sound_Error()
        ErrorMsgBox("Error: Item " & txtTQ_ItemNo.Text & " is not an ACTIVE product.", Me.Text)
        SetFocusTextbox(txtTQ_ItemNo)
        g_FocusControl = txtTQ_ItemNo
        Exit Sub
    End If

    EnableTextBoxesFromProductAttr(txtTQ_ItemNo)

    ' And binds tighter than Or, so this reads Y, or T, or (R and a RETURNS receipt); such items
    ' get -2, all others -1.
    If m_ProductInfo.SerialNoFlag = "Y" Or m_ProductInfo.SerialNoFlag = "T" Or m_ProductInfo.SerialNoFlag = "R" And m_ReceiptHeader.ReceiptType = "RETURNS" Then
        m_SerialsProcessed = -2
    Else
        m_SerialsProcessed = -1
    End If


    ' A blank UOM, or one not in the product's UOM list, falls back to the product's lowest UOM.
    If txtTQ_UOM.Text = "" Then
        txtTQ_UOM.Text = m_ProductInfo.LowestUOM
    Else
        If m_ProductInfo.UOMListIndexOf(txtTQ_UOM.Text) < 0 Then
            txtTQ_UOM.Text = m_ProductInfo.LowestUOM
        End If
    End If

    ' An ASN receipt starts at -2 and any other at -1.
    If m_ReceiptHeader.ASNFlag = "Y" Then
        m_ASNLineNo_Matched = -2
    Else
        m_ASNLineNo_Matched = -1
    End If

    ' A negative result from the tab check stops here and skips the focus moves below.
    intRtn = PostProcess_tabTrx(chkTQ_BondedStatus)
    If intRtn < 0 Then Exit Sub

    ' Focus goes to the first field still blank, in the order grade, then UOM; otherwise it goes
    ' to quantity.
    If txtTQ_Grade.Text = "" Then
        SetFocusTextbox(txtTQ_Grade)
        g_FocusControl = txtTQ_Grade
        Exit Sub
    End If

    If txtTQ_UOM.Text = "" Then
        SetFocusTextbox(txtTQ_UOM)
        g_FocusControl = txtTQ_UOM
    Else
        SetFocusTextbox(txtTQ_Qty)
        g_FocusControl = txtTQ_Qty
    End If

End Sub
'---------------------------------------------------------------------------------------------------
Private Sub txtTPC_ItemNo_PostProcessing()
    ' Same active-status check for the other tab's item box, followed by enabling that tab's
    ' attribute boxes.
    If m_ProductInfo.Status <> "ACTIVE" Then
        Sound_Error()
        ErrorMsgBox("Error: Item " & txtTPC_ItemNo.Text & " is not an ACTIVE product.", Me.Text)
        SetFocusTextbox(txtTPC_ItemNo)
        g_FocusControl = txtTPC_ItemNo
        Exit Sub
    End If

    EnableTextBoxesFromProductAttr(txtTPC_ItemNo)

End Sub
'---------------------------------------------------------------------------------------------------
End Class
