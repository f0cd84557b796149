' Handles keyboard and click events for the receiving form's entry fields and settings. Each
' scanned textbox reacts only to Enter: ProcessText2 runs first, and carton, serial and item
' fields are then checked against the client's data identifier, with a failure sounding an error,
' showing a message and returning focus to the field. The PPQ item-number path goes further: it
' verifies check digits, parses GS1-128 data, resolves the scan as a product or a SKU, fills
' attributes from the ASN or SKU record and moves focus to PPQ packing. These handlers read and
' update shared form state in m_ProductInfo, m_SKUInfo, m_ClientInfo and m_ReceiptHeader. Posting
' first needs a pallet number and listed lines, and the processing function works out the next
' detail line and a record number.
Imports WMS_RF3_Configuration

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Controls Processing"

    ''' <summary>
    ''' Acts only when Enter is released, so other key releases do nothing. ProcessText2 then
    ''' handles the field's text, and the plain KeyUp handlers below follow the same pattern.
    ''' </summary>
    Private Sub txtS2_RcCheckinStation_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtS2_RcCheckinStation.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtS2_RcCheckinStation)
    End Sub

    Private Sub txtP_PONo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtP_PONo.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtP_PONo)
    End Sub

    Private Sub txtP_Grade_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtP_Grade.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtP_Grade)
    End Sub

    Private Sub txtP_BatchNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtP_BatchNo.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtP_BatchNo)
    End Sub

    Private Sub txtP_LotNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtP_LotNo.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtP_LotNo)
    End Sub

    Private Sub txtP_ItemNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtP_ItemNo.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtP_ItemNo)
    End Sub

    Private Sub txtPL_PONo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPL_PONo.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtPL_PONo)
    End Sub

    ''' <summary>
    ''' After ProcessText2, DI_ProcessText checks the carton number against the client's carton data
    ''' identifier, passing DIEnabledFlag. A False result sounds an error, quotes the text and the
    ''' required prefix, and puts focus back on the field.
    ''' </summary>
    Private Sub txtTSK_CartonNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_CartonNo.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Esc Codes
        ProcessText2(txtTSK_CartonNo)

        ' Data Identifier Processing
        If DI_ProcessText(txtTSK_CartonNo, m_ClientInfo.DataIdentifier.DI_CartonNo, m_ClientInfo.DIEnabledFlag) = False Then
            Sound_Error()
            ErrorMsgBox("""" & txtTSK_CartonNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_CartonNo & """!", Me.Text)
            SetFocusTextbox(txtTSK_CartonNo, False)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Applies the same carton data identifier check to this carton field.
    ''' </summary>
    Private Sub txtTS_CartonNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTS_CartonNo.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Esc Codes
        ProcessText2(txtTS_CartonNo)

        ' Data Identifier Processing
        If DI_ProcessText(txtTS_CartonNo, m_ClientInfo.DataIdentifier.DI_CartonNo, m_ClientInfo.DIEnabledFlag) = False Then
            Sound_Error()
            ErrorMsgBox("""" & txtTS_CartonNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_CartonNo & """!", Me.Text)
            SetFocusTextbox(txtTS_CartonNo, False)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Checks against the item data identifier rather than the carton one, with the same error
    ''' handling.
    ''' </summary>
    Private Sub txtTHB_ItemNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTHB_ItemNo.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Esc Codes
        ProcessText2(txtTHB_ItemNo)

        ' Data Identifier Processing
        If DI_ProcessText(txtTHB_ItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag) = False Then
            Sound_Error()
            ErrorMsgBox("""" & txtTHB_ItemNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
            SetFocusTextbox(txtTHB_ItemNo, False)
            Exit Sub
        End If
    End Sub

    Private Sub txtTHB_UOM_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTHB_UOM.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtTHB_UOM)
    End Sub

    ''' <summary>
    ''' Checks the serial number against the serial data identifier, with the same error handling.
    ''' </summary>
    Private Sub txtUS_SerialNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtUS_SerialNo.KeyUp
        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtUS_SerialNo)

        '' Data Identifier Processing
        If DI_ProcessText(txtUS_SerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) = False Then
            Sound_Error()
            ErrorMsgBox("""" & txtUS_SerialNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_SerialNo & """!", Me.Text)
            SetFocusTextbox(txtUS_SerialNo, False)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Stores the clicked button's name in m_LastActiveControlName before opening the PO items
    ''' popup, which is given txtP_ItemNo as its target and is filtered by the header client and PO
    ''' number.
    ''' </summary>
    Private Sub btnP_PONo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnP_PONo.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupPOItems(Me, txtP_ItemNo, txtH_Client.Text, txtH_PONo.Text)
    End Sub

    ''' <summary>
    ''' Opens frmPutaway flagged as called from receiving and fills in the pallet number.
    ''' FindLocation is called before the form is shown and brought to the front.
    ''' </summary>
    Private Sub PutawayPallet(ByVal InPalletNo As String)
        m_frmPutaway = CType(OpenForm("frmPutaway", True), frmPutaway)
        m_frmPutaway.CalledFromReceivingFlag = True
        m_frmPutaway.txtPalletNo.Text = InPalletNo
        m_frmPutaway.FindLocation()
        CType(m_frmPutaway, System.Windows.Forms.Form).Show()
        CType(m_frmPutaway, System.Windows.Forms.Form).BringToFront()
    End Sub

    ''' <summary>
    ''' Overrides any user choice. ASN receipts (ASNFlag "Y") are pinned to index 0 and all others
    ''' to index 1. Assigning the index raises this event again, and that second pass assigns the
    ''' same value.
    ''' </summary>
    Private Sub cboD_ItemDisplayMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboD_ItemDisplayMode.SelectedIndexChanged
        If m_ReceiptHeader.ASNFlag = "Y" Then
            cboD_ItemDisplayMode.SelectedIndex = 0
        Else
            cboD_ItemDisplayMode.SelectedIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Shared by both acknowledge checkboxes. The sender is coloured green-yellow when checked and
    ''' red otherwise.
    ''' </summary>
    Private Sub chkA1_Acknowledge_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA1_Acknowledge.CheckStateChanged, chkA2_Acknowledge.CheckStateChanged
        Dim chk As Windows.Forms.CheckBox = CType(sender, Windows.Forms.CheckBox)
        If chk.Checked = True Then chk.BackColor = Color.GreenYellow Else chk.BackColor = Color.Red

    End Sub

    Private Sub ShowAcknowledgeCheckbox(ByRef InCheckBox As Windows.Forms.CheckBox)
    End Sub

    ''' <summary>
    ''' Maps the checkbox to m_SKUTrxMode: checked defers SKU validation to posting, unchecked
    ''' validates on input. The choice is saved to the user's settings before the label caption is
    ''' refreshed.
    ''' </summary>
    Private Sub chkSET_TrxSKUValidateOnPost_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSET_TrxSKUValidateOnPost.CheckStateChanged
        If chkSET_TrxSKUValidateOnPost.Checked = True Then
            m_SKUTrxMode = SKUTrxModeEnum.ValidateOnPostTrx
        Else
            m_SKUTrxMode = SKUTrxModeEnum.ValidateOnInput
        End If
        ' Update database record setting
        g_UserMiscSettings.SetCheckboxValue(clsMiscSettings.ENUM_CHECKBOXES.RECEIPT_TRX_SKU_DEFER_SKU_VALIDATION_TO_POSTING, chkSET_TrxSKUValidateOnPost.Checked)
        RefreshTrxSKULabelCaption()
    End Sub


    ''' <summary>
    ''' Flips between mode 0 and mode 1, and any value other than 0 becomes 0.
    ''' Refresh_D_ItemDescription then redraws the field.
    ''' </summary>
    Private Sub btnD_DescriptionToggle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD_DescriptionToggle.Click

        If (m_D_ItemDescription_Mode = 0) Then
            m_D_ItemDescription_Mode = 1
        Else
            m_D_ItemDescription_Mode = 0
        End If
        Refresh_D_ItemDescription()
    End Sub


    ''' <summary>
    ''' Mode 0 shows the description text in black, with a red "..." button. Mode 1 shows the
    ''' attributes text in red, with a black "D" button.
    ''' </summary>
    Private Sub Refresh_D_ItemDescription()
        If (m_D_ItemDescription_Mode = 0) Then
            btnD_DescriptionToggle.Text = "..."
            btnD_DescriptionToggle.ForeColor = Drawing.Color.Red
            txtD_ItemDescription.Text = m_D_ItemDescriptionText
            txtD_ItemDescription.ForeColor = Drawing.Color.Black
        Else
            btnD_DescriptionToggle.Text = "D"
            btnD_DescriptionToggle.ForeColor = Drawing.Color.Black
            txtD_ItemDescription.Text = m_D_ItemAttributesText
            txtD_ItemDescription.ForeColor = Drawing.Color.Red
        End If
    End Sub

    ''' <summary>
    ''' The PPQ popup targets txtA2_PPQPacking and is filtered by the header client and the item in
    ''' txtTQ_ItemNo.
    ''' </summary>
    Private Sub btnA2_PPQPacking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA2_PPQPacking.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupProductPPQ(Me, txtA2_PPQPacking, txtH_Client.Text, txtTQ_ItemNo.Text)
    End Sub

    ''' <summary>
    ''' Same popup, filtered by the PPQ-capture item number and filling txtTPC_PPQPacking.
    ''' </summary>
    Private Sub btnTPC_PPQPacking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTPC_PPQPacking.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupProductPPQ(Me, txtTPC_PPQPacking, txtH_Client.Text, txtTPC_ItemNo.Text)
    End Sub
    Private Sub txtTPC_Location_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Resolves a scanned item for PPQ capture. Each failed check sounds an error, shows a message,
    ''' refocuses the field and stops, so later steps only see validated text.
    ''' </summary>
    Private Sub txtTPC_ItemNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Dim retVal As Integer = 0
        Dim retStr As String = ""

        ' FISH-162
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' Esc Codes
        ProcessText2(txtTPC_ItemNo)

        ' Captured before DI_ProcessProductText runs, so error messages quote the text as it stood
        ' before that call.
        retStr = txtTPC_ItemNo.Text

        ' Data Identifier Processing
        retVal = DI_ProcessProductText(Me.txtTPC_ItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)
        ' A result of -1 means the data identifier prefix is missing. Any other nonzero result is
        ' reported as an invalid product item number.
        If retVal <> 0 Then
            Sound_Error()
            If retVal = -1 Then
                ErrorMsgBox("""" & retStr & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
            Else
                ErrorMsgBox("""" & retStr & """ does not contain a valid Product Item Number!", Me.Text)
            End If
            SetFocusTextbox(txtTPC_ItemNo, False)
            Exit Sub
        End If

        ' A blank item number stops here without an error.
        If txtTPC_ItemNo.Text = "" Then Exit Sub

        ' Check digits are verified only for flags "Y" and "T". For example, "T" passes True as
        ' the third argument, while "Y" passes False.
        If m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T" Then
            retStr = txtTPC_ItemNo.Text()
            If clsCheckdigit.VerifyCheckdigit(retStr, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False)) = False Then
                Sound_Error()
                ErrorMsgBox(txtTPC_ItemNo.Text & " Checkdigit Error!", Me.Text)
                txtTPC_ItemNo.Text = ""
                SetFocusTextbox(txtTPC_ItemNo, False)
                Exit Sub
            Else
                ' The text is replaced only when verification left retStr different from the
                ' field.
                If retStr <> txtTPC_ItemNo.Text Then txtTPC_ItemNo.Text = retStr
            End If
        End If

        ' Process GS1-128 data if applicable
        If clsGS1_128.ProcessingEnabled Then
            ' Parses the item text as GS1-128, then lets the parser set the item number field. The
            ' parsed data is used again below for batch, lot and dates.
            clsGS1_128.Parse(txtTPC_ItemNo.Text)
            clsGS1_128.UpdateItemNoTextBox(txtTPC_ItemNo)
        End If

        m_ProductInfo.Client = txtH_Client.Text
        m_ProductInfo.ItemNo = txtTPC_ItemNo.Text
        ' Looks the text up as a product first. If no product matches, it tries the text as a SKU
        ' and, on a match, swaps in that SKU's item number. If neither matches, both keys are
        ' blanked before the error.
        If m_ProductInfo.RecordExists = False Then
            m_SKUInfo.Client = txtH_Client.Text
            m_SKUInfo.SkuNo = txtTPC_ItemNo.Text
            If m_SKUInfo.RecordExists = False Then
                m_ProductInfo.ItemNo = ""
                m_SKUInfo.SkuNo = ""
                Sound_Error()
                ErrorMsgBox("No such Item No defined.", Me.Text)
                SetFocusTextbox(txtTPC_ItemNo, False)
                Exit Sub
            End If
            txtTPC_ItemNo.Text = m_SKUInfo.ItemNo
            m_ProductInfo.ItemNo = m_SKUInfo.ItemNo
        Else
            ' The scan matched a product directly, so the SKU key is blanked.
            m_SKUInfo.SkuNo = ""
        End If

        ' The resolved item number is written back after the clearing call.
        Me.ClearFields_TPC()
        txtTPC_ItemNo.Text = m_ProductInfo.ItemNo

        ' Populate PalletNo and CartonNo from ASN Receipt Detail File if applicable
        If m_ReceiptHeader.ASNFlag = "Y" Then
            ' For ASN receipts, a result of 0 from PopulateFromASN skips the SKU and GS1-128
            ' attribute filling and goes straight to PPQ packing.
            retVal = PopulateFromASN(m_ProductInfo.ItemNo, txtTPC_ItemNo.Name)
            If retVal = 0 Then
                Call SetFocusTextbox(txtTPC_PPQPacking, False)
                Exit Sub
            End If
        End If

        ' Populate SKU Attributes Textboxes
        If m_SKUInfo.RecordExists = True Then
            ' An attribute is copied only when the product enables it with "Y" and the SKU value
            ' is not blank. For example, a SKU colour with ItemColorFlag "N" is ignored.
            If m_ProductInfo.ItemSizeFlag = "Y" And m_SKUInfo.ItemSize <> "" Then txtA1_ItemSize.Text = m_SKUInfo.ItemSize
            If m_ProductInfo.ItemColorFlag = "Y" And m_SKUInfo.ItemColor <> "" Then txtA1_ItemColor.Text = m_SKUInfo.ItemColor
            If m_ProductInfo.ItemClassFlag = "Y" And m_SKUInfo.ItemClass <> "" Then txtA1_ItemClass.Text = m_SKUInfo.ItemClass
            If m_ProductInfo.CountryOriginFlag = "Y" And m_SKUInfo.CountryOrigin <> "" Then txtA1_CountryOrigin.Text = m_SKUInfo.CountryOrigin
        End If

        ' Populate Item No Parse data (ie. GS1-128 Formatted Data) if applicable
        If clsGS1_128.ProcessingEnabled Then
            ' Fills batch, lot and manufacture and expiry dates from the parsed GS1-128 data,
            ' guided by the product's attribute flags.
            clsGS1_128.UpdateAttributeTextboxes(txtA1_BatchNo, m_ProductInfo.BatchNoFlag, txtA1_LotNo, m_ProductInfo.LotNoFlag, txtA1_MfgDate, m_ProductInfo.MfgDateFlag, txtA1_ExpiryDate, m_ProductInfo.ExpiryDateFlag)
        End If

        ' Prompt for "PPQ_PACKING"
        Call SetFocusTextbox(txtTPC_PPQPacking, False)

    End Sub

    Private Sub txtTPC_PPQQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtTPC_CartonNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cboTPC_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Index 1 shows the red scheme. Any other index is reset to 0 with the blue scheme, so for
        ' example an index of 2 becomes 0. Focus then always moves to the carton number.
        Select Case cboTPC_ActionMode.SelectedIndex
            Case 1
                cboTPC_ActionMode.BackColor = Color.Red
                Panel_TPC.BackColor = Color.FromArgb(255, 192, 192)

            Case Else
                If cboTPC_ActionMode.SelectedIndex <> 0 Then cboTPC_ActionMode.SelectedIndex = 0
                cboTPC_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TPC.BackColor = Color.FromArgb(192, 192, 255)
        End Select

        Call SetFocusTextbox(txtTPC_CartonNo, False)
    End Sub


    Private Sub btnTPC_PostTrx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTPC_PostTrx.Click
        ' Posting needs a pallet number. Without one, focus goes to the pallet box. An empty list
        ' returns silently.
        If cboTPC_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboTPC_PalletNo.Focus()
            Exit Sub
        End If

        If lvwTPC_Listview.Items.Count = 0 Then
            ' No records to Post!
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the list is empty. Otherwise it shows the wait cursor before the database
    ''' calls.
    ''' </summary>
    Private Function TPC_PostTrx_Processing() As Integer
        Dim cmd As SqlClient.SqlCommand
        Dim lineNo As Integer
        Dim recNum As Long
        Dim retVal As Integer
        Dim dr As SqlClient.SqlDataReader
        Dim retStr As String

        If lvwTPC_Listview.Items.Count = 0 Then
            ' No records to Post!
            Return 0
        End If

        ShowWaitCursor()

        lineNo = SP_RF3_RECEIPT_GET_LAST_RECEIPT_DETAIL_LINE(txtH_Client.Text, txtH_ReceiptNo.Text)
        lineNo = lineNo + 1

        retStr = ""
        ' Disabled attribute fields pass Nothing, 0 or #1/1/1900# in place of their values, so
        ' only enabled attributes reach SP_RF3A_GET_COMPATIBLE_RECNUM.
        retVal = SP_RF3A_GET_COMPATIBLE_RECNUM(txtH_Client.Text, txtTPC_ItemNo.Text, txtH_ReceiptNo.Text, m_ProductInfo.DefaultGrade, retStr, recNum, _
            IIf(txtA1_LotNo.Enabled, txtA1_LotNo.Text, Nothing), _
            IIf(txtA1_BatchNo.Enabled, txtA1_BatchNo.Text, Nothing), _
            IIf(txtA2_Supplier.Enabled, txtA2_Supplier.Text, Nothing), _
            IIf(txtA2_Owner.Enabled, txtA2_Owner.Text, Nothing), _
            IIf(txtA1_ItemSize.Enabled, txtA1_ItemSize.Text, Nothing), _
            IIf(txtA1_ItemColor.Enabled, txtA1_ItemColor.Text, Nothing), _
            IIf(txtA1_ItemClass.Enabled, txtA1_ItemClass.Text, Nothing), _
            #1/1/1900#, _
            IIf(txtA1_ExpiryDate.Enabled, txtA1_ExpiryDate.DateValue, #1/1/1900#), _
            IIf(txtA1_MfgDate.Enabled, txtA1_MfgDate.DateValue, #1/1/1900#), _
            Nothing, _
            IIf(txtA1_CountryOrigin.Enabled, txtA1_CountryOrigin.Text, Nothing), _
            IIf(txtA2_PPQPacking.Enabled, txtA2_PPQPacking.Text, Nothing), _
            IIf(txtA2_PPQQty.Enabled, txtA2_PPQQty.DecimalValue, 0), _
            IIf(txtA2_CatchWeight.Enabled, txtA2_CatchWeight.DecimalValue, 0), _
            0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
            IIf(txtA2_ItemHeight.Enabled, txtA2_ItemHeight.DecimalValue, 0), _
            IIf(txtA2_ItemWidth.Enabled, txtA2_ItemWidth.DecimalValue, 0), _
            IIf(txtA2_ItemDepth.Enabled, txtA2_ItemDepth.DecimalValue, 0), _
            IIf(txtA2_ItemWeight.Enabled, txtA2_ItemWeight.DecimalValue, 0))
        ' A negative result from the compatibility lookup falls back to a fresh number from
        ' SP_NEXT_REC_NUM.
        If retVal < 0 Then recNum = SP_NEXT_REC_NUM()

        ' A new command is created, the reader is reset to Nothing, and the command is passed to
        ' TestConnection.
        cmd = New SqlClient.SqlCommand()
        dr = Nothing
        TestConnection(cmd)
    End Function
#End Region

End Class
