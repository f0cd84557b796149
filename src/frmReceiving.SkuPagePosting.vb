' Posts the SKU scans in the task list view of the receiving form into a receipt, one
' stored-procedure call per row. For ASN receipts it first adds up scanned quantities per
' item/size/color/class key and compares each total with the open quantities in the detail list
' view, stopping on missing attributes or on excess or unlisted items the client settings do not
' allow. A single SqlCommand is then built from the header, task and attribute fields and reused
' for every row, with only the SKU and quantity changing. Posted rows are blanked and removed from
' the list, and failed rows stay.
Imports System.Data.SqlClient
Imports WMS_RF3.modSQL2K
Imports WMS_RF3_ClassLibrary.clsUtility
Imports WMS_RF3_ControlLibrary.clsNativeMethods

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "TSK Sub-Menu Items"

    Private Function TSK_PostTrx_Processing(ByRef OutStatusMsg As String) As Integer
        Dim job As Boolean : Dim cmd As SqlCommand : Dim i As Integer : Dim pallets As Integer
        Dim lines As Integer : Dim ret As Integer
        Dim qty As Integer : Dim retPar As Integer
        Dim sql As SqlDataReader
        Dim sku As String : Dim attributes As String : Dim supplier As String
        Dim lineNo As String

        ' Returns before the wait cursor is shown, so there is nothing to hide on this path.
        If Me.lvwTSK_Listview.Items.Count = 0 Then Return 0
        attributes = "" : modUI.ShowWaitCursor()

        'Perform a validation for excess claim
        If m_ReceiptHeader.ASNFlag = "Y" Then
            ' The wait cursor is shown again after this call, before the list views are read.
            RF3_RECEIPT_GET_ASN_ITEM_QTY()
            modUI.ShowWaitCursor()

            ' Keys have the form "ItemNo~Size~Color~Class". Each value holds the total scanned
            ' quantity and the total ASN open quantity for that key.
            Dim strAndQty As Dictionary(Of String, QtyStruct) = New Dictionary(Of String, QtyStruct)
            Dim tmpAndQty As QtyStruct = Nothing
            Dim missingFields As New System.Text.StringBuilder

            For Each lvi As ListViewItem In Me.lvwTSK_Listview.Items()
                'Perform an attribute checking if the SKU scan mode = scan on posttrx
                If m_SKUTrxMode = modGlobalEnums.SKUTrxModeEnum.ValidateOnPostTrx Then
                    ' In this mode the list holds only the raw SKU and its scanned quantity. Item
                    ' details come from the SKU lookup below and are written back into the row.
                    sku = lvi.SubItems(1).Text
                    'Perform an item checkdigit check
                    If m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T" Then
                        ' Rows whose SKU fails the check digit test are skipped and add nothing to
                        ' the scanned totals. The same applies to inactive SKUs and SKUs whose
                        ' attributes are not valid.
                        If clsCheckdigit.VerifyCheckdigit(sku, m_ClientInfo.SerialCheckdigitType, CBool(IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False))) = False Then Continue For
                    End If

                    job = False
                    Call Load_SKUInfo_ForObject(sku, m_SKUInfo, False, False)
                    m_SKUInfo.Client = Me.txtH_Client.Text : m_SKUInfo.SkuNo = sku
                    If m_SKUInfo.ItemStatus <> "ACTIVE" Then Continue For
                    If m_SKUInfo.AttributesValidity <> "OK" Then Continue For

                    ' A required attribute counts as missing when its header field is blank, or
                    ' when its date text converts to 1/1/1900.
                    If m_SKUInfo.BatchNoFlag = "Y" And Me.txtA1_BatchNo.Text = "" Then missingFields.Append("Batch No,")
                    If m_SKUInfo.LotNoFlag = "Y" And Me.txtA1_LotNo.Text = "" Then missingFields.Append("Lot No,")
                    If m_SKUInfo.ExpiryDateFlag = "Y" And modFunctions.DBDateFromText(Me.txtA1_ExpiryDate.Text, g_UserProfile.DateFormat) = #1/1/1900# Then missingFields.Append("Expiry Date,")
                    If m_SKUInfo.MfgDateFlag = "Y" And modFunctions.DBDateFromText(Me.txtA1_MfgDate.Text, g_UserProfile.DateFormat) = #1/1/1900# Then missingFields.Append("Mfg Date,")
                    If m_SKUInfo.CountryOriginFlag = "Y" And Me.txtA1_CountryOrigin.Text = "" Then missingFields.Append("Country,")
                    If m_SKUInfo.SupplierFlag = "Y" And Me.txtA2_Supplier.Text = "" Then missingFields.Append("Supplier,")
                    If m_SKUInfo.SupplierFlag = "Y" And Me.txtA2_Owner.Text = "" Then missingFields.Append("Owner,")
                    If missingFields.Length > 0 Then
                        ' For example, "Batch No,Lot No," becomes "Batch No,Lot No". The loop
                        ' stops at the first SKU with missing fields, so the message lists only
                        ' that SKU's fields.
                        missingFields.Remove(missingFields.Length - 1, 1) 'Remove the last comma
                        Exit For
                    End If

                    lineNo = m_SKUInfo.ItemNo & "~" & m_SKUInfo.ItemSize & "~" & m_SKUInfo.ItemColor & "~" & m_SKUInfo.ItemClass
                    ' The extended quantity is the scanned quantity times the SKU's LUOM quantity.
                    ' For example, 3 scanned at an LUOM of 12 gives 36, which is stored in column
                    ' 3.
                    qty = CInt(modFunctions.CInt2(lvi.SubItems(2).Text) * m_SKUInfo.LUOMQty)
                    lvi.SubItems(4).Text = m_SKUInfo.ItemNo : lvi.SubItems(5).Text = m_SKUInfo.ItemSize
                    lvi.SubItems(6).Text = m_SKUInfo.ItemColor : lvi.SubItems(7).Text = m_SKUInfo.ItemClass
                    lvi.SubItems(8).Text = m_SKUInfo.ItemDescription
                    lvi.SubItems(3).Text = CStr(qty) : lvi.SubItems(9).Text = CStr(m_SKUInfo.LUOMQty)
                Else
                    ' In the other mode the item columns and the extended quantity in column 3 are
                    ' read as they already are in the row.
                    lineNo = lvi.SubItems(4).Text & "~" & lvi.SubItems(5).Text & "~" & lvi.SubItems(6).Text & "~" & lvi.SubItems(7).Text
                    qty = modFunctions.CInt2(lvi.SubItems(3).Text)
                End If

                ' On a miss, tmpAndQty is reset by TryGetValue, and both counts are set here.
                ' Writing the entry back below stores the updated counts under the key.
                If strAndQty.TryGetValue(lineNo, tmpAndQty) Then
                    tmpAndQty.CheckInQty += qty
                Else
                    tmpAndQty.CheckInQty = qty
                    tmpAndQty.ASNQty = 0
                End If
                strAndQty(lineNo) = tmpAndQty

            Next

            If missingFields.Length > 0 Then
                modUI.HideWaitCursor() : modSound.Sound_Error()
                modUI.ErrorMsgBox("The following attribute values are missing : " & vbCrLf & vbCrLf & missingFields.ToString(), "Missing Attributes")
                Return -1
            End If

            For Each lvi As ListViewItem In Me.lvwD_Listview.Items()
                ' The ASN detail rows build the same key from columns 1, 10, 11 and 12, and add
                ' the open quantity from column 4.
                lineNo = lvi.SubItems(1).Text & "~" & lvi.SubItems(10).Text & "~" & lvi.SubItems(11).Text & "~" & lvi.SubItems(12).Text
                qty = modFunctions.CInt2(lvi.SubItems(4).Text)
                If strAndQty.TryGetValue(lineNo, tmpAndQty) Then
                    tmpAndQty.ASNQty += qty
                Else
                    tmpAndQty.CheckInQty = 0
                    tmpAndQty.ASNQty = qty
                End If
                strAndQty(lineNo) = tmpAndQty
            Next

            Dim HasExcessQty As Boolean = False

            For Each keyValuePair As KeyValuePair(Of String, QtyStruct) In strAndQty
                ' A key fails when its scanned total exceeds its ASN total. For example, 36
                ' scanned against 30 open is excess and is allowed only when
                ' ReceiptAllowExcessReceiptFlag is "Y". With 0 open the item is unlisted and is
                ' allowed only when ReceiptAllowUnlistedItemFlag is "Y".
                If keyValuePair.Value.CheckInQty > 0 And keyValuePair.Value.CheckInQty > keyValuePair.Value.ASNQty Then

                    If keyValuePair.Value.ASNQty = 0 And m_ClientInfo.ReceiptAllowUnlistedItemFlag = "Y" Then Continue For
                    If keyValuePair.Value.ASNQty > 0 And m_ClientInfo.ReceiptAllowExcessReceiptFlag = "Y" Then Continue For

                    modUI.HideWaitCursor()
                    ' Splitting the key gives back item, size, color and class. Empty size, color
                    ' or class lines are left out of the message.
                    Dim field() As String = Split(keyValuePair.Key, "~")
                    Dim errStr As New System.Text.StringBuilder
                    errStr.Append("Item No : ") : errStr.Append(field(0)) : errStr.Append(vbCrLf)
                    If field(1) <> "" Then errStr.Append("Size = ") : errStr.Append(field(1)) : errStr.Append(vbCrLf)
                    If field(2) <> "" Then errStr.Append("Color = ") : errStr.Append(field(2)) : errStr.Append(vbCrLf)
                    If field(3) <> "" Then errStr.Append("Class = ") : errStr.Append(field(3)) : errStr.Append(vbCrLf)
                    errStr.Append(vbCrLf)
                    modSound.Sound_Error()
                    modUI.ErrorMsgBox(errStr.ToString() & "has an ASN open qty of " & keyValuePair.Value.ASNQty & " but total SKU extended qty scanned is " & keyValuePair.Value.CheckInQty & ".", "Excess Qty Error")
                    ' Every failing key shows its own message. The function returns only after the
                    ' whole dictionary has been checked.
                    HasExcessQty = True
                    modUI.ShowWaitCursor()
                End If
            Next

            If HasExcessQty = True Then modUI.HideWaitCursor() : Return -1
        End If

        lines = SP_RF3_RECEIPT_GET_LAST_RECEIPT_DETAIL_LINE(Me.txtH_Client.Text, Me.txtH_ReceiptNo.Text)

        ' One command is prepared for all rows. The parameters built from the header and attribute
        ' fields keep the same values for every call.
        cmd = New SqlCommand : sql = Nothing : Call modSQL2K.TestConnection(cmd)
        Dim strResult As String = "" : Dim bError As Boolean = False : ret = 0 : supplier = ""
        Dim packLn As Long = 0

        cmd.CommandType = CommandType.StoredProcedure : cmd.CommandText = "rf3a_receipt_add_sku_to_pallet"
        cmd.Parameters.Add(New SqlParameter("@client", Me.txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50)) : cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255)) : cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        ' @rec_num starts at 0. Because it is InputOutput, the value returned by one call stays on
        ' the parameter and is sent with the next call.
        cmd.Parameters.Add(New SqlParameter("@rec_num", SqlDbType.BigInt)) : cmd.Parameters("@rec_num").Value = packLn : cmd.Parameters("@rec_num").Direction = ParameterDirection.InputOutput
        cmd.Parameters.Add(New SqlParameter("@receipt_no", Me.txtH_ReceiptNo.Text))
        cmd.Parameters.Add(New SqlParameter("@asn_line_no", SqlDbType.Int))
        cmd.Parameters.Add(New SqlParameter("@client_po_no", Me.txtH_PONo.Text))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", Me.cboTSK_PalletNo.Text))
        cmd.Parameters.Add(New SqlParameter("@carton_no", Me.txtTSK_CartonNo.Text))
        cmd.Parameters.Add(New SqlParameter("@sku_no", ""))
        cmd.Parameters.Add(New SqlParameter("@sku_qty", CObj(0)))
        cmd.Parameters.Add(New SqlParameter("@grade", Me.txtTQ_Grade.Text))
        cmd.Parameters.Add(New SqlParameter("@lot_no", Me.txtA1_LotNo.Text))
        cmd.Parameters.Add(New SqlParameter("@batch_no", Me.txtA1_BatchNo.Text))
        ' A blank supplier on the attribute tab falls back to the receipt header supplier.
        supplier = CStr(IIf(Me.txtA2_Supplier.Text <> "", Me.txtA2_Supplier.Text, Me.txtH_Supplier.Text))
        cmd.Parameters.Add(New SqlParameter("@supplier", supplier))
        cmd.Parameters.Add(New SqlParameter("@owner", Me.txtA2_Owner.Text))
        cmd.Parameters.Add(New SqlParameter("@expiry_date", modFunctions.DBDateFromText(Me.txtA1_ExpiryDate.Text, g_UserProfile.DateFormat)))
        cmd.Parameters.Add(New SqlParameter("@mfg_date", modFunctions.DBDateFromText(Me.txtA1_MfgDate.Text, g_UserProfile.DateFormat)))
        cmd.Parameters.Add(New SqlParameter("@custom_lot_no", Me.txtA1_CustomLotNo.Text))
        cmd.Parameters.Add(New SqlParameter("@country_origin", Me.txtA1_CountryOrigin.Text))
        cmd.Parameters.Add(New SqlParameter("@catch_weight", Me.txtA2_CatchWeight.DecimalValue))
        cmd.Parameters.Add(New SqlParameter("@catch_weight_out", System.DBNull.Value))
        cmd.Parameters.Add(New SqlParameter("@user_defined", System.DBNull.Value))
        cmd.Parameters.Add(New SqlParameter("@udf1", Me.txtA3_UDF1.Text))
        cmd.Parameters.Add(New SqlParameter("@udf2", Me.txtA3_UDF2.Text))
        cmd.Parameters.Add(New SqlParameter("@udf3", Me.txtA3_UDF3.Text))
        cmd.Parameters.Add(New SqlParameter("@udf4", Me.txtA3_UDF4.Text))
        cmd.Parameters.Add(New SqlParameter("@udf5", Me.txtA3_UDF5.Text))
        cmd.Parameters.Add(New SqlParameter("@line_remark", Me.txtA4_LineRemark.Text))
        cmd.Parameters.Add(New SqlParameter("@udf6", Me.txtA3a_UDF6.Text))
        cmd.Parameters.Add(New SqlParameter("@udf7", Me.txtA3a_UDF7.Text))
        cmd.Parameters.Add(New SqlParameter("@udf8", Me.txtA3a_UDF8.Text))
        cmd.Parameters.Add(New SqlParameter("@udf9", Me.txtA3a_UDF9.Text))
        cmd.Parameters.Add(New SqlParameter("@udf10", Me.txtA3a_UDF10.Text))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int)) : cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        ' Resets the counter so that it is incremented to a zero-based row index.
        lines = -1

        For Each lvs As ListViewItem In Me.lvwTSK_Listview.Items()
            lines += 1
            sku = lvs.SubItems(1).Text : qty = modFunctions.CInt2(lvs.SubItems(2).Text)
            ' Blank-SKU rows are skipped, which includes rows already cleared by an earlier post.
            ' Rows with a zero or negative quantity are skipped too. The quantity sent is the
            ' scanned quantity from column 2, not the extended quantity.
            If sku = "" Or qty <= 0 Then Continue For

            cmd.Parameters("@sku_no").Value = sku : cmd.Parameters("@sku_qty").Value = qty
            cmd.ExecuteNonQuery()
            strResult = CStr(cmd.Parameters("@sqlmsg").Value) : packLn = CLng(cmd.Parameters("@rec_num").Value)
            retPar = CInt(cmd.Parameters("RETURN_VALUE").Value)
            ' A negative return stops the loop. Rows posted before it stay posted and blanked, and
            ' the failing row and the rows after it keep their data.
            If retPar < 0 Then
                OutStatusMsg = strResult : bError = True
                Exit For
            End If

            With (lvs)
                ' Clearing .Text marks the row as posted, and the cleanup loop below removes it.
                .Text = "" : .SubItems(1).Text = "" : .SubItems(2).Text = "" : .SubItems(3).Text = "" : .SubItems(4).Text = ""
                .SubItems(5).Text = "" : .SubItems(6).Text = "" : .SubItems(7).Text = "" : .SubItems(8).Text = sku & " POSTED"
                .SubItems(9).Text = ""
            End With

        Next

        'Remove any empty TSK line
        pallets = Me.lvwTSK_Listview.Items.Count
        If pallets > 0 Then
            ' Going from the last index to the first keeps RemoveAt from shifting rows that have
            ' not been checked yet.
            For i = pallets - 1 To 0 Step -1
                If Me.lvwTSK_Listview.Items(i).Text = "" Then Me.lvwTSK_Listview.Items.RemoveAt(i)
            Next
        End If

        ' bError is set only when retPar is below 0, so on error the procedure's negative code is
        ' returned. Otherwise ret stays 0.
        If bError = True Then
            If retPar <> 0 Then
                ret = retPar
            Else
                ret = -1
            End If
        End If

        modUI.HideWaitCursor()
        Return ret

    End Function

#End Region

End Class
