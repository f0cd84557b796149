' Sets up the receiving screen's item fields from the product attributes held in m_ProductInfo
' once an item number has been entered. EnableTextBoxesFromProductAttr keeps m_ProductInfo pointed
' at the current client and item, fills the description and grade fields for the calling item
' textbox, and enables each attribute field whose flag is "Y". It also shows the acknowledge
' checkbox for each group that has an enabled field, warns when the item is undefined or not
' ACTIVE, and sets the serial-number mode of the quantity field. The Add button handler runs a
' preprocessing check before AddItemToPallet.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.clsUtility

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Global variables "
#End Region

#Region " Designer code "
#End Region

#Region " Properties "
#End Region

#Region " Private Subs and Functions "
    ' Based on item number entered by the user, enable appropriate textboxes and set
    ' text box max lengths appropriately
    Private Sub EnableTextBoxesFromProductAttr(ByRef InItemNo_TEXTBOX As System.Windows.Forms.TextBox)
        ' The caller textbox's name picks which set of item fields gets filled below.
        Dim InTextBox As String = InItemNo_TEXTBOX.Name

        ' Client and item are only assigned when either one differs from what m_ProductInfo
        ' already holds; everything after this reads m_ProductInfo's properties.
        If Not (m_ProductInfo.Client = txtH_Client.Text) Or Not (m_ProductInfo.ItemNo = InItemNo_TEXTBOX.Text) Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = InItemNo_TEXTBOX.Text
        End If

        ' Cleared first so an earlier item number is not left showing; only the serial-number
        ' branch at the end sets it again.
        lblTS_ItemNo.Text = ""

        Select Case InTextBox
            Case "txtTQ_ItemNo"
                txtTQ_ItemDescription.Text = m_ProductInfo.ItemDescription
                txtTQ_Grade.Text = m_ProductInfo.DefaultGrade
                ' A grade starting with "B" marks the item as bonded, so "B1" checks the box and
                ' enables the custom lot field. An empty grade gives "" here and leaves the box
                ' unchecked.
                If Mid(m_ProductInfo.DefaultGrade, 1, 1) = "B" Then
                    chkTQ_BondedStatus.Checked = True
                Else
                    chkTQ_BondedStatus.Checked = False
                End If
                modUI.EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)

            Case "txtTHB_ItemNo"
                txtTHB_ItemDescription.Text = m_ProductInfo.ItemDescription
                txtTHB_UOM.Text = m_ProductInfo.LowestUOM
                txtTHB_Grade.Text = m_ProductInfo.DefaultGrade
                ' Unlike the TQ case, the bonded checkbox is not changed here; its current state
                ' alone decides the custom lot field.
                modUI.EnableTextbox(txtA1_CustomLotNo, chkTHB_BondedStatus.Checked)

            ' For these names no fields are filled, but the flag-driven enabling below still runs.
            Case "txtTPC_ItemNo"

            Case Else

        End Select

        ' A field is enabled only when its flag is exactly "Y"; any other value, including empty,
        ' disables it.
        modUI.EnableTextbox(txtA1_BatchNo, IIf(m_ProductInfo.BatchNoFlag = "Y", True, False))
        If m_ProductInfo.BatchNoFlag = "Y" Then ShowAcknowledgeCheckbox(chkA1_Acknowledge)
        modUI.EnableTextbox(txtA1_LotNo, IIf(m_ProductInfo.LotNoFlag = "Y", True, False))
        If m_ProductInfo.LotNoFlag = "Y" Then ShowAcknowledgeCheckbox(chkA1_Acknowledge)
        modUI.EnableTextbox(txtA1_ExpiryDate, IIf(m_ProductInfo.ExpiryDateFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_MfgDate, IIf(m_ProductInfo.MfgDateFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_ItemClass, IIf(m_ProductInfo.ItemClassFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_ItemColor, IIf(m_ProductInfo.ItemColorFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_ItemSize, IIf(m_ProductInfo.ItemSizeFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_CountryOrigin, IIf(m_ProductInfo.CountryOriginFlag = "Y", True, False))

        ' The first acknowledge checkbox is shown if any first-group field is enabled, so a batch
        ' or lot flag of "Y" shows it here too.
        If txtA1_CustomLotNo.Enabled Or _
                txtA1_BatchNo.Enabled Or _
                txtA1_LotNo.Enabled Or _
                txtA1_ExpiryDate.Enabled Or _
                txtA1_MfgDate.Enabled Or _
                txtA1_ItemClass.Enabled Or _
                txtA1_ItemColor.Enabled Or _
                txtA1_ItemSize.Enabled Or _
                txtA1_CountryOrigin.Enabled Then
            ShowAcknowledgeCheckbox(chkA1_Acknowledge)
        Else
            chkA1_Acknowledge.Visible = False
        End If


        modUI.EnableTextbox(txtA2_Supplier, IIf(m_ProductInfo.SupplierFlag = "Y", True, False))
        modUI.EnableTextbox(txtA2_Owner, IIf(m_ProductInfo.OwnerFlag = "Y", True, False))
        modUI.EnableTextbox(txtA2_CatchWeight, IIf(m_ProductInfo.CatchWeightFlag = "Y", True, False))
        ' A single flag toggles all three dimension fields together.
        If m_ProductInfo.DimensionsFlag = "Y" Then
            modUI.EnableTextbox(txtA2_ItemHeight, True)
            modUI.EnableTextbox(txtA2_ItemWidth, True)
            modUI.EnableTextbox(txtA2_ItemDepth, True)
        Else
            modUI.EnableTextbox(txtA2_ItemHeight, False)
            modUI.EnableTextbox(txtA2_ItemWidth, False)
            modUI.EnableTextbox(txtA2_ItemDepth, False)
        End If

        modUI.EnableTextbox(txtA2_ItemWeight, IIf(m_ProductInfo.WeightRequiredFlag = "Y", True, False))
        If m_ProductInfo.NonStandardPackFlag = "Y" Then
            modUI.EnableTextbox(txtA2_PPQPacking, True)
            modUI.EnableTextbox(txtA2_PPQQty, True)
        Else
            modUI.EnableTextbox(txtA2_PPQPacking, False)
            modUI.EnableTextbox(txtA2_PPQQty, False)
        End If

        ' Height stands in for the three dimension fields and PPQPacking for the pack pair,
        ' because each set is toggled as one.
        If txtA2_Supplier.Enabled Or _
                txtA2_Owner.Enabled Or _
                txtA2_CatchWeight.Enabled Or _
                txtA2_ItemHeight.Enabled Or _
                txtA2_ItemWeight.Enabled Or _
                txtA2_PPQPacking.Enabled Then
            ShowAcknowledgeCheckbox(chkA2_Acknowledge)
        Else
            chkA2_Acknowledge.Visible = False
        End If

        ' A blank item number skips both warnings. A non-empty item with an empty status is
        ' treated as undefined, and a status such as "INACTIVE" gets the second warning.
        If Not InItemNo_TEXTBOX.Text = "" And m_ProductInfo.Status = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Warning: Item " & InItemNo_TEXTBOX.Text & " is not defined for client " & txtH_Client.Text & " and cannot be transacted.", Me.Text)
        ElseIf Not InItemNo_TEXTBOX.Text = "" And Not m_ProductInfo.Status = "ACTIVE" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Warning: Item " & InItemNo_TEXTBOX.Text & " is not ACTIVE (current status = " & m_ProductInfo.Status & ") and cannot be transacted.", Me.Text)
        Else
            ' Flags "Y" and "T", and "R" on a RETURNS receipt, make quantity read-only and show
            ' the serial button. "O" shows the button but leaves quantity editable. "R" on any
            ' other receipt type falls through to the last branch.
            If m_ProductInfo.SerialNoFlag = "Y" Or _
                m_ProductInfo.SerialNoFlag = "T" Or _
                (m_ProductInfo.SerialNoFlag = "R" And _
                m_ReceiptHeader.ReceiptType = "RETURNS") _
            Then
                txtTQ_Qty.ReadOnly = True
                btnTQ_Serial.Visible = True
                lblTS_ItemNo.Text = m_ProductInfo.ItemNo
            ElseIf m_ProductInfo.SerialNoFlag = "O" Then
                txtTQ_Qty.ReadOnly = False
                btnTQ_Serial.Visible = True
                lblTS_ItemNo.Text = m_ProductInfo.ItemNo
            Else
                txtTQ_Qty.ReadOnly = False
                btnTQ_Serial.Visible = False
                lblTS_ItemNo.Text = ""
            End If
        End If
    End Sub

    Private Sub btnT_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Add.Click

        ' A non-zero return from the preprocessing check stops the add before anything is put on
        ' the pallet.
        If Me.btnTQ_Add_PreProcessing(Me.txtTQ_ItemNo) <> 0 Then
            Exit Sub
        End If

        AddItemToPallet()

    End Sub

#End Region

End Class
