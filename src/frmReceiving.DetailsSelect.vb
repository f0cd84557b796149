' Copies the receipt line the user picked into the receiving entry fields, then moves the form to
' the quantity-entry tab. When the receipt header's ASN flag is "Y", the values come from
' m_ReceiptASNLine, which must already be loaded; otherwise they come from the selected list view
' row, read by fixed column positions. The customisation codes "BELDAVIK" and "2" use a separate
' set of fields and tab 16 on the ASN path, and are refused with a beep on the list path. Lot,
' batch, date and other attribute boxes are filled only where the matching m_ProductInfo flag is
' "Y". The UDF boxes follow the keep-values check boxes, and m_PreviousTabControlPage is recorded
' before every tab switch.
Option Strict Off
Option Explicit On 

Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Math

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Constants, ENUMs and Structures"

    ' UDF6, UDF7, UDF8, UDF9 AND UDF10 IN Tab Page A3a


#End Region

#Region "Private Variables"

#End Region

#Region "Controls"
#End Region

#Region "Form Methods"

    ''' <summary>
    ''' Handles the Select button: checks the chosen line, fills the entry fields, then switches
    ''' tab. Any rejected case returns before any field or tab changes.
    ''' </summary>
    Private Sub btnD_Select_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD_Select.Click
        Dim ASNLineIndex As Integer

        ' On the ASN path, the list view selection is not read; the line data comes from
        ' m_ReceiptASNLine.
        If m_ReceiptHeader.ASNFlag = "Y" Then
            ' The Count guard stops SelectedIndices.Item(0) from throwing when no row is
            ' highlighted.
            If lvwD_Listview.SelectedIndices.Count > 0 Then
                lvwD_Listview.Items(lvwD_Listview.SelectedIndices.Item(0)).Selected = False
            End If

            With m_ReceiptASNLine

                ' An empty item number means no ASN line has been loaded. The error sound and
                ' message are given, and the sub exits with the current tab left in place.
                If .ItemNo = "" Then
                    Call Sound_Error()
                    Call ErrorMsgBox("Item has not been selected.", Me.Text)
                    Exit Sub
                End If

                ' A line with a balance of exactly 0 is rejected before any box is written.
                If .QtyBal = 0 Then
                    Call Sound_Error()
                    Call ErrorMsgBox("Item " & .ItemNo & " has been fully received.", Me.Text)
                    Exit Sub
                End If

                ' This customisation shows required and received quantities, not the balance, and
                ' skips all UOM, attribute and UDF handling below.
                If m_ClientInfo.CustomisationCode = "BELDAVIK" Or m_ClientInfo.CustomisationCode = "2" Then
                    txtTHB_ItemNo.Text = .ItemNo
                    txtTHB_ItemDescription.Text = .ItemDescription
                    txtTHB_Grade.Text = .Grade
                    ' Option Strict Off lets the numeric quantities be assigned straight to Text
                    ' through implicit conversion.
                    txtTHB_ASNQtyReq.Text = .QtyReq
                    txtTHB_ASNQtyRcvd.Text = .QtyRcvd
                    txtTHB_UOM.Text = .UOM

                Else
                    txtTQ_ItemNo.Text = .ItemNo
                    ' Takes the item-number box that was just filled. The m_ProductInfo flag tests
                    ' further down run after this call.
                    EnableTextBoxesFromProductAttr(txtTQ_ItemNo)
                    txtTQ_ItemDescription.Text = .ItemDescription
                    txtTQ_Grade.Text = .Grade
                    ' The ASN quantity shown is the outstanding balance (QtyBal), not the quantity
                    ' required.
                    txtTQ_ASNQty.Text = .QtyBal
                    ' Only display the ASN line UOM.
                    lblTQ_ASNUOM.Text = .UOM
                    ' With ReceiptUseLastUOMFlag "Y", the UOM left from the previous entry is kept
                    ' when it is valid for this item. For example, if the last UOM was CTN and the
                    ' ASN says EA, CTN stays when the item's UOM list contains CTN; otherwise it
                    ' becomes EA. An empty box simply takes the ASN UOM.
                    If m_ClientInfo.ReceiptUseLastUOMFlag = "Y" Then
                        ' If the last UOM is different from the ASN UOM, check whether the last UOM
                        ' is valid for the ASN line item.
                        If txtTQ_UOM.Text = "" Then
                            txtTQ_UOM.Text = .UOM
                        Else
                            If txtTQ_UOM.Text <> .UOM Then
                                ' If the product information from the ASN line is different from the current product,
                                ' Retrieve the new product information.
                                If m_ReceiptASNLineProductInfo.Client <> txtH_Client.Text Or _
                                    m_ReceiptASNLineProductInfo.ItemNo <> .ItemNo Then
                                    ' The product info is re-keyed only when the client or item
                                    ' differs, so picking the same item again reuses the UOM list
                                    ' that is already loaded.
                                    m_ReceiptASNLineProductInfo.QueryMode = clsProductInfo.QueryMode_Enum.UOM
                                    m_ReceiptASNLineProductInfo.Client = txtH_Client.Text
                                    m_ReceiptASNLineProductInfo.ItemNo = .ItemNo
                                End If
                                ' If the last UOM entered is not valid for this item, use the UOM
                                ' specified on the ASN.
                                If m_ReceiptASNLineProductInfo.UOMListIndexOf(txtTQ_UOM.Text) < 0 Then
                                    txtTQ_UOM.Text = .UOM
                                End If


                            End If
                        End If
                    Else
                        ' With the flag off, the ASN UOM always replaces whatever the box held.
                        txtTQ_UOM.Text = .UOM
                    End If

                    ' When an attribute flag is not "Y", its box keeps its previous contents
                    ' rather than being cleared.
                    If m_ProductInfo.LotNoFlag = "Y" Then
                        txtA1_LotNo.Text = .LotNo
                    End If
                    If m_ProductInfo.BatchNoFlag = "Y" Then
                        txtA1_BatchNo.Text = .BatchNo
                    End If
                    If m_ProductInfo.ItemSizeFlag = "Y" Then
                        txtA1_ItemSize.Text = .ItemSize
                    End If
                    If m_ProductInfo.ItemColorFlag = "Y" Then
                        txtA1_ItemColor.Text = .ItemColor
                    End If
                    If m_ProductInfo.ItemClassFlag = "Y" Then
                        txtA1_ItemClass.Text = .ItemClass
                    End If
                    If m_ProductInfo.SupplierFlag = "Y" Then
                        txtA2_Supplier.Text = .Supplier
                    End If
                    If m_ProductInfo.OwnerFlag = "Y" Then
                        txtA2_Owner.Text = .Owner
                    End If
                    If m_ProductInfo.CountryOriginFlag = "Y" Then
                        txtA1_CountryOrigin.Text = .CountryOrigin
                    End If
                    ' Packing and quantity are copied together under the single non-standard-pack
                    ' flag.
                    If m_ProductInfo.NonStandardPackFlag = "Y" Then
                        txtA2_PPQPacking.Text = .PPQPacking
                        txtA2_PPQQty.Text = .PPQQty
                    End If
                    txtA4_LineRemark.Text = .Remarks
                    ' For serial flag "Y" or "T", the quantity cannot be typed and the serial
                    ' button is shown. Any other value reverses both settings, so they never stay
                    ' stale from the previous item.
                    If m_ProductInfo.SerialNoFlag = "Y" Or m_ProductInfo.SerialNoFlag = "T" Then
                        btnTQ_Serial.Visible = True
                        txtTQ_Qty.ReadOnly = True
                    Else
                        btnTQ_Serial.Visible = False
                        txtTQ_Qty.ReadOnly = False
                    End If
                    If m_ProductInfo.ExpiryDateFlag = "Y" Then
                        ' On this path the dates are assigned directly, while the list path below
                        ' parses them from display text.
                        txtA1_ExpiryDate.DateValue = .ExpiryDate
                    End If
                    If m_ProductInfo.MfgDateFlag = "Y" Then
                        txtA1_MfgDate.DateValue = .MfgDate
                    End If
                    ' Overwrite values in tabpage A3
                    If chkA3_KeepValues.Checked = False Then
                        txtA3_UDF1.Text = .UDF1
                        txtA3_UDF2.Text = .UDF2
                        txtA3_UDF3.Text = .UDF3
                        txtA3_UDF4.Text = .UDF4
                        txtA3_UDF5.Text = .UDF5
                    Else
                        ' With keep-values checked, a box is filled only when it is empty and the
                        ' line value is not. For example, a box holding "A" with a line value "B"
                        ' keeps "A", while an empty box with line value "B" becomes "B".
                        If (txtA3_UDF1.Text = "") And (.UDF1 <> "") Then
                            txtA3_UDF1.Text = .UDF1
                        End If
                        If (txtA3_UDF2.Text = "") And (.UDF2 <> "") Then
                            txtA3_UDF2.Text = .UDF2
                        End If
                        If (txtA3_UDF3.Text = "") And (.UDF3 <> "") Then
                            txtA3_UDF3.Text = .UDF3
                        End If
                        If (txtA3_UDF4.Text = "") And (.UDF4 <> "") Then
                            txtA3_UDF4.Text = .UDF4
                        End If
                        If (txtA3_UDF5.Text = "") And (.UDF5 <> "") Then
                            txtA3_UDF5.Text = .UDF5
                        End If
                    End If

                    ' Overwrite values in tabpage A3a
                    If chkA3a_KeepValues.Checked = False Then
                        ' Tab page A3a follows the same overwrite or fill-blanks rule, using its
                        ' own check box.
                        txtA3a_UDF6.Text = .UDF6
                        txtA3a_UDF7.Text = .UDF7
                        txtA3a_UDF8.Text = .UDF8
                        txtA3a_UDF9.Text = .UDF9
                        txtA3a_UDF10.Text = .UDF10
                    Else
                        If (txtA3a_UDF6.Text = "") And (.UDF6 <> "") Then
                            txtA3a_UDF6.Text = .UDF6
                        End If
                        If (txtA3a_UDF7.Text = "") And (.UDF7 <> "") Then
                            txtA3a_UDF7.Text = .UDF7
                        End If
                        If (txtA3a_UDF8.Text = "") And (.UDF8 <> "") Then
                            txtA3a_UDF8.Text = .UDF8
                        End If
                        If (txtA3a_UDF9.Text = "") And (.UDF9 <> "") Then
                            txtA3a_UDF9.Text = .UDF9
                        End If
                        If (txtA3a_UDF10.Text = "") And (.UDF10 <> "") Then
                            txtA3a_UDF10.Text = .UDF10
                        End If
                    End If


                End If

            End With
            ' Both item boxes record their current text after all fields are set. This runs on
            ' both customisation branches, even though only one of the boxes was filled.
            txtTQ_ItemNo.Tag_Validating = txtTQ_ItemNo.Text
            txtTHB_ItemNo.Tag_Validating = txtTHB_ItemNo.Text
            ' The current tab is saved as the previous one before the switch: tab 16 for the
            ' customised field set, tab 2 otherwise.
            Select Case m_ClientInfo.CustomisationCode
                Case "BELDAVIK", "2"
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(16, True)
                Case Else
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(2, True)
            End Select
        Else
            ' On the non-ASN path the data is read from the first selected list row. With no
            ' selection, the sub only beeps.
            If lvwD_Listview.SelectedIndices.Count > 0 Then
                ASNLineIndex = lvwD_Listview.SelectedIndices.Item(0)
                ' These customisations do not accept a list selection here; they beep and change
                ' nothing.
                If m_ClientInfo.CustomisationCode = "BELDAVIK" Or m_ClientInfo.CustomisationCode = "2" Then
                    Beep()
                Else
                    ' The row's columns are read by position: 1 item, 9 description, 6 grade, 4
                    ' ASN quantity and 5 UOM. Later columns 7 to 19 are literal positions too, and
                    ' the rest use D_LV_ constants. Any change to the list view column layout must
                    ' be matched here.
                    txtTQ_ItemNo.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(1).Text
                    EnableTextBoxesFromProductAttr(txtTQ_ItemNo)
                    txtTQ_ItemDescription.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(9).Text
                    txtTQ_Grade.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(6).Text
                    txtTQ_ASNQty.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(4).Text
                    ' On this path the UOM always comes from the row, with no last-UOM check.
                    txtTQ_UOM.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(5).Text

                    ' m_ProductInfo is re-keyed to the new item after
                    ' EnableTextBoxesFromProductAttr has run, and before the flag tests that
                    ' follow read it.
                    If m_ProductInfo.ItemNo <> txtTQ_ItemNo.Text Then
                        m_ProductInfo.ItemNo = txtTQ_ItemNo.Text
                    End If
                    If m_ProductInfo.LotNoFlag = "Y" Then
                        txtA1_LotNo.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(7).Text
                    End If
                    If m_ProductInfo.BatchNoFlag = "Y" Then
                        txtA1_BatchNo.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(8).Text
                    End If
                    If m_ProductInfo.ItemSizeFlag = "Y" Then
                        txtA1_ItemSize.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(10).Text
                    End If
                    If m_ProductInfo.ItemColorFlag = "Y" Then
                        txtA1_ItemColor.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(11).Text
                    End If
                    If m_ProductInfo.ItemClassFlag = "Y" Then
                        txtA1_ItemClass.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(12).Text
                    End If
                    If m_ProductInfo.SupplierFlag = "Y" Then
                        txtA2_Supplier.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(13).Text
                    End If
                    If m_ProductInfo.OwnerFlag = "Y" Then
                        txtA2_Owner.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(14).Text
                    End If
                    If m_ProductInfo.CountryOriginFlag = "Y" Then
                        txtA1_CountryOrigin.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(15).Text
                    End If
                    If m_ProductInfo.NonStandardPackFlag = "Y" Then
                        txtA2_PPQPacking.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(16).Text
                        txtA2_PPQQty.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(17).Text
                    End If
                    ' The line remark is copied whatever the flags say.
                    txtA4_LineRemark.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(18).Text
                    If m_ProductInfo.SerialNoFlag = "Y" Or m_ProductInfo.SerialNoFlag = "T" Then
                        btnTQ_Serial.Visible = True
                        txtTQ_Qty.ReadOnly = True
                    Else
                        btnTQ_Serial.Visible = False
                        txtTQ_Qty.ReadOnly = False
                    End If
                    If m_ProductInfo.ExpiryDateFlag = "Y" Then
                        ' The displayed date text is parsed back using the user profile's date
                        ' format, so it must match how the row was formatted.
                        txtA1_ExpiryDate.DateValue = DBDateFromText(lvwD_Listview.Items(ASNLineIndex) _
                            .SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat)
                    End If
                    If m_ProductInfo.MfgDateFlag = "Y" Then
                        txtA1_MfgDate.DateValue = DBDateFromText(lvwD_Listview.Items(ASNLineIndex) _
                            .SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat)
                    End If

                    ' Overwrite values in tabpage A3
                    If chkA3_KeepValues.Checked = False Then
                        ' UDF1 is read from literal column 19, while UDF2 to UDF5 use constants.
                        txtA3_UDF1.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(19).Text
                        txtA3_UDF2.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF2).Text
                        txtA3_UDF3.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF3).Text
                        txtA3_UDF4.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF4).Text
                        txtA3_UDF5.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF5).Text
                    Else
                        ' The keep-values rule is the same as on the ASN path, only applied to the
                        ' row's text.
                        Dim strTest As String

                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(19).Text
                        If (txtA3_UDF1.Text = "") And (strTest <> "") Then
                            txtA3_UDF1.Text = strTest
                        End If
                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF2).Text
                        If (txtA3_UDF2.Text = "") And (strTest <> "") Then
                            txtA3_UDF2.Text = strTest
                        End If
                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF3).Text
                        If (txtA3_UDF3.Text = "") And (strTest <> "") Then
                            txtA3_UDF3.Text = strTest
                        End If
                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF4).Text
                        If (txtA3_UDF4.Text = "") And (strTest <> "") Then
                            txtA3_UDF4.Text = strTest
                        End If
                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF5).Text
                        If (txtA3_UDF5.Text = "") And (strTest <> "") Then
                            txtA3_UDF5.Text = strTest
                        End If
                    End If

                    ' Overwrite values in tabpage A3a
                    If chkA3a_KeepValues.Checked = False Then
                        ' UDF6 to UDF10 are all read through D_LV_ constants.
                        txtA3a_UDF6.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF6).Text
                        txtA3a_UDF7.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF7).Text
                        txtA3a_UDF8.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF8).Text
                        txtA3a_UDF9.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF9).Text
                        txtA3a_UDF10.Text = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF10).Text
                    Else
                        ' The same fill-blanks rule applies to tab A3a.
                        Dim strTest As String

                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF6).Text
                        If (txtA3a_UDF6.Text = "") And (strTest <> "") Then
                            txtA3a_UDF6.Text = strTest
                        End If

                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF7).Text
                        If (txtA3a_UDF7.Text = "") And (strTest <> "") Then
                            txtA3a_UDF7.Text = strTest
                        End If

                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF8).Text
                        If (txtA3a_UDF8.Text = "") And (strTest <> "") Then
                            txtA3a_UDF8.Text = strTest
                        End If

                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF9).Text
                        If (txtA3a_UDF9.Text = "") And (strTest <> "") Then
                            txtA3a_UDF9.Text = strTest
                        End If

                        strTest = lvwD_Listview.Items(ASNLineIndex).SubItems(D_LV_UDF10).Text
                        If (txtA3a_UDF10.Text = "") And (strTest <> "") Then
                            txtA3a_UDF10.Text = strTest
                        End If
                    End If

                    ' Only the standard item box is tagged here, since the customised fields are
                    ' never filled on this path.
                    txtTQ_ItemNo.Tag_Validating = txtTQ_ItemNo.Text

                    ' The current tab is recorded before moving to tab 2, as on the ASN path.
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(2, True)
                End If
            Else
                ' No row is selected, so the user gets a beep and nothing is filled.
                Beep()
            End If
        End If

    End Sub

#End Region

End Class
