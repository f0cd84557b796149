Option Explicit On

Imports WMS_RF3.clsTableLogHandler
Imports WMS_RF3_ClassLibrary.clsLogCommon
Imports System.Text
Imports WMS_RF3.modSQL2K
Imports WMS_RF3.modFunctions
Imports WMS_RF3_ClassLibrary.clsCommon
Imports WMS_RF3.modSound
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modGlobalEnums
Imports WMS_RF3.modUI
Imports System.Data.SqlClient

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "2K Form Codes"

    ''' <summary>
    ''' Returns 0 when the task grid is empty or every row posts, -1 when the ASN check finds excess
    ''' qty (nothing is posted then), or the stored procedure's negative return value when a row
    ''' fails, with the server message in OutStatusMsg.
    ''' </summary>
    Private Function TSK_PostTrx_Processing_ORIGINAL(ByRef OutStatusMsg As String) As Integer
        'Purpose:   Post TRX from the Task Builder Interface of the Receiving function.

        '------------
        'Parameters:
        '------------
        'OutStatusMsg - status message returned by the server when posting fails.

        Dim ASNQtyDictionary As Dictionary(Of String, QtyStruct)
        Dim ASNQtyStruct As QtyStruct
        Dim strRecValKey As String
        Dim ExcessQtyErrorMsg As StringBuilder
        Dim intCheckinQty As Integer
        Dim blnExcessQtyErrorFlag As Boolean
        Dim strMsg As String
        Dim ATask As ListViewItem
        Dim ASKUItem As ListViewItem
        Dim MatchingDictionaryEntry As KeyValuePair(Of String, QtyStruct)


        'Check whether there is any record in the task listview.
        If lvwTSK_Listview.Items.Count = 0 Then
            TSK_PostTrx_Processing_ORIGINAL = 0
            Exit Function
        End If

        strMsg = ""
        ShowWaitCursor()

        'If ASN flag is "Y", get all the passed in SKUs' Qty. By doing sum and group of Qty, in case there are multiple same SKUs listed in
        'the task grid. Generate a key-value pair with Key = [SKU No], Value = [Qty]. Then compare the qty with ones in the ASN Task Grid. In case
        'Excess Qty found, set Err code.
        If m_ReceiptHeader.ASNFlag = "Y" Then

            'Get ASN Task Grid Item Qty Data first, as they are need to be compared with Checkin (received) Qty.
            RF3_RECEIPT_GET_ASN_ITEM_QTY()
            ShowWaitCursor()

            'Prepare the Dictionary for storing compare data.
            ASNQtyDictionary = New Dictionary(Of String, QtyStruct)
            ASNQtyStruct = New QtyStruct
            ' In ValidateOnPostTrx mode the grid holds only the scanned SKU (column 1) and qty
            ' (column 2), so each row is resolved here and the item fields are written into
            ' columns 3 to 9. In the other mode those columns are already filled.
            For Each ATask In lvwTSK_Listview.Items
                If m_SKUTrxMode = SKUTrxModeEnum.ValidateOnPostTrx Then
                    strRecValKey = ATask.SubItems(1).Text
                    'Checkdigit check
                    If m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T" Then
                        If clsCheckdigit.VerifyCheckdigit(strRecValKey, _
                            m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False)) = False Then
                            ' A row that fails the checkdigit adds nothing to the dictionary, so
                            ' it takes no part in the ASN comparison.
                            Continue For
                        End If
                    End If

                    'Loading SKU inofrmation
                    blnExcessQtyErrorFlag = False
                    m_SKUInfo.Client = txtH_Client.Text
                    m_SKUInfo.SkuNo = strRecValKey
                    ' Inactive SKUs and SKUs with invalid attributes are left out of the totals in
                    ' the same way.
                    If m_SKUInfo.ItemStatus <> "ACTIVE" Then Continue For
                    If m_SKUInfo.AttributesValidity <> "OK" Then Continue For
                    'Prepare the key. Setup a key with four segments and seperate each by a special character '~'.
                    strRecValKey = m_SKUInfo.ItemNo & "~" & m_SKUInfo.ItemSize & "~" & m_SKUInfo.ItemColor & "~" & m_SKUInfo.ItemClass

                    ' Checkin qty is extended by the SKU's UOM qty before it is compared with the
                    ' ASN qty. For example, 3 scanned in a UOM of 12 gives 36.
                    intCheckinQty = CInt2(ATask.SubItems(2).Text) * m_SKUInfo.LUOMQty

                    'assign values to itens in the list
                    ATask.SubItems(4).Text = m_SKUInfo.ItemNo
                    ATask.SubItems(5).Text = m_SKUInfo.ItemSize
                    ATask.SubItems(6).Text = m_SKUInfo.ItemColor
                    ATask.SubItems(7).Text = m_SKUInfo.ItemClass
                    ATask.SubItems(8).Text = m_SKUInfo.ItemDescription
                    ATask.SubItems(3).Text = intCheckinQty 'put the UOM qty into the key position
                    ATask.SubItems(9).Text = m_SKUInfo.LUOMQty
                Else
                    ' The key must keep the same ItemNo~Size~Color~Class order as the keys built
                    ' from the ASN grid below. Otherwise the same item falls into two entries and
                    ' is never compared.
                    strRecValKey = ATask.SubItems(4).Text & "~" & ATask.SubItems(5).Text & "~" & ATask.SubItems(6).Text & "~" & ATask.SubItems(7).Text
                    ' In this mode column 3 already holds the extended qty.
                    intCheckinQty = CInt2(ATask.SubItems(3).Text)
                End If

                'Now add to the dictionary
                If ASNQtyDictionary.TryGetValue(strRecValKey, ASNQtyStruct) Then
                    ' Several grid rows with the same item add up under one key.
                    ASNQtyStruct.CheckInQty += intCheckinQty
                Else
                    ' First time this key is seen: start from this row's qty with no ASN qty yet.
                    ASNQtyStruct.CheckInQty = intCheckinQty
                    ASNQtyStruct.ASNQty = 0
                End If
                ' Assigning by key adds a new entry or replaces an existing one, so repeated keys
                ' never raise a duplicate-key error.
                ASNQtyDictionary(strRecValKey) = ASNQtyStruct
            Next

            ' Adds the ASN open qty (column 4) under the same four-part key. An ASN line that was
            ' not scanned keeps CheckInQty 0 and is ignored by the comparison.
            For Each ASKUItem In lvwD_Listview.Items
                strRecValKey = ASKUItem.SubItems(1).Text & "~" & ASKUItem.SubItems(10).Text & "~" & ASKUItem.SubItems(11).Text & "~" & ASKUItem.SubItems(12).Text

                'Now add to the dictionary
                intCheckinQty = CInt2(ASKUItem.SubItems(4).Text)
                If ASNQtyDictionary.TryGetValue(strRecValKey, ASNQtyStruct) Then
                    ASNQtyStruct.ASNQty += intCheckinQty
                Else
                    ASNQtyStruct.CheckInQty = 0
                    ASNQtyStruct.ASNQty = intCheckinQty
                End If
                ASNQtyDictionary(strRecValKey) = ASNQtyStruct
            Next

            'Now, compare each Checkin (received) Qty with ASNQty to see whether it has exceeded
            blnExcessQtyErrorFlag = False
            For Each MatchingDictionaryEntry In ASNQtyDictionary
                ' Only items that were scanned and exceed their ASN open qty are flagged. For
                ' example, ASN 10 and scanned 12 raises an error unless one of the client flags
                ' below allows it.
                If MatchingDictionaryEntry.Value.CheckInQty > 0 And _
                    MatchingDictionaryEntry.Value.CheckInQty > MatchingDictionaryEntry.Value.ASNQty Then
                    ' With the unlisted flag not "Y", an item missing from the ASN falls through
                    ' to the excess check. It then passes only if excess receipt is allowed.
                    If MatchingDictionaryEntry.Value.ASNQty = 0 And m_ClientInfo.ReceiptAllowUnlistedItemFlag = "Y" Then
                        'ASNQty = 0 means that the SKU is not in the ASN Task Grid. It is posted as an unlisted item and does not exceed any ASN qty.
                    Else
                        If m_ClientInfo.ReceiptAllowExcessReceiptFlag = "Y" Then
                            'Excess receipt is allowed for this client, so no excess qty error is raised.
                        Else

                            ' The wait cursor is hidden while the message box is shown and
                            ' restored afterwards, because the loop goes on to report every
                            ' offending item.
                            HideWaitCursor()

                            Dim strTempArray() As String
                            ' The key is split back into its four parts. Empty Size, Color or
                            ' Class parts are left out of the message.
                            strTempArray = Split(MatchingDictionaryEntry.Key, "~")
                            ExcessQtyErrorMsg = New StringBuilder
                            ExcessQtyErrorMsg.Append("Item No : ")
                            ExcessQtyErrorMsg.Append(strTempArray(0))
                            ExcessQtyErrorMsg.Append(vbNewLine)
                            If strTempArray(1) <> "" Then
                                ExcessQtyErrorMsg.Append("Size = ")
                                ExcessQtyErrorMsg.Append(strTempArray(1))
                                ExcessQtyErrorMsg.Append(vbNewLine)
                            End If
                            If strTempArray(2) <> "" Then
                                ExcessQtyErrorMsg.Append("Color = ")
                                ExcessQtyErrorMsg.Append(strTempArray(2))
                                ExcessQtyErrorMsg.Append(vbNewLine)
                            End If
                            If strTempArray(3) <> "" Then
                                ExcessQtyErrorMsg.Append("Class = ")
                                ExcessQtyErrorMsg.Append(strTempArray(3))
                                ExcessQtyErrorMsg.Append(vbNewLine)
                            End If
                            ExcessQtyErrorMsg.Append(vbNewLine)
                            Sound_Error()
                            ErrorMsgBox(ExcessQtyErrorMsg.ToString & "has an ASN open qty of " & MatchingDictionaryEntry.Value.ASNQty & " but total SKU extended qty scanned is " & MatchingDictionaryEntry.Value.CheckInQty & ".", "Excess Qty Error")
                            ' The flag is only acted on after the loop, so the user sees one
                            ' message per excess item before anything is refused.
                            blnExcessQtyErrorFlag = True

                            ShowWaitCursor()

                        End If

                    End If

                End If
            Next
            If blnExcessQtyErrorFlag = True Then
                HideWaitCursor()
                ' Returning here happens before any stored procedure call, so the server is
                ' unchanged.
                TSK_PostTrx_Processing_ORIGINAL = -1
                Exit Function
            End If

        End If

        Dim ResultCollectionIndex As Integer
        Dim ResultMsgIndex As Integer
        Dim sqlcmd As SqlCommand
        Dim sqlread As SqlDataReader
        Dim SPResult As Integer
        Dim RecordUpdated As Boolean
        Dim sqlstatus As String
        Dim RecID As Long
        Dim ReceiptLineNo As Integer = SP_RF3_RECEIPT_GET_LAST_RECEIPT_DETAIL_LINE(txtH_Client.Text, txtH_ReceiptNo.Text)

        Dim SupplierNo As String

        sqlcmd = New SqlCommand
        sqlread = Nothing
        TestConnection(sqlcmd)

        sqlstatus = ""
        RecordUpdated = False
        ResultMsgIndex = 0
        SupplierNo = ""
        RecID = 0

        sqlcmd.CommandType = CommandType.StoredProcedure
        ' One command is built once and executed per grid row. Only @sku_no and @sku_qty change
        ' per row, so every posted row shares the header, pallet, carton and attribute values
        ' below.
        sqlcmd.CommandText = "rf3a_receipt_add_sku_to_pallet"

        'NOTE: NO NEED TO VALIDATE ANY VALUE HERE. BECAUSE IF THEY OF INCORRECT FORMAT, THEY HAVE ALREADY BEEN CAUGHT WHEN THEY FIRST SCANNED.
        sqlcmd.Parameters.Add(New SqlParameter("@client", CStr(txtH_Client.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@operator", CStr(g_UserProfile.UserID)))
        sqlcmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        sqlcmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        sqlcmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        sqlcmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        sqlcmd.Parameters.Add(New SqlParameter("@rec_num", SqlDbType.BigInt))
        ' @rec_num is InputOutput. After each execution its Value holds the server's output, so
        ' every row after the first sends the rec_num returned by the previous call.
        sqlcmd.Parameters("@rec_num").Value = CLng(RecID)
        sqlcmd.Parameters("@rec_num").Direction = ParameterDirection.InputOutput
        sqlcmd.Parameters.Add(New SqlParameter("@receipt_no", CStr(txtH_ReceiptNo.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@asn_line_no", SqlDbType.Int))
        sqlcmd.Parameters.Add(New SqlParameter("@client_po_no", CStr(txtH_PONo.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@pallet_no", CStr(cboTSK_PalletNo.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@carton_no", CStr(txtTSK_CartonNo.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@sku_no", ""))
        sqlcmd.Parameters.Add(New SqlParameter("@sku_qty", 0))
        sqlcmd.Parameters.Add(New SqlParameter("@grade", CStr(txtTQ_Grade.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@lot_no", CStr(txtA1_LotNo.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@batch_no", CStr(txtA1_BatchNo.Text)))
        ' A supplier entered on the line overrides the receipt header supplier.
        SupplierNo = IIf(txtA2_Supplier.Text <> "", CStr(txtA2_Supplier.Text), CStr(txtH_Supplier.Text))
        sqlcmd.Parameters.Add(New SqlParameter("@supplier", CStr(SupplierNo)))
        sqlcmd.Parameters.Add(New SqlParameter("@owner", CStr(txtA2_Owner.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@expiry_date", DBDateFromText(txtA1_ExpiryDate.Text, g_UserProfile.DateFormat)))
        sqlcmd.Parameters.Add(New SqlParameter("@mfg_date", DBDateFromText(txtA1_MfgDate.Text, g_UserProfile.DateFormat)))
        sqlcmd.Parameters.Add(New SqlParameter("@custom_lot_no", CStr(txtA1_CustomLotNo.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@country_origin", CStr(txtA1_CountryOrigin.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@catch_weight", CType(txtA2_CatchWeight.DecimalValue, Decimal)))
        sqlcmd.Parameters.Add(New SqlParameter("@catch_weight_out", DBNull.Value))
        sqlcmd.Parameters.Add(New SqlParameter("@user_defined", DBNull.Value))
        sqlcmd.Parameters.Add(New SqlParameter("@udf1", CStr(txtA3_UDF1.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@udf2", CStr(txtA3_UDF2.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@udf3", CStr(txtA3_UDF3.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@udf4", CStr(txtA3_UDF4.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@udf5", CStr(txtA3_UDF5.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@line_remark", CStr(txtA4_LineRemark.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@udf6", CStr(txtA3a_UDF6.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@udf7", CStr(txtA3a_UDF7.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@udf8", CStr(txtA3a_UDF8.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@udf9", CStr(txtA3a_UDF9.Text)))
        sqlcmd.Parameters.Add(New SqlParameter("@udf10", CStr(txtA3a_UDF10.Text)))
        ' A negative return value marks a failed row (see the check after execution).
        sqlcmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        sqlcmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ResultCollectionIndex = -1

        ' Posting sends the scanned qty from column 2, not the extended qty written to column 3.
        For Each ATask In lvwTSK_Listview.Items
            ResultCollectionIndex += 1
            strRecValKey = ATask.SubItems(1).Text
            intCheckinQty = CInt2(ATask.SubItems(2).Text)

            ' Rows with no SKU or a qty of zero or less are not sent.
            If strRecValKey <> "" And intCheckinQty > 0 Then
                sqlcmd.Parameters("@sku_no").Value = strRecValKey
                sqlcmd.Parameters("@sku_qty").Value = intCheckinQty

                'Execute the stored procedure
                sqlcmd.ExecuteNonQuery()
                ' The status text returned to the caller comes from @sqlmsg.
                sqlstatus = CStr(sqlcmd.Parameters("@sqlmsg").Value)
                RecID = CLng(sqlcmd.Parameters("@rec_num").Value)
                SPResult = CInt(sqlcmd.Parameters("RETURN_VALUE").Value)

                ' The first failing row stops the loop. Rows posted before it are removed from the
                ' grid below, while the failing row and all later rows stay for the next POST TRX.
                If (SPResult < 0) Then
                    OutStatusMsg = sqlstatus
                    RecordUpdated = True
                    Exit For
                Else
                    ' Clearing the item text marks the row as posted so the removal loop below
                    ' deletes it.
                    ATask.Text = ""
                    ATask.SubItems(1).Text = ""
                    ATask.SubItems(2).Text = ""
                    ATask.SubItems(3).Text = ""
                    ATask.SubItems(4).Text = ""
                    ATask.SubItems(5).Text = ""
                    ATask.SubItems(6).Text = ""
                    ATask.SubItems(7).Text = ""
                    ATask.SubItems(8).Text = strRecValKey & " POSTED"
                    ATask.SubItems(9).Text = ""
                End If
            End If
        Next

        'Now, delete these recrods from the listview
        Dim ItemCount As Integer = lvwTSK_Listview.Items.Count
        If ItemCount > 0 Then
            ' Removal walks backwards so RemoveAt does not shift rows that have not been checked
            ' yet.
            Dim LineCounter As Integer = ItemCount - 1
            Do While LineCounter >= 0
                If lvwTSK_Listview.Items.Item(LineCounter).Text = "" Then lvwTSK_Listview.Items.RemoveAt(LineCounter)
                LineCounter = LineCounter - 1
            Loop
        End If

        If RecordUpdated Then
            If SPResult <> 0 Then
                ' A failure is only recorded when SPResult is negative, so the caller receives
                ' that code.
                ResultMsgIndex = SPResult
            Else
                ResultMsgIndex = -1
            End If
        End If

        HideWaitCursor()
        'Set return value
        TSK_PostTrx_Processing_ORIGINAL = ResultMsgIndex
    End Function

#End Region

#Region "Task Builder Events"

    ''' <summary>
    ''' Checks run in order and stop at the first failure. Most of them record the current tab as
    ''' previous and switch to page P05 so the missing field can be entered.
    ''' </summary>
    Private Sub btnTS_StartScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_StartScan.Click
        'Purpose:   Start scanning serials in the Task Builder Interface of the Receiving function.

        '------------
        'Parameters:
        '------------
        'sender

        'Don't allow receiving if the Client is doing a STOCKTAKE exercise
        If m_ClientInfo.StkcountStocktakeFlag = "Y" Then
            Sound_Error()
            ErrorMsgBox(m_ClientInfo.Client & " is currently doing a STOCKTAKE evercise. No receiving is allowed.", Me.Text)
            Exit Sub
        End If

        'Check whether Pallet NO is spcified
        If cboTQ_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboTQ_PalletNo.Focus()
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TABEnum.P05, True)
            Exit Sub
        End If

        'Check whether Item No is spcified
        If txtTQ_ItemNo.Text = "" Or txtTQ_ItemDescription.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TABEnum.P05, True)
            Exit Sub
        End If

        'Check whether the item is a serialised item
        If m_ProductInfo.SerialNoFlag = "N" Then
            Sound_Error()
            ErrorMsgBox("Item " & txtTQ_ItemNo.Text & " is not a Serialised product.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TABEnum.P05, True)
            Exit Sub
        End If

        'Check whether Grade is specified
        If txtTQ_Grade.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Grade must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Grade, False)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TABEnum.P05, True)
            Exit Sub
        End If

        'Check whether UOM is specified
        If txtTQ_UOM.Text = "" Then
            Sound_Error()
            ErrorMsgBox("UOM must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_UOM, False)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TABEnum.P05, True)
            Exit Sub
        End If

        'Check whether the Carton No is needed. It is needed only when the CartonNo option is set.
        If chkTS_CartonNo.Checked = True Then
            If txtTS_CartonNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Carton No must be specified.", Me.Text)
                SetFocusTextbox(txtTS_CartonNo, False)
                Exit Sub
            Else
                'Check for existence of specified Carton No
                m_CartonInfo.Client = txtH_Client.Text
                m_CartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                m_CartonInfo("CARTON") = txtTS_CartonNo.Text
                If m_CartonInfo.CartonExists Then
                    ' A carton that already exists is accepted only when it is on the same pallet.
                    If m_CartonInfo.PalletNo <> cboTQ_PalletNo.Text Then
                        Sound_Error()
                        ErrorMsgBox("Carton " & txtTS_CartonNo.Text & " already exists on pallet " & m_CartonInfo.PalletNo & _
                                " in location (" & m_CartonInfo.Warehouse & "," & m_CartonInfo.Location & ").", _
                                Me.Text)
                        SetFocusTextbox(txtTS_CartonNo, False)
                        Exit Sub
                    End If
                End If
            End If
        End If

        'Enhancement 1441: Prevent Receiving for ASN if the Qty of a SKU for a PO No has exceeded
        'the Open ASN Qty and Excess Receiving is not allowed for the Client.
        If m_ReceiptHeader.ASNFlag = "Y" Then
            If m_ClientInfo.ReceiptAllowExcessReceiptFlag = "N" Then
                If m_ASNLineNo_Matched = MatchReturnCodeEnum.ExcessQtyAlreadyReceived Then
                    'This exit just before it is to establush connection to the server to check for current ASN Open Qty against Already Received Qty.
                    'This is needed so that the most up-to-date information of the Received Qty is used for comparison.
                    Sound_Error()
                    ErrorMsgBox("As Excess Qty receiving is not allowed for client " & txtH_Client.Text & ", please retrieve the balanced ASN Qty first.", Me.Text)
                    SetFocusTextbox(txtTQ_ItemNo, False)
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(TABEnum.P05, True)
                    'Call MatchReceiptASNLine() to check whether the ASN Open Qty has already been exceeded or not. If so, reload the ASN Task Grid
                    'so that the Already Received Qty can get updated and displayed in the grid.
                    MatchReceiptASNLine()
                    Exit Sub
                End If
            End If

        End If

        ' Start, Abort and Post are toggled as a set: Start disabled while a scan is open, Abort
        ' and Post enabled. ResetTrxSerialPage and a successful post reverse this.
        Panel_TS.Enabled = True
        cboTS_ActionMode.SelectedIndex = ActionEnum.Add
        ' Every new scan starts with an empty serial grid.
        lvwTS_Listview.Items.Clear()
        EnableTextbox(txtTS_SerialNo, True)
        txtTS_SerialNo.Text = ""
        txtTS_ScanQtyTotal.Text = ""
        btnTS_StartScan.Enabled = False
        btnTS_AbortScan.Enabled = True
        btnTS_PostTrx.Enabled = True
        SetFocusTextbox(txtTS_SerialNo, False)

    End Sub

    Private Sub btnTS_AbortScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_AbortScan.Click
        'Purpose:   Abort serial scanning attempt in the Task Builder Interface of the Receiving function.

        '------------
        'Parameters:
        '------------
        'sender

        If lvwTS_Listview.Items.Count > 0 Then
            Sound_Attention()
            ' The confirmation is only asked when serials are in the grid. An empty grid resets
            ' without a prompt.
            If YesNoMsgBox("Serials in the grid have not been posted into the server. Are you sure you want to abort and lose all these serials?", "Confirm Abort", 1) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        ResetTrxSerialPage()

    End Sub

    Private Sub ResetTrxSerialPage()
        ' Abort also unchecks the carton option, unlike a successful post, which keeps it checked
        ' and only clears the carton number.
        chkTS_CartonNo.Checked = False
        btnTS_NewCartonNo.Enabled = False
        EnableTextbox(txtTS_CartonNo, chkTS_CartonNo.Checked)
        cboTS_ActionMode.SelectedIndex = ActionEnum.Add
        Panel_TS.Enabled = False
        EnableTextbox(txtTS_SerialNo, False)
        txtTS_SerialNo.Text = ""
        txtTS_ScanQtyTotal.Text = ""
        lvwTS_Listview.Items.Clear()
        btnTS_StartScan.Enabled = True
        btnTS_AbortScan.Enabled = False
        btnTS_PostTrx.Enabled = False
    End Sub

    Private Sub btnTS_PostTrx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_PostTrx.Click
        'Purpose:   Post TRX X from the Task Builder Interface of the Receiving function.

        '------------
        'Parameters:
        '------------
        'sender

        Dim intErrCode As Integer

        'Check whether Pallet NO is spcified
        If cboTQ_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboTQ_PalletNo.Focus()
            Exit Sub
        End If

        If chkTS_CartonNo.Checked = True And txtTS_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtTS_CartonNo, False)
            Exit Sub
        End If

        ' For SerialNoFlag "R" with more than one serial per unit, the serial count must be a
        ' whole multiple of NumSerial. For example, NumSerial 3 with 7 scanned gives 7 Mod 3 = 1,
        ' and the message asks for (7 \ 3 + 1) * 3 = 9 serials.
        If m_ProductInfo.SerialNoFlag = "R" And m_ProductInfo.NumSerial > 1 Then
            If lvwTS_Listview.Items.Count Mod m_ProductInfo.NumSerial > 0 Then
                Sound_Error()
                ErrorMsgBox("For product " & m_ProductInfo.ItemNo & ", " & CStr(m_ProductInfo.NumSerial) & _
                            " serials are required for each " & lblTQ_ASNUOM.Text & " of the item. The number of serials " & _
                            lvwTS_Listview.Items.Count & " is currently insufficient. You need to scan at least " & _
                            CInt((lvwTS_Listview.Items.Count \ m_ProductInfo.NumSerial + 1) * m_ProductInfo.NumSerial) & " serials. ", Me.Text)
                txtTS_SerialNo.Focus()
                Exit Sub
            End If
        End If


        intErrCode = TS_PostTrx_Processing()

        ' On error the grid and buttons are left as they are, so POST TRX can be pressed again to
        ' resume.
        If intErrCode <> 0 Then
            Sound_Error()
            ErrorMsgBox("Database was only partially updated. Please click POST TRX button to resume transaction posting!", "DB Update Error")
            SetFocusTextbox(txtTS_SerialNo, False)
            Exit Sub
        End If

        'PostTrx successful here
        EnableTextbox(txtTS_SerialNo, False)
        txtTS_SerialNo.Text = ""
        lvwTS_Listview.Items.Clear()
        ' Only the carton number is cleared. The carton option stays as set for the next scan.
        If chkTS_CartonNo.Checked Then txtTS_CartonNo.Text = ""
        txtTS_ScanQtyTotal.Text = ""
        If cboTS_ActionMode.SelectedIndex <> ActionEnum.Add Then cboTS_ActionMode.SelectedIndex = ActionEnum.Add
        Panel_TS.Enabled = False
        btnTS_StartScan.Enabled = True
        btnTS_AbortScan.Enabled = False
        btnTS_PostTrx.Enabled = False
        SwitchTabPage(TABEnum.P05, True)

    End Sub

#End Region

End Class
