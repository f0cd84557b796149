' Posts counted SKU quantities for one location and pallet of a stock count to SQL Server through
' stored procedures, and resets a pallet's earlier count transactions in SKU or serial mode. Each
' routine first checks that location and pallet are filled. It then builds a stored-procedure
' command with client, operator, count number, count type, warehouse, location and pallet, and
' reads the status, message and return value only after the reader is closed. A negative return
' value, or one of the codes -996 to -999 set when an exception is caught, is shown as an error.
' The SKU update posts each list row in turn, removes the rows that succeeded and keeps the ones
' that failed. m_SKU_RetryLocation and m_SKU_RetryPalletNo remember the location and pallet of a
' partial failure, so a retry on the same pair skips both the reset before posting and the count
' number increment after it.
Option Explicit On

Imports System.Data.SqlTypes
Imports System.Data.SqlDbType
Imports System.Data.SqlClient
Imports Microsoft.WindowsCe.Forms

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    ' Mobile App - to store location info scanned

    Private Sub StockCountSerial_ResetCount(Optional ByVal DisplayInfoMsg As Boolean = False)
        ' **********************************************************
        ' Reset count for entire count serial page
        ' **********************************************************

        Dim oSqlCommand As SqlClient.SqlCommand
        Dim oSqlReader As SqlClient.SqlDataReader
        Dim iReturnCode As Integer
        Dim sErrorMsg As String
        Dim sSqlStatus As String

        ' Both location and pallet must be filled before the reset procedure runs; when one is
        ' missing the routine beeps, focuses that field and switches TabControl1 to index 3
        ' without touching the database.
        If txtTQ_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location being stock counted must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Location, False)
            TabControl1.SelectedIndex = 3
            Return
        End If

        If cboTQ_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet being stock counted must be specified.", Me.Text)
            cboTQ_PalletNo.Focus()
            TabControl1.SelectedIndex = 3
            Return
        End If

        ' The wait cursor shown here is hidden only at CheckResult, which every later path
        ' reaches, including the jumps from the exception handlers.
        ShowWaitCursor()

        oSqlCommand = New SqlClient.SqlCommand
        oSqlReader = Nothing

        ' The command is passed to TestConnection before its text and parameters are set; nothing
        ' else in this routine assigns a connection to it.
        TestConnection(oSqlCommand)

        ' Reset all count transactions for the pallet
        oSqlCommand.CommandType = CommandType.StoredProcedure
        oSqlCommand.CommandText = "rf3_stkcount_update_serial_reset"
        oSqlCommand.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        ' @sqlstatus (50 chars) and @sqlmsg (255 chars) are output parameters; only @sqlmsg and
        ' RETURN_VALUE decide what the user sees.
        oSqlCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        oSqlCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output

        oSqlCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSqlCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        oSqlCommand.Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@count_type", m_CountType))
        oSqlCommand.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        oSqlCommand.Parameters.Add(New SqlParameter("@location", txtTQ_Location.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PalletNo.Text))

        ' RETURN_VALUE carries the procedure's integer return code, and any negative value is
        ' treated as failure at CheckResult.
        oSqlCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSqlCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' An exception during execution jumps straight to CheckResult with -996 for an
        ' SqlException or -997 for anything else, skipping the reading block. Each code is stored
        ' in the status string first and converted back to Integer, so -996 becomes "-996" and
        ' then -996 again.
        Try
            ' 20070216: This code is written but not tested as during development, we didn't
            '           come across a situation where an sql exception will occur in executing 
            '           the following statement.
            oSqlReader = oSqlCommand.ExecuteReader
        Catch sqlExp As SqlException
            sSqlStatus = -996
            iReturnCode = sSqlStatus
            sErrorMsg = ExceptionMessage("SQL Exception", sqlExp, oSqlCommand)
            GoTo CheckResult
        Catch procExp As Exception
            sSqlStatus = -997
            iReturnCode = sSqlStatus
            sErrorMsg = ExceptionMessage("Timeout Error", procExp)
            GoTo CheckResult
        End Try

        ' Output and return-value parameters are filled only once the reader is closed, so Read
        ' and Close must come before the three parameter reads. Failures here use -999 for an
        ' SqlException and -998 otherwise, and the Finally closes a reader left open by an
        ' exception.
        Try
            ' Return execution msg 
            oSqlReader.Read()

            ' Close reader to get sql parameters
            oSqlReader.Close()

            sSqlStatus = oSqlCommand.Parameters("@sqlstatus").Value.ToString
            sErrorMsg = oSqlCommand.Parameters("@sqlmsg").Value.ToString
            iReturnCode = CType(oSqlCommand.Parameters("RETURN_VALUE").Value, Integer)

        Catch sqlExp As SqlException
            sSqlStatus = -999
            iReturnCode = sSqlStatus
            sErrorMsg = ExceptionMessage("SQL Exception", sqlExp, oSqlCommand)
        Catch procExp As Exception
            sSqlStatus = -998
            iReturnCode = sSqlStatus
            sErrorMsg = ExceptionMessage("Visual Basic error", procExp)
        Finally
            If oSqlReader IsNot Nothing AndAlso Not oSqlReader.IsClosed Then oSqlReader.Close()
        End Try

CheckResult:
        HideWaitCursor()

        ' A negative code, whether from the procedure or from a caught exception, ends the routine
        ' with that code and message shown under "Reset Count - Serial"; zero or a positive code
        ' counts as success.
        If iReturnCode < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iReturnCode.ToString & vbCrLf & vbCrLf & _
                        sErrorMsg, "Reset Count - Serial")
            Return
        End If

        ' The confirmation is optional so that callers can run the reset silently.
        If DisplayInfoMsg = True Then
            Sound_OK()
            InfoMsgBox("All count trxs for Pallet " & cboTQ_PalletNo.Text & " in Location " & txtTQ_Location.Text & " resetted back to ZERO.", Me.Text)
        End If

    End Sub

    ''' <summary>
    ''' Button handler only; all validation and posting happen in StockCountSKU_Update.
    ''' </summary>
    Private Sub btnTSK_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_Update.Click

        StockCountSKU_Update()

    End Sub

    ''' <summary>
    ''' Posts every row of lvwTSK_Listview through one reused command, then trims the list down to
    ''' the rows that failed, so pressing Update again retries only those.
    ''' </summary>
    Private Sub StockCountSKU_Update()

        Dim a_Item As ListViewItem
        Dim iIndex As Integer
        Dim oSqlCommand As SqlClient.SqlCommand
        Dim oSqlReader As SqlClient.SqlDataReader
        Dim iReturnCode As Integer
        Dim iUpdateCount As Integer
        Dim iAttemptCount As Integer
        Dim bPreviousError As Boolean
        Dim sErrorMsg As String
        Dim sSqlStatus As String
        Dim sSKUNo As String
        Dim iCount As Integer
        Dim intFailCount As Integer
        Dim intIdx As Integer

        If txtTQ_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location being stock counted must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Location, False)
            TabControl1.SelectedIndex = 3
            Return
        End If

        ' When the typed location differs from the one held in m_StockCountLocation, location
        ' details are fetched again; a non-zero result from GetLocationInfo stops the update
        ' before anything is posted.
        If txtTQ_Location.Text <> m_StockCountLocation.Location Then
            If GetLocationInfo() <> 0 Then
                SetFocusTextbox(txtTQ_Location, False)
                TabControl1.SelectedIndex = 3
                Return
            End If
        End If

        If cboTQ_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet being stock counted must be specified.", Me.Text)
            cboTQ_PalletNo.Focus()
            TabControl1.SelectedIndex = 3
            Return
        End If

        If lvwTSK_Listview.Items.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("No SKUs to process.", Me.Text)
            Return
        End If

        ' 20080402 - if location no is different, reset everything first
        '            do not increment the count no. This is to cater to scenario where
        '            supervisor activates trx number after initial counting
        If m_SKU_RetryLocation <> txtTQ_Location.Text Or m_SKU_RetryPalletNo <> cboTQ_PalletNo.Text Then
            ' A location or pallet other than the pair remembered from an earlier partial failure
            ' first clears that pallet's previous SKU count transactions without a message. A
            ' retry on the same pair keeps the rows already posted. An error from the reset is
            ' reported in its own message box, and posting still goes ahead.
            StockCountSKU_ResetCount()
        End If

        ' -----------------------------------------------------

        ShowWaitCursor()

        ' Sumitt records to sql server
        oSqlCommand = New SqlClient.SqlCommand
        oSqlReader = Nothing

        ' Check connection state before begin update
        TestConnection(oSqlCommand)

        iCount = 0
        iUpdateCount = 0
        bPreviousError = False
        iAttemptCount = 0

        ' Call Stored Procedure to update sku
        oSqlCommand.CommandType = CommandType.StoredProcedure
        ' The command is built once. @sku_no and @sku_count are placeholders overwritten for each
        ' row, while grade, batch and lot come from the same text boxes for every SKU.
        oSqlCommand.CommandText = "rf3_stkcount_update_sku"

        oSqlCommand.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        oSqlCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        oSqlCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output

        oSqlCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSqlCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        oSqlCommand.Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@count_type", m_CountType))
        oSqlCommand.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        oSqlCommand.Parameters.Add(New SqlParameter("@location", txtTQ_Location.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PalletNo.Text))

        oSqlCommand.Parameters.Add(New SqlParameter("@sku_no", ""))
        oSqlCommand.Parameters.Add(New SqlParameter("@sku_count", 0))
        oSqlCommand.Parameters.Add(New SqlParameter("@grade", txtTQ_Grade.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@batch_no", txtA1_BatchNo.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@lot_no", txtA1_LotNo.Text))

        oSqlCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSqlCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        iIndex = -1 ' VB treat listview index starts with 0
        For Each a_Item In lvwTSK_Listview.Items
            iIndex = iIndex + 1
            ' Column 1 of each row holds the SKU number and column 2 the count text, converted
            ' with CInt2.
            sSKUNo = a_Item.SubItems(1).Text
            iCount = CInt2(a_Item.SubItems(2).Text)

            ' Only rows with a SKU number and a count above zero are posted. Any other row is
            ' cleared just like a success, so a row with count 0 disappears without reaching the
            ' database.
            If sSKUNo <> "" And iCount > 0 Then

                oSqlCommand.Parameters("@sku_no").Value = sSKUNo
                oSqlCommand.Parameters("@sku_count").Value = iCount

                ' An exception during execution jumps to CheckResult inside the loop, so only that
                ' row is marked failed and the loop moves on to the next row.
                Try
                    ' Execute stored procedure
                    oSqlReader = oSqlCommand.ExecuteReader
                Catch sqlExp As SqlException
                    sSqlStatus = -996
                    iReturnCode = sSqlStatus
                    sErrorMsg = ExceptionMessage("SQL Exception", sqlExp, oSqlCommand)
                    GoTo CheckResult
                Catch procExp As Exception
                    sSqlStatus = -997
                    iReturnCode = sSqlStatus
                    sErrorMsg = ExceptionMessage("Timeout Error", procExp)
                    GoTo CheckResult
                End Try

                Try

                    ' Return execution msg 
                    oSqlReader.Read()

                    ' Close reader to get sql parameters
                    oSqlReader.Close()

                    ' Outputs are read after Close, because they are filled only then; -999 and
                    ' -998 mark failures while reading.
                    sSqlStatus = oSqlCommand.Parameters("@sqlstatus").Value.ToString
                    sErrorMsg = oSqlCommand.Parameters("@sqlmsg").Value.ToString
                    iReturnCode = CType(oSqlCommand.Parameters("RETURN_VALUE").Value, Integer)

                Catch sqlExp As SqlException
                    sSqlStatus = -999
                    iReturnCode = sSqlStatus
                    sErrorMsg = ExceptionMessage("SQL Exception", sqlExp, oSqlCommand)
                Catch procExp As Exception
                    sSqlStatus = -998
                    iReturnCode = sSqlStatus
                    sErrorMsg = ExceptionMessage("Visual Basic error", procExp)
                Finally
                    If oSqlReader IsNot Nothing AndAlso Not oSqlReader.IsClosed Then oSqlReader.Close()
                End Try

CheckResult:
                ' Check for error returned from stored procedure
                If iReturnCode < 0 Then
                    ' A failed row keeps its SKU text in column 1, which tells the removal pass
                    ' below to leave it in place.
                    bPreviousError = True
                Else
                    iUpdateCount = iUpdateCount + 1

                    ' clear off items which has successful update
                    With a_Item
                        ' Blanking the item text and column 1 marks the row for removal; the
                        ' running total drops by one per row, not by the row's count.
                        .Text = ""
                        .SubItems(1).Text = ""
                    End With
                    txtTSK_ScanQtyTotal.Text = CInt2(txtTSK_ScanQtyTotal.Text) - 1
                End If
            Else
                ' clear off items which has successful update
                With a_Item
                    .Text = ""
                    .SubItems(1).Text = ""
                End With
                txtTSK_ScanQtyTotal.Text = CInt2(txtTSK_ScanQtyTotal.Text) - 1
            End If

        Next

        ' Iterate from bottom of list view to top to remove items
        ' with count of 0
        '20080519 : this piece of code is placed here because we want to remove
        '           the sku which has been successfully updated. The processing
        '           for the above and next for loop uses the 2nd column ("sku no") 
        '           to determine if the sku has already been check before and need
        '           to be update. If a sku has been aleardy updated successfully,
        '           the 2nd column text will be remove, else it will be "redo" and 
        '           re-update the count.
        intFailCount = lvwTSK_Listview.Items.Count - 1
        ' Walking backwards means removing a row never shifts the index of a row not yet checked.
        ' Example: row A posted, row B had count 0 and row C failed; indexes 2, 1 and 0 are
        ' visited, C is kept, B and A are removed, leaving one row.
        For intIdx = intFailCount To 0 Step -1
            If lvwTSK_Listview.Items(intIdx).SubItems(1).Text = "" Then
                lvwTSK_Listview.Items.RemoveAt(intIdx)
            End If
        Next

        ' The total is rewritten from the remaining row count, replacing the per-row decrements
        ' above; in the example it becomes "1".
        txtTSK_ScanQtyTotal.Text = lvwTSK_Listview.Items.Count.ToString

        HideWaitCursor()

        ' Increment count only when you are processing for the first time
        ' Because there could be possibility that supervisor activate the
        ' retry for this trx number instead of actual start again with another
        ' trx number
        If (m_SKU_RetryLocation <> txtTQ_Location.Text) Or _
            (m_SKU_RetryPalletNo <> cboTQ_PalletNo.Text) Then
            ' This comparison runs before the retry fields are updated below. The increment
            ' therefore happens on a first attempt at a location and pallet and not on a retry of
            ' the same pair, matching the reset decision made before posting.
            StockCount_IncrementCountNo(False)
        End If

        ' Error checking
        If lvwTSK_Listview.Items.Count > 0 Then
            ' Some error encountered
            Sound_Error()
            ErrorMsgBox("Some SKUs could not be updated. Please retry updating.", Me.Text)

            ' Remember location and pallet for the retry
            m_SKU_RetryLocation = txtTQ_Location.Text
            ' These two fields are the only link between attempts; the next Update on this
            ' location and pallet skips both the reset and the increment.
            m_SKU_RetryPalletNo = cboTQ_PalletNo.Text
        Else
            ' Clearing them makes the next Update count as a first attempt, even on the same pair,
            ' with both a reset and an increment.
            m_SKU_RetryLocation = ""
            m_SKU_RetryPalletNo = ""

            ' Successful update but just to be sure, we clear off the sku items
            lvwTSK_Listview.Items.Clear()
            txtTSK_ScanQtyTotal.Text = ""

            ' For this stock count screen, move back to location info tab
            ' Get count info for current location
            RefreshDetailPage()
            ' RefreshDetailPage reloads count info for the location before tab 1 is shown.
            SwitchTabPage(1, True)

            Sound_OK()

        End If

    End Sub

    Private Sub ClearTrxSKUPage()
        ' =======================================================
        ' Clear trx detail info
        txtTSK_SkuNo.Text = ""
        ' Empties the SKU entry page and sets the action mode back to its first entry; the retry
        ' location and pallet are left unchanged.
        lvwTSK_Listview.Items.Clear()
        txtTSK_ScanQtyTotal.Text = ""
        cboTSK_ActionMode.SelectedIndex = 0
    End Sub

    Private Sub ClearTrxSerialPage()
        ' =======================================================
        ' Clear trx detail info
        txtTS_SerialNo.Text = ""
        ' Does the same clearing for the serial page's scan box, list, total and action mode.
        lvwTS_Listview.Items.Clear()
        txtTS_ScanQtyTotal.Text = ""
        cboTS_ActionMode.SelectedIndex = 0
    End Sub

    Private Sub btnTSK_ResetCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_ResetCount.Click

        ' Runs the SKU reset with its confirmation message; StockCountSKU_Update calls the same
        ' routine without it.
        StockCountSKU_ResetCount(True)

    End Sub

    Private Sub StockCountSKU_ResetCount(Optional ByVal DisplayInfoMsg As Boolean = False)
        ' **********************************************************
        ' Reset count for entire count sku page
        ' **********************************************************

        Dim oSqlCommand As SqlClient.SqlCommand
        Dim oSqlReader As SqlClient.SqlDataReader
        Dim iReturnCode As Integer
        Dim sErrorMsg As String
        Dim sSqlStatus As String

        ' These are the same checks as in the serial reset: location and pallet are required, with
        ' focus and TabControl1 index 3 on failure.
        If txtTQ_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location being stock counted must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Location, False)
            TabControl1.SelectedIndex = 3
            Return
        End If

        If cboTQ_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet being stock counted must be specified.", Me.Text)
            cboTQ_PalletNo.Focus()
            TabControl1.SelectedIndex = 3
            Return
        End If

        ShowWaitCursor()

        oSqlCommand = New SqlClient.SqlCommand
        oSqlReader = Nothing

        TestConnection(oSqlCommand)

        ' Reset all count transactions for the pallet
        oSqlCommand.CommandType = CommandType.StoredProcedure
        ' Follows the same call pattern as the serial reset but against
        ' rf3_stkcount_update_sku_reset; the parameters are identical.
        oSqlCommand.CommandText = "rf3_stkcount_update_sku_reset"
        oSqlCommand.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        oSqlCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        oSqlCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output

        oSqlCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSqlCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        oSqlCommand.Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@count_type", m_CountType))
        oSqlCommand.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        oSqlCommand.Parameters.Add(New SqlParameter("@location", txtTQ_Location.Text))
        oSqlCommand.Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PalletNo.Text))

        oSqlCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSqlCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' Execution failures use -996 and -997 and jump to CheckResult, skipping the reader block.
        Try
            ' Execute stored procedure
            oSqlReader = oSqlCommand.ExecuteReader

        Catch sqlExp As SqlException
            sSqlStatus = -996
            iReturnCode = sSqlStatus
            sErrorMsg = ExceptionMessage("SQL Exception", sqlExp, oSqlCommand)
            GoTo CheckResult

        Catch procExp As Exception
            sSqlStatus = -997
            iReturnCode = sSqlStatus
            sErrorMsg = ExceptionMessage("Timeout Error", procExp)
            GoTo CheckResult
        End Try

        ' The reader must be closed before the outputs are read; -999 and -998 cover failures in
        ' this block.
        Try

            ' Return execution msg 
            oSqlReader.Read()

            ' Close reader to get sql parameters
            oSqlReader.Close()

            sSqlStatus = oSqlCommand.Parameters("@sqlstatus").Value.ToString
            sErrorMsg = oSqlCommand.Parameters("@sqlmsg").Value.ToString
            iReturnCode = CType(oSqlCommand.Parameters("RETURN_VALUE").Value, Integer)

        Catch sqlExp As SqlException
            sSqlStatus = -999
            iReturnCode = sSqlStatus
            sErrorMsg = ExceptionMessage("SQL Exception", sqlExp, oSqlCommand)

        Catch procExp As Exception
            sSqlStatus = -998
            iReturnCode = sSqlStatus
            sErrorMsg = ExceptionMessage("Visual Basic error", procExp)
        Finally
            If oSqlReader IsNot Nothing AndAlso Not oSqlReader.IsClosed Then oSqlReader.Close()
        End Try

CheckResult:
        HideWaitCursor()

        ' A negative code is shown under "Reset Count - SKU" and the routine returns. No result is
        ' passed back, so StockCountSKU_Update goes on posting either way.
        If iReturnCode < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iReturnCode.ToString & vbCrLf & vbCrLf & _
                        sErrorMsg, "Reset Count - SKU")
            Return
        End If

        If DisplayInfoMsg = True Then
            Sound_OK()
            InfoMsgBox("All count trxs for Pallet " & cboTQ_PalletNo.Text & " in Location " & txtTQ_Location.Text & " resetted back to ZERO.", Me.Text)
        End If

    End Sub

End Class
