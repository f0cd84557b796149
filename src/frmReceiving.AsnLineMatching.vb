' Matches the item being received against the rows of the lvwD_Listview grid, whose sub-item
' columns hold item number, quantities, UOM, grade, tracked attributes, UDFs and remarks.
' MatchReceiptASNLine walks the rows and filters them by item, grade and each attribute the
' product flags enable, plus any typed UDFs. It copies the first passing row into m_ReceiptASNLine
' and back into the entry boxes, and records the outcome in m_ASNLineNo_Matched.
' lvwD_MatchProductAttributes runs the same item, grade and attribute checks on one row and
' returns a negative code naming the first check that failed. GetReceiptASNItemInfo picks the
' first row by item number alone and fills the form from it. All three read m_ProductInfo flags,
' so their results depend on it describing the current item.
Option Strict Off
Option Explicit On

Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlServerCe

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Sets m_ASNLineNo_Matched to -1 when the header's ASNFlag is "N" and to 1 when a row passes
    ''' every check; after the loop any value other than 1 becomes 0 if the client allows unlisted
    ''' items, else -3.
    ''' </summary>
    Private Sub MatchReceiptASNLine()
        If m_ReceiptHeader.ASNFlag = "N" Then
            m_ASNLineNo_Matched = -1
        Else
            Dim lvi As ListViewItem


            ' Clearing first matters because the attribute fields below are only assigned when
            ' their product flag is "Y"; disabled attributes keep the cleared value instead of
            ' leftovers from an earlier match.
            m_ReceiptASNLine.Clear()

            ' Rows are scanned in grid order and the loop exits on the first row that passes, so
            ' with duplicate matching rows the earliest one wins.
            For Each lvi In lvwD_Listview.Items
                If lvi.SubItems(1).Text = m_ProductInfo.ItemNo Then
                    ' Item number and grade are plain string equality; only the tracked attributes
                    ' below go through AttrMatchString or AttrMatchDate.
                    If lvi.SubItems(6).Text = txtTQ_Grade.Text Then
                        ' Each attribute is tested only when the product's flag for it is "Y"; a
                        ' failed test jumps to NextItem, which skips the rest of this row.
                        If m_ProductInfo.LotNoFlag = "Y" And (Not AttrMatchString(lvi.SubItems(7).Text, txtA1_LotNo.Text)) Then GoTo NextItem
                        If m_ProductInfo.BatchNoFlag = "Y" And (Not AttrMatchString(lvi.SubItems(8).Text, txtA1_BatchNo.Text)) Then GoTo NextItem
                        If m_ProductInfo.ItemSizeFlag = "Y" And (Not AttrMatchString(lvi.SubItems(10).Text, txtA1_ItemSize.Text)) Then GoTo NextItem
                        If m_ProductInfo.ItemColorFlag = "Y" And (Not AttrMatchString(lvi.SubItems(11).Text, txtA1_ItemColor.Text)) Then GoTo NextItem
                        If m_ProductInfo.ItemClassFlag = "Y" And (Not AttrMatchString(lvi.SubItems(12).Text, txtA1_ItemClass.Text)) Then GoTo NextItem
                        ' Both the grid text and the typed text are parsed with the user's date
                        ' format before comparing, so the two sides are compared as dates rather
                        ' than as text.
                        If m_ProductInfo.ExpiryDateFlag = "Y" And (Not AttrMatchDate(DBDateFromText(lvi.SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat), DBDateFromText(txtA1_ExpiryDate.Text, g_UserProfile.DateFormat))) Then GoTo NextItem
                        If m_ProductInfo.MfgDateFlag = "Y" And (Not AttrMatchDate(DBDateFromText(lvi.SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat), DBDateFromText(txtA1_MfgDate.Text, g_UserProfile.DateFormat))) Then GoTo NextItem
                        If m_ProductInfo.SupplierFlag = "Y" And (Not AttrMatchString(lvi.SubItems(13).Text, txtA2_Supplier.Text)) Then GoTo NextItem
                        If m_ProductInfo.OwnerFlag = "Y" And (Not AttrMatchString(lvi.SubItems(14).Text, txtA2_Owner.Text)) Then GoTo NextItem
                        If m_ProductInfo.CountryOriginFlag = "Y" And (Not AttrMatchString(lvi.SubItems(15).Text, txtA1_CountryOrigin.Text)) Then GoTo NextItem

                        ' UDF boxes filter rows only while their keep-values box is unchecked, and
                        ' an empty box is skipped, so it lets any row through; with keep-values
                        ' checked the UDFs play no part in matching.
                        If Not chkA3_KeepValues.Checked Then
                            If txtA3_UDF1.Text <> "" And (Not AttrMatchString(lvi.SubItems(19).Text, txtA3_UDF1.Text)) Then GoTo NextItem
                            If txtA3_UDF2.Text <> "" And (Not AttrMatchString(lvi.SubItems(D_LV_UDF2).Text, txtA3_UDF2.Text)) Then GoTo NextItem
                            If txtA3_UDF3.Text <> "" And (Not AttrMatchString(lvi.SubItems(D_LV_UDF3).Text, txtA3_UDF3.Text)) Then GoTo NextItem
                            If txtA3_UDF4.Text <> "" And (Not AttrMatchString(lvi.SubItems(D_LV_UDF4).Text, txtA3_UDF4.Text)) Then GoTo NextItem
                            If txtA3_UDF5.Text <> "" And (Not AttrMatchString(lvi.SubItems(D_LV_UDF5).Text, txtA3_UDF5.Text)) Then GoTo NextItem
                        End If
                        If Not chkA3a_KeepValues.Checked Then
                            If txtA3a_UDF6.Text <> "" And (Not AttrMatchString(lvi.SubItems(D_LV_UDF6).Text, txtA3a_UDF6.Text)) Then GoTo NextItem
                            If txtA3a_UDF7.Text <> "" And (Not AttrMatchString(lvi.SubItems(D_LV_UDF7).Text, txtA3a_UDF7.Text)) Then GoTo NextItem
                            If txtA3a_UDF8.Text <> "" And (Not AttrMatchString(lvi.SubItems(D_LV_UDF8).Text, txtA3a_UDF8.Text)) Then GoTo NextItem
                            If txtA3a_UDF9.Text <> "" And (Not AttrMatchString(lvi.SubItems(D_LV_UDF9).Text, txtA3a_UDF9.Text)) Then GoTo NextItem
                            If txtA3a_UDF10.Text <> "" And (Not AttrMatchString(lvi.SubItems(D_LV_UDF10).Text, txtA3a_UDF10.Text)) Then GoTo NextItem
                        End If

                        With m_ReceiptASNLine
                            .ItemNo = m_ProductInfo.ItemNo
                            .ItemDescription = m_ProductInfo.ItemDescription
                            ' Quantities are converted from the grid text with CDbl2; QtyBal is
                            ' the value later shown as the expected quantity.
                            .QtyReq = CDbl2(lvi.SubItems(2).Text)
                            .QtyRcvd = CDbl2(lvi.SubItems(3).Text)
                            .QtyBal = CDbl2(lvi.SubItems(4).Text)
                            .UOM = lvi.SubItems(5).Text
                            .Grade = lvi.SubItems(6).Text
                            ' Assigned only for enabled attributes, leaving the rest at the value
                            ' set by Clear above.
                            If m_ProductInfo.LotNoFlag = "Y" Then .LotNo = lvi.SubItems(7).Text
                            If m_ProductInfo.BatchNoFlag = "Y" Then .BatchNo = lvi.SubItems(8).Text
                            If m_ProductInfo.ItemSizeFlag = "Y" Then .ItemSize = lvi.SubItems(10).Text
                            If m_ProductInfo.ItemColorFlag = "Y" Then .ItemColor = lvi.SubItems(11).Text
                            If m_ProductInfo.ItemClassFlag = "Y" Then .ItemClass = lvi.SubItems(12).Text
                            If m_ProductInfo.OwnerFlag = "Y" Then .Owner = lvi.SubItems(14).Text
                            If m_ProductInfo.SupplierFlag = "Y" Then .Supplier = lvi.SubItems(13).Text
                            If m_ProductInfo.ExpiryDateFlag = "Y" Then .ExpiryDate = DBDateFromText(lvi.SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat)
                            If m_ProductInfo.MfgDateFlag = "Y" Then .MfgDate = DBDateFromText(lvi.SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat)
                            If m_ProductInfo.CountryOriginFlag = "Y" Then .CountryOrigin = lvi.SubItems(15).Text
                            If m_ProductInfo.NonStandardPackFlag = "Y" Then
                                .PPQPacking = lvi.SubItems(16).Text
                                .PPQQty = CDbl2(lvi.SubItems(17).Text)
                            End If

                            ' UDFs and remarks are copied from the row regardless of any product
                            ' flag.
                            .UDF1 = lvi.SubItems(19).Text
                            .UDF2 = lvi.SubItems(D_LV_UDF2).Text
                            .UDF3 = lvi.SubItems(D_LV_UDF3).Text
                            .UDF4 = lvi.SubItems(D_LV_UDF4).Text
                            .UDF5 = lvi.SubItems(D_LV_UDF5).Text

                            .UDF6 = lvi.SubItems(D_LV_UDF6).Text
                            .UDF7 = lvi.SubItems(D_LV_UDF7).Text
                            .UDF8 = lvi.SubItems(D_LV_UDF8).Text
                            .UDF9 = lvi.SubItems(D_LV_UDF9).Text
                            .UDF10 = lvi.SubItems(D_LV_UDF10).Text

                            .Remarks = lvi.SubItems(18).Text

                            ' Without keep-values every UDF box is overwritten with the row's
                            ' value, even an empty one. With keep-values only empty boxes are
                            ' filled, and only from non-empty row values: a box holding "A" stays
                            ' "A" when the row has "B", while an empty box becomes "B".
                            If Not chkA3_KeepValues.Checked Then
                                txtA3_UDF1.Text = .UDF1
                                txtA3_UDF2.Text = .UDF2
                                txtA3_UDF3.Text = .UDF3
                                txtA3_UDF4.Text = .UDF4
                                txtA3_UDF5.Text = .UDF5
                            Else
                                If txtA3_UDF1.Text = "" And .UDF1 <> "" Then txtA3_UDF1.Text = .UDF1
                                If txtA3_UDF2.Text = "" And .UDF2 <> "" Then txtA3_UDF2.Text = .UDF2
                                If txtA3_UDF3.Text = "" And .UDF3 <> "" Then txtA3_UDF3.Text = .UDF3
                                If txtA3_UDF4.Text = "" And .UDF4 <> "" Then txtA3_UDF4.Text = .UDF4
                                If txtA3_UDF5.Text = "" And .UDF5 <> "" Then txtA3_UDF5.Text = .UDF5
                            End If
                            If Not chkA3a_KeepValues.Checked Then
                                txtA3a_UDF6.Text = .UDF6
                                txtA3a_UDF7.Text = .UDF7
                                txtA3a_UDF8.Text = .UDF8
                                txtA3a_UDF9.Text = .UDF9
                                txtA3a_UDF10.Text = .UDF10
                            Else
                                If txtA3a_UDF6.Text = "" And .UDF6 <> "" Then txtA3a_UDF6.Text = .UDF6
                                If txtA3a_UDF7.Text = "" And .UDF7 <> "" Then txtA3a_UDF7.Text = .UDF7
                                If txtA3a_UDF8.Text = "" And .UDF8 <> "" Then txtA3a_UDF8.Text = .UDF8
                                If txtA3a_UDF9.Text = "" And .UDF9 <> "" Then txtA3a_UDF9.Text = .UDF9
                                If txtA3a_UDF10.Text = "" And .UDF10 <> "" Then txtA3a_UDF10.Text = .UDF10
                            End If
                            txtA4_LineRemark.Text = .Remarks

                            ' The expected quantity shown is the row's balance, not its required
                            ' quantity.
                            txtTQ_ASNQty.Text = CStr(.QtyBal)
                            lblTQ_ASNUOM.Text = .UOM
                            ' An empty UOM box takes the row's UOM; a typed UOM is kept only if
                            ' UOMListIndexOf finds it in the product's UOM list, otherwise it is
                            ' replaced by the row's UOM.
                            If txtTQ_UOM.Text = "" Then
                                txtTQ_UOM.Text = .UOM
                            Else
                                If m_ProductInfo.UOMListIndexOf(txtTQ_UOM.Text) < 0 Then txtTQ_UOM.Text = .UOM
                            End If

                            ' 1 marks a found row; the check after the loop relies on this value.
                            m_ASNLineNo_Matched = 1
                        End With

                        Exit For
                    End If
                End If
' Target of the attribute GoTo jumps, placed just before Next so a failed row moves the loop on to
' the next row.
NextItem:
            Next lvi

            ' No row passed: 0 lets the receipt continue as an unlisted item when the client's
            ' ReceiptAllowUnlistedItemFlag is "Y", otherwise -3.
            If m_ASNLineNo_Matched <> 1 Then
                If m_ClientInfo.ReceiptAllowUnlistedItemFlag = "Y" Then
                    m_ASNLineNo_Matched = 0
                Else
                    m_ASNLineNo_Matched = -3
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when every check passes, or the code of the first failing check: -1 item, -2
    ''' grade, -3 lot, -4 batch, -5 size, -6 color, -7 class, -8 expiry, -9 manufacturing date, -10
    ''' owner, -11 supplier, -12 country of origin. Only InItemNo and InGrade are compared; the
    ''' attribute checks read the form's text boxes and the product flags, and no UDF checks are
    ''' made.
    ''' </summary>
    Private Function lvwD_MatchProductAttributes(ByRef InLvi As ListViewItem, ByVal InItemNo As String, ByVal InGrade As String, Optional ByVal InLotNo As String = "", Optional ByVal InBatchNo As String = "", Optional ByVal InSupplier As String = "", Optional ByVal InOwner As String = "", Optional ByVal InItemSize As String = "", Optional ByVal InItemColor As String = "", Optional ByVal InItemClass As String = "", Optional ByVal InExpiryDate As Date = #1/1/1900#, Optional ByVal InMfgDate As Date = #1/1/1900#, Optional ByVal InCountryOrigin As String = "", Optional ByVal InPPQPacking As String = "", Optional ByVal InPPQQty As Decimal = 0) As Integer

        ' Default result, returned unchanged when no check below fails.
        lvwD_MatchProductAttributes = 0

        'ItemNo
        If InItemNo <> InLvi.SubItems(1).Text Then
            ' Each failing check sets its code and exits at once, so later attributes are never
            ' examined and the order of the checks decides which code is returned.
            lvwD_MatchProductAttributes = -1
            Exit Function
        End If

        'Grade
        If InGrade <> InLvi.SubItems(6).Text Then
            lvwD_MatchProductAttributes = -2
            Exit Function
        End If

        'LotNo
        If m_ProductInfo.LotNoFlag = "Y" Then
            If Not AttrMatchString(InLvi.SubItems(7).Text, txtA1_LotNo.Text) Then
                lvwD_MatchProductAttributes = -3
                Exit Function
            End If
        End If

        'BatchNo
        If m_ProductInfo.BatchNoFlag = "Y" Then
            If Not AttrMatchString(InLvi.SubItems(8).Text, txtA1_BatchNo.Text) Then
                lvwD_MatchProductAttributes = -4
                Exit Function
            End If
        End If

        'ItemSize
        If m_ProductInfo.ItemSizeFlag = "Y" Then
            If Not AttrMatchString(InLvi.SubItems(10).Text, txtA1_ItemSize.Text) Then
                lvwD_MatchProductAttributes = -5
                Exit Function
            End If
        End If

        'ItemColor
        If m_ProductInfo.ItemColorFlag = "Y" Then
            If Not AttrMatchString(InLvi.SubItems(11).Text, txtA1_ItemColor.Text) Then
                lvwD_MatchProductAttributes = -6
                Exit Function
            End If
        End If

        'ItemClass
        If m_ProductInfo.ItemClassFlag = "Y" Then
            If Not AttrMatchString(InLvi.SubItems(12).Text, txtA1_ItemClass.Text) Then
                lvwD_MatchProductAttributes = -7
                Exit Function
            End If
        End If

        'ExpiryDate
        If m_ProductInfo.ExpiryDateFlag = "Y" Then
            ' Dates on both sides are parsed with the user's date format, as in
            ' MatchReceiptASNLine.
            If Not AttrMatchDate(DBDateFromText(InLvi.SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat), DBDateFromText(txtA1_ExpiryDate.Text, g_UserProfile.DateFormat)) Then
                lvwD_MatchProductAttributes = -8
                Exit Function
            End If
        End If

        'MfgDate
        If m_ProductInfo.MfgDateFlag = "Y" Then
            If Not AttrMatchDate(DBDateFromText(InLvi.SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat), DBDateFromText(txtA1_MfgDate.Text, g_UserProfile.DateFormat)) Then
                lvwD_MatchProductAttributes = -9
                Exit Function
            End If
        End If

        'Owner
        If m_ProductInfo.OwnerFlag = "Y" Then
            ' Owner is checked before supplier, so a row failing both returns -10.
            If Not AttrMatchString(InLvi.SubItems(14).Text, txtA2_Owner.Text) Then
                lvwD_MatchProductAttributes = -10
                Exit Function
            End If
        End If

        'Supplier
        If m_ProductInfo.SupplierFlag = "Y" Then
            If Not AttrMatchString(InLvi.SubItems(13).Text, txtA2_Supplier.Text) Then
                lvwD_MatchProductAttributes = -11
                Exit Function
            End If
        End If

        'Country Origin
        If m_ProductInfo.CountryOriginFlag = "Y" Then
            If Not AttrMatchString(InLvi.SubItems(15).Text, txtA1_CountryOrigin.Text) Then
                lvwD_MatchProductAttributes = -12
                Exit Function
            End If
        End If
    End Function

    ''' <summary>
    ''' Only the text box's Text is used as the item number. Unlike MatchReceiptASNLine, no grade,
    ''' attribute or UDF filtering is applied, and the first row whose item number matches is loaded
    ''' into m_ReceiptASNLine and the form.
    ''' </summary>
    Private Sub GetReceiptASNItemInfo(ByRef InItemNo_TEXTBOX As TextBox)

        Dim lvi As ListViewItem
        Dim sItemNo_TYPE As String
        Dim sItemNo_Value As String

        sItemNo_TYPE = InItemNo_TEXTBOX.Name
        sItemNo_Value = InItemNo_TEXTBOX.Text

        ' If no row has this item number, ItemNo stays empty while every other field of
        ' m_ReceiptASNLine keeps whatever it held before.
        m_ReceiptASNLine.ItemNo = "" 'No reason to keep it here. It may not be matched by parameters anyway --> Dont keep shared, if shared with different helper functions
        For Each lvi In lvwD_Listview.Items
            If lvi.SubItems(1).Text = sItemNo_Value Then
                With m_ReceiptASNLine
                    .ItemNo = sItemNo_Value
                    ' The description comes from grid column 9 here, whereas MatchReceiptASNLine
                    ' takes it from m_ProductInfo.
                    .ItemDescription = lvi.SubItems(9).Text
                    .QtyReq = CDbl2(lvi.SubItems(2).Text)
                    .QtyRcvd = CDbl2(lvi.SubItems(3).Text)
                    .QtyBal = CDbl2(lvi.SubItems(4).Text)
                    .UOM = lvi.SubItems(5).Text
                    .Grade = lvi.SubItems(6).Text
                    ' Attribute fields are copied whatever the product flags are; the flags only
                    ' decide below which entry boxes receive them.
                    .LotNo = lvi.SubItems(7).Text
                    .BatchNo = lvi.SubItems(8).Text
                    .ItemSize = lvi.SubItems(10).Text
                    .ItemColor = lvi.SubItems(11).Text
                    .ItemClass = lvi.SubItems(12).Text
                    .Owner = lvi.SubItems(14).Text
                    .Supplier = lvi.SubItems(13).Text
                    .CountryOrigin = lvi.SubItems(15).Text
                    .PPQPacking = lvi.SubItems(16).Text
                    .PPQQty = CDbl2(lvi.SubItems(17).Text)
                    .Remarks = lvi.SubItems(18).Text

                    txtD_ItemNo.Text = .ItemNo
                    txtD_ItemDescription.Text = .ItemDescription

                    txtD_QtyReq.Text = CStr(.QtyReq)
                    txtD_QtyRcvd.Text = CStr(.QtyRcvd)
                    txtD_QtyBal.Text = CStr(.QtyBal)
                    lblD_UOM.Text = .UOM

                    txtTQ_ItemNo.Text = .ItemNo
                    ' Called right after the item number is placed and before the grade and
                    ' attribute boxes are filled from the row.
                    EnableTextBoxesFromProductAttr(txtTQ_ItemNo)
                    txtTQ_ItemDescription.Text = .ItemDescription
                    ' The row's grade is put into the entry box, so a later MatchReceiptASNLine
                    ' grade comparison uses this value unless the user changes it.
                    txtTQ_Grade.Text = .Grade
                    txtTQ_ASNQty.Text = CStr(.QtyBal)
                    lblTQ_ASNUOM.Text = .UOM

                    ' An empty UOM box takes the row's UOM. A different typed UOM survives only if
                    ' the product's UOM list contains it: with row UOM "CTN" and typed "PCS",
                    ' "PCS" stays when listed and becomes "CTN" when not.
                    If txtTQ_UOM.Text = "" Then txtTQ_UOM.Text = .UOM
                    If .UOM <> txtTQ_UOM.Text Then
                        If m_ProductInfo.UOMListIndexOf(txtTQ_UOM.Text) < 0 Then txtTQ_UOM.Text = .UOM
                    End If

                    ' Only enabled attributes overwrite their entry boxes. Expiry and
                    ' manufacturing dates and the UDFs are not read from the row here, so those
                    ' boxes keep their current contents.
                    If m_ProductInfo.LotNoFlag = "Y" Then txtA1_LotNo.Text = .LotNo
                    If m_ProductInfo.BatchNoFlag = "Y" Then txtA1_BatchNo.Text = .BatchNo
                    If m_ProductInfo.ItemSizeFlag = "Y" Then txtA1_ItemSize.Text = .ItemSize
                    If m_ProductInfo.ItemColorFlag = "Y" Then txtA1_ItemColor.Text = .ItemColor
                    If m_ProductInfo.ItemClassFlag = "Y" Then txtA1_ItemClass.Text = .ItemClass
                    If m_ProductInfo.SupplierFlag = "Y" Then txtA2_Supplier.Text = .Supplier
                    If m_ProductInfo.OwnerFlag = "Y" Then txtA2_Owner.Text = .Owner
                    If m_ProductInfo.CountryOriginFlag = "Y" Then txtA1_CountryOrigin.Text = .CountryOrigin
                    If m_ProductInfo.NonStandardPackFlag = "Y" Then
                        txtA2_PPQPacking.Text = .PPQPacking
                        ' Pack quantity is shown as the CStr text of the value parsed by CDbl2
                        ' above, so its formatting can differ from the grid text.
                        txtA2_PPQQty.Text = CStr(.PPQQty)
                    End If

                    ' Remarks always replace the line remark box, even when the row's remark is
                    ' empty.
                    txtA4_LineRemark.Text = .Remarks


                End With
                Exit For 'Take ONLY the 1st matching ASN line, ignore other matching ASN lines
            End If
        Next lvi

    End Sub


End Class
