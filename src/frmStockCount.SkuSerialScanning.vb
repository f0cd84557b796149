' Handles barcode scanning on two tabs of the stock count form. One tab tallies SKU scans in a
' list view; the other collects serial numbers. On each tab an action-mode combo box switches
' between adding and removing entries. Each scan passes through data-identifier handling and, when
' enabled, check-digit verification before the list is touched. The serial list is sent to the
' rf3_stkcount_update_serial stored procedure one row per call: rows that succeed are removed and
' failed rows stay for a retry. A stored retry location and pallet decide whether the count number
' is reset before an update and incremented after it, so retrying the same location and pallet
' reuses the count.
#Region " Imports "

Imports System.Data.SqlClient

#End Region

Partial Public Class frmStockCount
	Inherits System.Windows.Forms.Form

#Region "   Global Variable Definitions "

#End Region
#Region "   Windows Form Designer generated code "

#End Region
#Region "   Tab Page TSK Procedures "

    ''' <summary>
    ''' Acts only when Enter is released. SKU list columns are 0 row number, 1 scanned code, 2 scan
    ''' count, 3 accumulated location UOM quantity, 4 item number, 5 size, 6 colour, 7 class, 8
    ''' description, and 9 the location UOM quantity added per scan. Rows are matched on column 1,
    ''' the code as scanned, so two different barcodes of the same item occupy separate rows.
    ''' </summary>
    Private Sub txtTSK_SkuNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_SkuNo.KeyUp
        Const THIS_PROC_NAME As String = "txtTSK_SkuNo_KeyUp"

        Dim sCurrentItemNo As String = ""
        Dim iStatus As Integer = 0

        Dim blnItemFound As Boolean = False
        Dim iActionMode As Integer              ' Add/Del Action Mode
        Dim iOH_Qty As Integer
        Dim dblLoc_UOM_Qty As Double

        Dim dblDI_LUOM_Qty As Double
        Dim iItem_Qty As Integer

        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtTSK_SkuNo)
            sCurrentItemNo = txtTSK_SkuNo.Text
            ' A negative status rejects the scan and leaves the text for correction. The entry was
            ' captured beforehand so the message shows what was typed.
            iStatus = DI_ProcessSKUText(txtTSK_SkuNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)

            If iStatus < 0 Then
                Call Sound_Error()
                Call ErrorMsgBox("""" & sCurrentItemNo & """" & " does not contain a valid SKU number!", Me.Text)
                Call SetFocusTextbox(txtTSK_SkuNo, False)
                Return
            End If

            ' An empty result after data-identifier handling ends quietly, with no error message.
            If txtTSK_SkuNo.Text = "" Then Return

            ' GS1-128 processing
            If clsGS1_128.ProcessingEnabled Then
                Call clsGS1_128.Parse(txtTSK_SkuNo.Text)
                Call clsGS1_128.UpdateItemNoTextBox(txtTSK_SkuNo)
            End If

            ' Re-read because the textbox itself is handed to the DI and GS1-128 routines, so
            ' later checks must use its current contents.
            sCurrentItemNo = txtTSK_SkuNo.Text

            If sCurrentItemNo = "" Then Return

            ' Flag Y or T turns verification on, and T passes True as the third argument of
            ' VerifyCheckdigit. A failure clears the entry before refocusing.
            If m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T" Then

                If Not clsCheckdigit.VerifyCheckdigit(sCurrentItemNo, m_ClientInfo.SerialCheckdigitType, CBool(IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False))) Then

                    Call Sound_Error()
                    Call ErrorMsgBox(txtTSK_SkuNo.Text & " Checkdigit Error!", Me.Text)
                    txtTSK_SkuNo.Text = ""
                    Call SetFocusTextbox(txtTSK_SkuNo, False)
                    Return

                Else

                    If sCurrentItemNo <> txtTSK_SkuNo.Text Then
                        txtTSK_SkuNo.Text = sCurrentItemNo

                    End If

                End If
            End If

            ' Get Mode (ADD or DEL) Instruction
            iActionMode = cboTSK_ActionMode.SelectedIndex

            ' Index 0 is addition and any other index is deletion; the combo handler only lets
            ' index 1 stay selected besides 0.
            If iActionMode = 0 Then
                ' ADDITION 

                Dim iCurrentItemNo As Integer = -1
                Dim objItem As ListViewItem

                ' Find if Item is already scanned
                For Each objItem In lvwTSK_Listview.Items
                    ' iCurrentItemNo is the zero-based position of objItem, used by EnsureVisible
                    ' to scroll to the matched row.
                    iCurrentItemNo = iCurrentItemNo + 1
                    If objItem.SubItems(1).Text = sCurrentItemNo Then

                        iItem_Qty = CInt2(objItem.SubItems(2).Text)
                        dblDI_LUOM_Qty = CDbl2(objItem.SubItems(9).Text)

                        dblLoc_UOM_Qty = CDbl2(objItem.SubItems(3).Text)

                        ' Each repeat scan adds one to the count and adds column 9 to column 3.
                        ' For example, count 2 with column 3 at 24 and column 9 at 12 becomes
                        ' count 3 and 36.
                        iItem_Qty = iItem_Qty + 1
                        dblLoc_UOM_Qty = dblLoc_UOM_Qty + dblDI_LUOM_Qty

                        objItem.SubItems(2).Text = CStr(iItem_Qty)
                        objItem.SubItems(3).Text = CStr(dblLoc_UOM_Qty)

                        objItem.Selected = True
                        Me.lvwTSK_Listview.EnsureVisible(iCurrentItemNo)

                        blnItemFound = True
                        ' The scan total counts every scan across all rows, not the number of
                        ' rows.
                        txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)
                        Exit For
                    End If
                Next objItem

                ' Item is not already scanned. Add new item to lvwListView
                If Not blnItemFound Then
                    Dim blnProcessSKU As Boolean
                    blnProcessSKU = False
                    ' Client and SkuNo are assigned first, and the ItemStatus, SerialNoFlag and
                    ' item fields read below are taken to describe this client and code.
                    m_SKUInfo.Client = txtN_Client.Text
                    m_SKUInfo.SkuNo = sCurrentItemNo

                    Dim sStatusMsg As String
                    sStatusMsg = ""

                    ' Only ACTIVE items without serial flag Y or T may be added. An empty status
                    ' gets the undefined-SKU message; any other status names the item and its
                    ' status.
                    If m_SKUInfo.ItemStatus <> "ACTIVE" Then
                        If m_SKUInfo.ItemStatus = "" Then
                            sStatusMsg = sCurrentItemNo & " is not a defined SKU/Barcode No for client " & txtN_Client.Text & "."
                        Else
                            sStatusMsg = sCurrentItemNo & " is an SKU number for the " & m_SKUInfo.ItemNo & " item which is currently in " & m_SKUInfo.ItemStatus & " status. Only items with ACTIVE status can be transacted."
                        End If
                    Else
                        If InStr("YT", m_SKUInfo.SerialNoFlag) > 0 Then
                            sStatusMsg = SKU_Text(sCurrentItemNo, m_SKUInfo.ItemNo) & " is a product requiring Serial Numbers to be supplied, and thus cannot be transacted by SKU."
                        Else
                            blnProcessSKU = True
                        End If
                    End If

                    If Not blnProcessSKU Then
                        Call Sound_Error()
                        Call ErrorMsgBox(sStatusMsg, Me.Text)

                        txtTSK_SkuNo.Text = ""
                        Call SetFocusTextbox(txtTSK_SkuNo, False)
                        Return
                    End If

                    Dim lv As New System.Windows.Forms.ListViewItem()
                    ' Rows are numbered from 1 in the order first scanned. The new row starts with
                    ' a count of 1, and both quantity columns are set to the item's LUOMQty.
                    lv.Text = CStr(lvwTSK_Listview.Items.Count + 1)
                    lv.SubItems.Add(sCurrentItemNo)         ' Scanned Item No
                    lv.SubItems.Add("1")                    ' iScanned_Qty
                    lv.SubItems.Add(CStr(m_SKUInfo.LUOMQty))       ' dblLoc_UOM_Qty
                    lv.SubItems.Add(m_SKUInfo.ItemNo)      ' DI_ItemNo
                    lv.SubItems.Add(m_SKUInfo.ItemSize)        ' Size
                    lv.SubItems.Add(m_SKUInfo.ItemColor)                    ' Color
                    lv.SubItems.Add(m_SKUInfo.ItemClass)                    ' Class
                    lv.SubItems.Add(m_SKUInfo.ItemDescription)            ' Item Description
                    lv.SubItems.Add(CStr(m_SKUInfo.LUOMQty))           ' DI_LUOM_Qty
                    lvwTSK_Listview.Items.Add(lv)
                    ' Selects and scrolls to the appended row, which is always the last one.
                    lvwTSK_Listview.Items(lvwTSK_Listview.Items.Count - 1).Selected = True
                    lvwTSK_Listview.EnsureVisible(lvwTSK_Listview.Items.Count - 1)

                    txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)

                End If
            Else
                ' DELETION 
                Dim iCurrentItemNo As Integer = -1
                Dim objItem As ListViewItem

                ' Find if Item is already scanned
                For Each objItem In lvwTSK_Listview.Items
                    iCurrentItemNo = iCurrentItemNo + 1
                    ' Uses the same matching as addition, on the scanned code in column 1.
                    If objItem.SubItems(1).Text = sCurrentItemNo Then

                        iItem_Qty = CInt2(objItem.SubItems(2).Text)
                        dblDI_LUOM_Qty = CDbl2(objItem.SubItems(9).Text)

                        dblLoc_UOM_Qty = CDbl2(objItem.SubItems(3).Text)

                        ' The row is never removed, even at zero; a removal scan against a row
                        ' already at 0 changes nothing but still selects it. For example, count 3
                        ' with 36 and 12 per scan drops to count 2 and 24.
                        If iItem_Qty > 0 Then

                            objItem.SubItems(2).Text = CStr(iItem_Qty - 1)                  ' Total Qty
                            objItem.SubItems(3).Text = CStr(dblLoc_UOM_Qty - dblDI_LUOM_Qty) ' OH Qty

                            iOH_Qty = CInt2(txtTSK_ScanQtyTotal.Text)
                            ' Keeps the scan total from going below zero.
                            If iOH_Qty > 0 Then
                                iOH_Qty = iOH_Qty - 1
                                txtTSK_ScanQtyTotal.Text = CStr(iOH_Qty)
                            End If
                        End If

                        objItem.Selected = True
                        Me.lvwTSK_Listview.EnsureVisible(iCurrentItemNo)

                        blnItemFound = True
                        Exit For
                    End If
                Next objItem

                ' Removing a code that was never added only warns; the entry field is still
                ' cleared below.
                If Not blnItemFound Then
                    Call Sound_Error()
                    Call ErrorMsgBox("SKU " & txtTSK_SkuNo.Text & " has not been added to the list." & vbNewLine & vbNewLine & "Nothing to remove.", Me.Text)
                End If
            End If
            ' Both modes clear and refocus the entry field for the next scan. The early-return
            ' error paths above handle their own focus.
            txtTSK_SkuNo.Text = ""
            Call SetFocusTextbox(txtTSK_SkuNo, False)

        End If               ' KeyCode.Enter


    End Sub

    ''' <summary>
    ''' Index 1 paints the combo and panel red for deletion. Any other index is forced back to 0,
    ''' addition, with blue colours.
    ''' </summary>
    Private Sub cboTSK_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTSK_ActionMode.SelectedIndexChanged
        Const THIS_PROC_NAME As String = "cboTSK_ActionMode_SelectedIndexChanged"
        Select Case cboTSK_ActionMode.SelectedIndex
            Case 1
                cboTSK_ActionMode.BackColor = Color.Red
                Panel_TSK.BackColor = Color.FromArgb(255, 192, 192)

            Case Else
                ' Setting the index here raises this event again, which then finds 0 and does not
                ' reassign, so the handler does not loop.
                If cboTSK_ActionMode.SelectedIndex <> 0 Then cboTSK_ActionMode.SelectedIndex = 0
                cboTSK_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TSK.BackColor = Color.FromArgb(192, 192, 255)

        End Select
        Call SetFocusTextbox(txtTSK_SkuNo, False)
    End Sub
#End Region

#Region "   Tab Page TS Procedures "
    ''' <summary>
    ''' Applies the same colour and index handling as the SKU tab, here for serial scans, and
    ''' returns focus to the serial field.
    ''' </summary>
    Private Sub cboTS_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTS_ActionMode.SelectedIndexChanged

        Select Case cboTS_ActionMode.SelectedIndex
            Case 1
                cboTS_ActionMode.BackColor = Color.Red
                Panel_TS.BackColor = Color.FromArgb(255, 192, 192)

            Case Else
                If cboTS_ActionMode.SelectedIndex <> 0 Then cboTS_ActionMode.SelectedIndex = 0
                cboTS_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TS.BackColor = Color.FromArgb(192, 192, 255)

        End Select
        Call SetFocusTextbox(txtTS_SerialNo, False)
    End Sub

    ''' <summary>
    ''' Serials are kept in a single-column list with the serial as the item text. Addition refuses
    ''' a serial already in the list, and deletion removes the matching row outright.
    ''' </summary>
    Private Sub txtTS_SerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTS_SerialNo.KeyUp
        Const THIS_PROC_NAME As String = "txtTS_SerialNo_KeyUp"

        Dim blnSerialFound As Boolean = False
        Dim iActionMode As Integer

        Dim sCurrentSerialNo As String
        Dim sStatusmsg As String

        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtTS_SerialNo)

            ' Unlike the SKU path, this returns a Boolean and reports a missing data identifier
            ' rather than an invalid number.
            If Not DI_ProcessText(txtTS_SerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) Then
                Call Sound_Error()
                Call ErrorMsgBox("""" & txtTS_SerialNo.Text & """" & " must start with Data Identifier " & """" & m_ClientInfo.DataIdentifier.DI_SerialNo & """" & "!", Me.Text)
                Call SetFocusTextbox(txtTS_SerialNo, False)
                Return
            End If


            sCurrentSerialNo = txtTS_SerialNo.Text

            If sCurrentSerialNo = "" Then Return

            If m_ClientInfo.SerialCheckdigitFlag = "Y" Or m_ClientInfo.SerialCheckdigitFlag = "T" Then

                ' Serial verification is driven by SerialCheckdigitFlag: Y or T enables it, and T
                ' passes True as the third argument.
                If Not clsCheckdigit.VerifyCheckdigit(sCurrentSerialNo, m_ClientInfo.SerialCheckdigitType, CBool(IIf(m_ClientInfo.SerialCheckdigitFlag = "T", True, False))) Then

                    Call Sound_Error()
                    Call ErrorMsgBox(txtTS_SerialNo.Text & " Checkdigit Error!", Me.Text)
                    txtTS_SerialNo.Text = ""
                    Call SetFocusTextbox(txtTS_SerialNo, False)
                    Return

                Else

                    If sCurrentSerialNo <> txtTS_SerialNo.Text Then
                        txtTS_SerialNo.Text = sCurrentSerialNo

                    End If

                End If
            End If

            ' Get Mode (ADD or DEL) Instruction
            iActionMode = cboTS_ActionMode.SelectedIndex

            If iActionMode = 0 Then     ' ADDITION 
                Dim iCurrentSerialNo As Integer = -1
                Dim objSerial As ListViewItem

                ' Check Serial Has Not Been Entered Already
                For Each objSerial In lvwTS_Listview.Items
                    iCurrentSerialNo = iCurrentSerialNo + 1
                    ' Matches on the whole serial in the item text. A repeat only highlights the
                    ' existing row and then reports it.
                    If objSerial.Text = sCurrentSerialNo Then
                        lvwTS_Listview.Items.Item(iCurrentSerialNo).Selected = True
                        Me.lvwTS_Listview.EnsureVisible(iCurrentSerialNo)

                        blnSerialFound = True
                        Exit For
                    End If
                Next

                If blnSerialFound = True Then
                    Call Sound_Error()
                    Call ErrorMsgBox("Serial " & sCurrentSerialNo & " has already been added to the current list.", Me.Text)
                    txtTS_SerialNo.Text = ""
                    Call SetFocusTextbox(txtTS_SerialNo, False)
                    Return
                Else
                    ' SerialExists is read after setting Client and SerialNo. An unknown serial is
                    ' refused with a prompt to check it in first.
                    m_SerialInfo.Client = txtN_Client.Text
                    m_SerialInfo.SerialNo = sCurrentSerialNo
                    sStatusmsg = ""

                    If Not m_SerialInfo.SerialExists Then
                        sStatusmsg = "There is no information recorded for the serial " & sCurrentSerialNo & "." & vbNewLine & _
                                  vbNewLine & _
                                  "If serial is valid, please check in this serial to associate this serial with an Item No."
                    End If
                    If sStatusmsg <> "" Then
                        Call Sound_Error()
                        Call ErrorMsgBox(sStatusmsg, Me.Text)
                        txtTS_SerialNo.Text = ""
                        Call SetFocusTextbox(txtTS_SerialNo, False)
                        Return
                    End If

                    ' Don't keep duplicates in the list, as the stock_count serial includes
                    '   client, location, pallet_no and serial_no in the key...
                    lvwTS_Listview.Items.Insert(0, New System.Windows.Forms.ListViewItem(sCurrentSerialNo))
                    ' New serials are inserted at index 0 so the latest scan is on top. For that
                    ' reason selection and scrolling target index 0, and the total is taken from
                    ' the list count rather than incremented.
                    lvwTS_Listview.Items(0).Selected = True
                    lvwTS_Listview.EnsureVisible(0)

                    txtTS_ScanQtyTotal.Text = CStr(lvwTS_Listview.Items.Count)
                End If
            Else                        ' DELETION
                Dim iCurrentSerialNo As Integer = -1
                Dim objSerial As ListViewItem

                ' Find the Serial in the list
                For Each objSerial In lvwTS_Listview.Items
                    iCurrentSerialNo = iCurrentSerialNo + 1
                    If objSerial.Text = sCurrentSerialNo Then
                        lvwTS_Listview.Items.Item(iCurrentSerialNo).Selected = True
                        Me.lvwTS_Listview.EnsureVisible(iCurrentSerialNo)
                        ' The loop exits right after RemoveAt, so enumeration does not continue
                        ' over the changed collection. The total is then recounted from the list.
                        lvwTS_Listview.Items.RemoveAt(iCurrentSerialNo)
                        txtTS_ScanQtyTotal.Text = CStr(lvwTS_Listview.Items.Count)
                        blnSerialFound = True
                        Exit For
                    End If
                Next
                If blnSerialFound = False Then
                    Call Sound_Error()
                    Call ErrorMsgBox("Serial " & sCurrentSerialNo & " has not been added to the list." & vbNewLine & vbNewLine & "Nothing to remove.", Me.Text)
                End If

            End If
            txtTS_SerialNo.Text = ""
            Call SetFocusTextbox(txtTS_SerialNo, False)
        End If               ' KeyCode.Enter
    End Sub

    Private Sub btnTS_Update_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTS_Update.Click
        Call StockCountSerial_Update()
    End Sub

    ''' <summary>
    ''' Preconditions are checked in order: location given, location info loaded when it differs
    ''' from m_StockCountLocation, pallet given, at least one serial listed. Each failure returns
    ''' before anything is sent.
    ''' </summary>
    Private Sub StockCountSerial_Update()
        Const THIS_PROC_NAME As String = "StockCountSerial_Update"

        If txtTQ_Location.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Location being stock counted must be specified.", Me.Text)
            Call SetFocusTextbox(txtTQ_Location, False)
            ' Brings the tab at index 3 forward along with the field just focused.
            TabControl1.SelectedIndex = 3
            Return
        End If

        If txtTQ_Location.Text <> m_StockCountLocation.Location Then
            ' Any nonzero result from GetLocationInfo aborts the update.
            If GetLocationInfo() <> 0 Then
                Call SetFocusTextbox(txtTQ_Location, False)
                TabControl1.SelectedIndex = 3
                Return
            End If
        End If

        If cboTQ_PalletNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Pallet being stock counted must be specified.", Me.Text)
            cboTQ_PalletNo.Focus()

            TabControl1.SelectedIndex = 3
            Return
        End If

        ' Should be serial specific
        If lvwTS_Listview.Items.Count = 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("No serials to process.", Me.Text)
            Return
        End If

        ' A location or pallet different from the stored retry pair means a new transaction, so
        ' the count number is reset here and incremented after the loop. A retry of the same pair
        ' skips both and reuses the count. For example, if the first update of A/P1 fails for 2 of
        ' 5 serials, A/P1 is stored, and pressing update again sends only those 2 under the same
        ' count.
        If m_Serial_RetryLocation <> txtTQ_Location.Text Or m_Serial_RetryPalletNo <> cboTQ_PalletNo.Text Then
            ' Reset the count number - new stock count transaction
            Call StockCountSerial_ResetCount(False)
        End If


        Call ShowWaitCursor()

        Dim objSerial As ListViewItem

        Dim iCurIndex As Integer
        Dim iFirstIndex As Integer
        Dim iLastIndex As Integer

        Dim dtrDataReader As SqlDataReader = Nothing
        Dim cmdMyCommand As New SqlCommand


        ' One command is prepared once and reused for every serial; only @serial_no changes per
        ' row.
        Call TestConnection(cmdMyCommand)

        Dim iSuccessfulItems As Integer
        Dim blnDoRefreshSerials As Boolean
        Dim iRecCount As Integer
        iSuccessfulItems = 0
        blnDoRefreshSerials = False
        iRecCount = 0

        ' Assign more of the Parameter Values
        cmdMyCommand.CommandType = CommandType.StoredProcedure
        cmdMyCommand.CommandText = "rf3_stkcount_update_serial"

        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@client", CStr(txtN_Client.Text)))
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@operator", CStr(g_UserProfile.UserID)))
        ' Output parameters are sized to 50 and 255 characters. Their values are read only after
        ' the reader is closed, which is when ADO.NET fills output and return values.
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmdMyCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmdMyCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@stockcount_no", CStr(txtN_StockCountNo.Text)))
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@count_type", CStr(m_CountType)))
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@warehouse", CStr(g_UserProfile.Warehouse)))
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@location", CStr(txtTQ_Location.Text)))
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", CStr(cboTQ_PalletNo.Text)))
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("@serial_no", CStr("")))


        ' RETURN_VALUE decides the outcome per row: below zero keeps the row for retry, and zero
        ' or above counts as updated.
        cmdMyCommand.Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdMyCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        iCurIndex = -1
        For Each objSerial In lvwTS_Listview.Items

            Dim strSerial_No As String
            Dim strSqlValue As String
            Dim strSqlMessage As String
            Dim lngReturnValue As Integer

            iCurIndex = iCurIndex + 1

            strSerial_No = objSerial.SubItems(0).Text

            ' A blank serial is not sent. It stays blank for later removal, and the total is
            ' reduced by one.
            If strSerial_No = "" Then
                objSerial.Text = ""
                objSerial.SubItems(0).Text = ""
                txtTS_ScanQtyTotal.Text = CStr(CInt2(txtTS_ScanQtyTotal.Text) - 1)
            Else
                cmdMyCommand.Parameters("@serial_no").Value = strSerial_No

                ' Execute the stored procedure on the SQL Server
                Try
                    ' Failures here jump past the read block, with -996 for a SqlException and
                    ' -997 for any other exception. Both are negative, so the row is kept.
                    dtrDataReader = cmdMyCommand.ExecuteReader
                Catch sqlEx2 As System.Data.SqlClient.SqlException
                    strSqlValue = CStr(-996)
                    lngReturnValue = CInt(strSqlValue)
                    strSqlMessage = ExceptionMessage("SQL Exception", sqlEx2, cmdMyCommand)
                    GoTo CheckResult
                Catch ex2 As System.Exception
                    strSqlValue = CStr(-997)
                    lngReturnValue = CInt(strSqlValue)
                    strSqlMessage = ExceptionMessage("Timeout Error", ex2)
                    GoTo CheckResult
                End Try



                Try
                    ' The reader is read once and closed before the output parameters are read.
                    ' Codes -999 and -998 mark failures here, and Finally closes the reader if it
                    ' is still open.
                    dtrDataReader.Read()
                    dtrDataReader.Close()
                    strSqlValue = cmdMyCommand.Parameters("@sqlstatus").Value.ToString
                    strSqlMessage = cmdMyCommand.Parameters("@sqlmsg").Value.ToString
                    lngReturnValue = CType(cmdMyCommand.Parameters("RETURN_VALUE").Value, Integer)

                Catch sqlex As System.Data.SqlClient.SqlException
                    strSqlValue = CStr(-999)
                    lngReturnValue = CInt(strSqlValue)
                    strSqlMessage = ExceptionMessage("SQL Exception", sqlex, cmdMyCommand)
                Catch ex As System.Exception
                    strSqlValue = CStr(-998)
                    lngReturnValue = CInt(strSqlValue)
                    strSqlMessage = ExceptionMessage("Visual Basic error", ex)
                Finally
                    If dtrDataReader IsNot Nothing AndAlso Not dtrDataReader.IsClosed Then dtrDataReader.Close()
                End Try

CheckResult:
                ' Successful rows are blanked rather than removed so the For Each over the list is
                ' not disturbed; the actual removal happens after the loop.
                If lngReturnValue < 0 Then
                    blnDoRefreshSerials = True
                Else
                    iSuccessfulItems = iSuccessfulItems + 1
                    objSerial.Text = ""
                    objSerial.SubItems(0).Text = ""
                    txtTS_ScanQtyTotal.Text = CStr(CInt2(txtTS_ScanQtyTotal.Text) - 1)
                End If
            End If
        Next

        ' Remove any blank items from the list.
        iFirstIndex = lvwTS_Listview.Items.Count - 1
        ' Runs from the last index down so each RemoveAt only shifts rows already checked. For
        ' example, with rows 0 to 4 where 1 and 3 are blank, index 3 goes first, then 1, leaving
        ' the original rows 0, 2 and 4.
        For iLastIndex = iFirstIndex To 0 Step (-1)
            If lvwTS_Listview.Items(iLastIndex).SubItems(0).Text = "" Then
                lvwTS_Listview.Items.RemoveAt(iLastIndex)
            End If
        Next

        ' Recomputed from the remaining rows, replacing the running decrements made in the loop.
        txtTS_ScanQtyTotal.Text = CStr(lvwTS_Listview.Items.Count)

        Call HideWaitCursor()

        ' The retry fields are still unchanged at this point, so this repeats the test made before
        ' the loop. A reset is therefore paired with one increment for a new location or pallet.
        If m_Serial_RetryLocation <> txtTQ_Location.Text Or m_Serial_RetryPalletNo <> cboTQ_PalletNo.Text Then
            Call StockCount_IncrementCountNo(False)
        End If

        ' Any remaining rows are failures, and the current location and pallet are stored as the
        ' retry pair so the next update continues the same count. Only when every row succeeded is
        ' the pair cleared, the list emptied and the detail page refreshed and shown.
        If lvwTS_Listview.Items.Count > 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Some serials could not be updated. Please retry updating.", Me.Text)
            m_Serial_RetryLocation = txtTQ_Location.Text
            m_Serial_RetryPalletNo = cboTQ_PalletNo.Text
        Else
            m_Serial_RetryLocation = ""
            m_Serial_RetryPalletNo = ""
            Call Sound_OK()
            lvwTS_Listview.Items.Clear()
            txtTS_ScanQtyTotal.Text = ""
            Call RefreshDetailPage()
            Call SwitchTabPage(1, True)   ' The Detail Page
        End If

    End Sub

    ''' <summary>
    ''' Resets the count number passing True, where the update path passes False.
    ''' </summary>
    Private Sub btnTS_ResetCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTS_ResetCount.Click
        Call StockCountSerial_ResetCount(True)

    End Sub
#End Region
End Class
