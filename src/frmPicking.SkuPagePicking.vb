' Posts picked quantities from the task list to the database and validates the source location and
' pallet scanned on the RF picking form. PickSO_SKU and PickWO_SKU each walk lvwTSK_Listview and
' call their stored procedure once per row through one shared SqlCommand. On success they move the
' row's quantity between two columns of the matching m_lvwD_ListviewPrivate row; on failure they
' add a line to an error report. Rows that were posted are then removed, so only failed rows
' remain. The location KeyUp handler fills m_Location and m_PickingLocation, which the pallet
' handler checks against and the pick functions send as @location_from, so a location must be
' accepted before the pallet and before picking.
Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Controls "
#End Region

#Region "Private Function PickSO_SKU"

    ''' <summary>
    ''' Returns 0 when every task row was posted and removed, which includes a list that was empty
    ''' to begin with. Returns -1 when any row is left. OutTrxsErrorMessage receives one block per
    ''' failed row, or an empty string when none failed.
    ''' </summary>
    Private Function PickSO_SKU(Optional ByRef OutTrxsErrorMessage As String = "") As Integer
        '
        'Purpose: This function performs inventory transaction/trxs in a Pallet to Pallet basis.
        'Task item shall only be transacted once on this lvwTSK_Listview list
        'Calls: rf3_pick_pick_so_sku stored procedure
        'Calls: ShowWaitCursor, HideWaitCursor

        Dim nProcStatus As Integer = -1
        Dim LvwItem As ListViewItem
        Dim WSSkuQty As Double, nRFLineNo As Integer, nWSLineNo As Integer
        Dim dblSkuNewQty As Double
        Dim nSkuNewQty As Integer
        Dim oSelectReader As SqlDataReader = Nothing

        Dim SqlStatus As String
        Dim SqlMsg As String
        Dim WSSkuNo As String = ""
        Dim oSqlCommand As New SqlCommand
        Dim sbSOTRXSSkuStatus As New System.Text.StringBuilder


        'TestConnection
        modSQL2K.TestConnection(oSqlCommand)

        'Call generic or common wait cursor
        ShowWaitCursor()

        oSqlCommand.CommandType = CommandType.StoredProcedure
        oSqlCommand.CommandText = "rf3_pick_pick_so_sku"

        ' The parameters are added once, with placeholder values for @line_no, @sku_no and
        ' @sku_qty, and the same command is reused for every row. Only those three values are
        ' reassigned inside the loop; every other parameter keeps the header values read here.
        oSqlCommand.Parameters.Add(New SqlParameter("@client", CType(txtH_Client.Text, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@operator", CType(g_UserProfile.UserID, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        oSqlCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        oSqlCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSqlCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        oSqlCommand.Parameters.Add(New SqlParameter("@so_no", CType(txtH_SONo.Text, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@line_no", CType("", String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@pallet_no_to", CType(cboTSK_PackPalletNo.Text, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@despatch_station", CType(g_UserProfile.DespatchStation, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@pallet_no_from", CType(txtTSK_PalletNo.Text, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@warehouse_from", CType(g_UserProfile.Warehouse, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@location_from", CType(m_Location, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@sku_no", CType("", String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@sku_qty", CType("", String)))
        oSqlCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSqlCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' The task rows are only marked inside this loop and removed afterwards, because removing
        ' items from a collection while For Each enumerates it raises an
        ' InvalidOperationException.
        For Each LvwItem In lvwTSK_Listview.Items
            nRFLineNo = nRFLineNo + 1
            WSSkuNo = LvwItem.SubItems(1).Text 'the 2nd column has S/KU Code or value.
            dblSkuNewQty = CDbl2(LvwItem.SubItems(2).Text) 'convert the sub item that has the s/KU Qty to an integer formatted value. The code may not always be an integer.
            WSSkuQty = CDbl2(LvwItem.SubItems(3).Text) 'convert the sub item that has the s/KU Qty to an integer formatted value. The code may not always be an integer.
            ' Column 10 of the task row holds the row index of the matching detail row in
            ' m_lvwD_ListviewPrivate. It must be a valid index there, because it is used both to
            ' look up the line number and to update the quantities after a successful post.
            nSkuNewQty = CInt2(LvwItem.SubItems(10).Text)
            nWSLineNo = CInt2(m_lvwD_ListviewPrivate.Items(nSkuNewQty).SubItems(32).Text) 'convert the sub item that has the line no to an integer formatted value. The code should always be an integer.

            oSqlCommand.Parameters("@line_no").Value = nWSLineNo
            oSqlCommand.Parameters("@sku_no").Value = WSSkuNo
            ' The quantity sent to the procedure is column 2 of the task row. The detail update
            ' after a successful post uses column 3 (WSSkuQty) instead.
            oSqlCommand.Parameters("@sku_qty").Value = dblSkuNewQty

            ' If ExecuteReader itself fails, the status is set to -996 for a SqlException or -997
            ' for any other exception, and the GoTo skips reading the output parameters.
            Try
                oSelectReader = oSqlCommand.ExecuteReader()

            Catch sqlPickException11 As SqlClient.SqlException
                SqlStatus = CInt(-996) 'Value not set yet.
                nProcStatus = CInt(SqlStatus)
                SqlMsg = ExceptionMessage("SQL Exception", sqlPickException11, oSqlCommand)
                GoTo CheckProcStatus
            Catch Except As Exception
                SqlStatus = CInt(-997)
                nProcStatus = CInt(SqlStatus)
                SqlMsg = ExceptionMessage("Timeout Error", Except, oSqlCommand)
                GoTo CheckProcStatus
            End Try

            Try
                ' The procedure's result row is read and discarded. The reader must be closed
                ' before @sqlstatus, @sqlmsg and RETURN_VALUE can be read, because ADO.NET fills
                ' output and return parameters only after the reader is closed.
                oSelectReader.Read()
                oSelectReader.Close()
                SqlStatus = oSqlCommand.Parameters.Item("@sqlstatus").Value.ToString
                SqlMsg = oSqlCommand.Parameters.Item("@sqlmsg").Value.ToString
                ' The procedure's return value decides success: zero or above counts as posted,
                ' and a negative value counts as failed. Exceptions while reading give -999 for a
                ' SqlException and -998 for anything else.
                nProcStatus = oSqlCommand.Parameters.Item("RETURN_VALUE").Value
            Catch sqlPickException As SqlClient.SqlException
                SqlStatus = CInt(-999)
                nProcStatus = CInt(SqlStatus)
                SqlMsg = ExceptionMessage("SQL Exception", sqlPickException, oSqlCommand)
            Catch Except As Exception
                SqlStatus = CInt(-998)
                nProcStatus = CInt(SqlStatus)
                SqlMsg = ExceptionMessage("Visual Basic error", Except)
            Finally
                If Not oSelectReader.IsClosed Then oSelectReader.Close()
            End Try

CheckProcStatus:
            ' On success, the detail row's column 4 goes down by WSSkuQty and column 3 goes up by
            ' the same amount. For example, with column 4 = 10, column 3 = 2 and WSSkuQty = 4, the
            ' row becomes 6 and 6.
            If nProcStatus >= 0 Then
                m_lvwD_ListviewPrivate.Items.Item(nSkuNewQty).SubItems(4).Text = CDbl2(m_lvwD_ListviewPrivate.Items.Item(nSkuNewQty).SubItems(4).Text) - WSSkuQty
                m_lvwD_ListviewPrivate.Items.Item(nSkuNewQty).SubItems(3).Text = CDbl2(m_lvwD_ListviewPrivate.Items.Item(nSkuNewQty).SubItems(3).Text) + WSSkuQty
                With LvwItem
                    ' Blanking Text and SubItems(1) is what marks the row for removal by the
                    ' cleanup loop below. A failed row keeps its text and so stays in the list.
                    .Text = ""
                    .SubItems(1).Text = ""
                    .SubItems(2).Text = ""
                End With
            Else
                ' Each failure adds a 40-dash separator line and then a line such as "SKU01 : -996
                ' - message", using the SKU from column 1, the status and the SQL or exception
                ' message.
                sbSOTRXSSkuStatus.Append(StrDup(40, "-"))
                sbSOTRXSSkuStatus.AppendLine()
                sbSOTRXSSkuStatus.Append(WSSkuNo)
                sbSOTRXSSkuStatus.Append(" : ")
                sbSOTRXSSkuStatus.Append(CStr(nProcStatus))
                sbSOTRXSSkuStatus.Append(" - ")
                sbSOTRXSSkuStatus.Append(SqlMsg)
                sbSOTRXSSkuStatus.AppendLine()
            End If
        Next 'To get the next list item in the lvwTSK_Listview

        'Clean up after the item level execution is done but before proceeding further
        'Delete the updated list item before proceeding further.
        Dim IXcrtWo As New ListViewItem
        Dim IX As Integer
        ' The loop runs from the last index down to 0, so RemoveAt never shifts a row that has not
        ' been checked yet. For example, with rows 0 and 2 blanked out of three, index 2 is
        ' removed and then index 0, and the old row 1 remains.
        IX = lvwTSK_Listview.Items.Count - 1
        Do Until IX < 0
            IXcrtWo = lvwTSK_Listview.Items(IX)
            If IXcrtWo.Text = "" And IXcrtWo.SubItems(1).Text = "" Then
                lvwTSK_Listview.Items.RemoveAt(IX)
            End If
            IX -= 1
        Loop

        'Call generic or common wait cursor
        HideWaitCursor()

        ' The report is handed back even when it is empty, so the caller can show it whenever the
        ' return value signals failure.
        OutTrxsErrorMessage = sbSOTRXSSkuStatus.ToString

        ' Rows left in the list are exactly the ones whose post failed, so any remaining row makes
        ' the call count as failed.
        If lvwTSK_Listview.Items.Count > 0 Then
            Return -1 'failure
        Else
            Return 0 'successful
        End If
    End Function

#End Region

#Region "Private Function PickWO_SKU"

    ''' <summary>
    ''' Follows the same per-row flow as PickSO_SKU, but identifies each row by task and activity
    ''' number from the detail row instead of a line number. On success it returns the last row's
    ''' status, which is 0 or above, or 0 when the list was empty. It returns -1 if any row failed.
    ''' </summary>
    Private Function PickWO_SKU(Optional ByRef OutTrxsErrorMessage As String = "") As Integer
        '
        'Purpose: This function performs inventory transaction/trxs in a Pallet to Pallet basis.
        'Task item shall only be transacted once on this lvwTSK_Listview list
        'Calls: rf3_pick_pick_wo_sku stored procedure
        'Calls: ShowWaitCursor, HideWaitCursor

        Dim nProcStatus As Integer
        Dim LvwItem As ListViewItem
        Dim nRFTaskNo As Integer, nRFActivityNo As Integer
        Dim WSSkuQty As Double, nRFLineNo As Integer
        Dim dblSkuNewQty As Double
        Dim nSkuNewQty As Integer
        Dim bAllowBlankLocation As Boolean = False
        Dim oSelectReader As SqlDataReader = Nothing

        Dim SqlStatus As String
        Dim SqlMsg As String
        Dim WSSkuNo As String = ""
        Dim oSqlCommand As New SqlCommand
        Dim sbSOTRXSSkuStatus As New System.Text.StringBuilder


        'TestConnection
        modSQL2K.TestConnection(oSqlCommand)

        'Call generic or common wait cursor
        ShowWaitCursor()

        ' Blank-location mode applies only when picking by work order, when the client's flag is
        ' "Y", and when either the location or the pallet textbox is empty. In that mode, each row
        ' takes its source pallet and location from the detail row instead of the header values.
        If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" And (txtTSK_Location.Text = "" Or txtTSK_PalletNo.Text = "") Then
            bAllowBlankLocation = True
        End If

        oSqlCommand.CommandType = CommandType.StoredProcedure
        oSqlCommand.CommandText = "rf3_pick_pick_wo_sku"

        oSqlCommand.Parameters.Add(New SqlParameter("@client", CType(txtH_Client.Text, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@operator", CType(g_UserProfile.UserID, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        oSqlCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        oSqlCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSqlCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        oSqlCommand.Parameters.Add(New SqlParameter("@wo_no", CType(txtH_WONo.Text, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@task_no", CType(0, Integer)))
        oSqlCommand.Parameters.Add(New SqlParameter("@activity_no", CType(0, Integer)))
        oSqlCommand.Parameters.Add(New SqlParameter("@pallet_no_to", CType(cboTSK_PackPalletNo.Text, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@despatch_station", CType(g_UserProfile.DespatchStation, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@pallet_no_from", CType(txtTSK_PalletNo.Text, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@warehouse_from", CType(g_UserProfile.Warehouse, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@location_from", CType(m_Location, String)))
        oSqlCommand.Parameters.Add(New SqlParameter("@sku_no", CType("", String)))
        ' This starts as an integer placeholder but receives the Double from column 2 for each
        ' row.
        oSqlCommand.Parameters.Add(New SqlParameter("@sku_qty", CType(0, Integer)))
        oSqlCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSqlCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        For Each LvwItem In lvwTSK_Listview.Items
            nRFLineNo = nRFLineNo + 1
            WSSkuNo = LvwItem.SubItems(1).Text 'the 2nd column has S/KU Code or value.
            dblSkuNewQty = CDbl2(LvwItem.SubItems(2).Text) 'convert the sub item that has the s/KU Qty to an integer formatted value. The code may not always be an integer.
            WSSkuQty = CDbl2(LvwItem.SubItems(3).Text) 'convert the sub item that has the s/KU Qty to an integer formatted value. The code may not always be an integer.
            nSkuNewQty = CInt2(LvwItem.SubItems(10).Text)
            ' The task and activity numbers come from the detail row selected by column 10, read
            ' through the D_LV_TASK_NO and D_LV_ACTIVITY_NO column constants.
            nRFTaskNo = CInt2(m_lvwD_ListviewPrivate.Items(nSkuNewQty).SubItems(D_LV_TASK_NO).Text)
            nRFActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(nSkuNewQty).SubItems(D_LV_ACTIVITY_NO).Text)
            oSqlCommand.Parameters("@task_no").Value = nRFTaskNo
            oSqlCommand.Parameters("@activity_no").Value = nRFActivityNo
            oSqlCommand.Parameters("@sku_no").Value = WSSkuNo
            oSqlCommand.Parameters("@sku_qty").Value = dblSkuNewQty

            ' Columns 10 and 12 of the detail row replace @pallet_no_from and @location_from for
            ' this row. Because every row in this mode overwrites both values, no row reuses a
            ' previous row's source.
            If bAllowBlankLocation Then
                oSqlCommand.Parameters("@pallet_no_from").Value = m_lvwD_ListviewPrivate.Items(nSkuNewQty).SubItems(10).Text
                oSqlCommand.Parameters("@location_from").Value = m_lvwD_ListviewPrivate.Items(nSkuNewQty).SubItems(12).Text
            End If

            Try
                oSelectReader = oSqlCommand.ExecuteReader()

            Catch sqlPickException11 As SqlClient.SqlException
                SqlStatus = CInt(-996) 'Value not set yet.
                nProcStatus = CInt(SqlStatus)
                SqlMsg = ExceptionMessage("SQL Exception", sqlPickException11, oSqlCommand)
                GoTo CheckProcStatus
            Catch Except As Exception
                SqlStatus = CInt(-997)
                nProcStatus = CInt(SqlStatus)
                SqlMsg = ExceptionMessage("Timeout Error", Except, oSqlCommand)
                GoTo CheckProcStatus
            End Try

            Try
                oSelectReader.Read()
                oSelectReader.Close()
                SqlStatus = oSqlCommand.Parameters.Item("@sqlstatus").Value.ToString
                SqlMsg = oSqlCommand.Parameters.Item("@sqlmsg").Value.ToString
                nProcStatus = oSqlCommand.Parameters.Item("RETURN_VALUE").Value
            Catch sqlPickException As SqlClient.SqlException
                SqlStatus = CInt(-999)
                nProcStatus = CInt(SqlStatus)
                SqlMsg = ExceptionMessage("SQL Exception", sqlPickException, oSqlCommand)
            Catch Except As Exception
                SqlStatus = CInt(-998)
                nProcStatus = CInt(SqlStatus)
                SqlMsg = ExceptionMessage("Visual Basic error", Except)
            Finally
                If Not oSelectReader.IsClosed Then oSelectReader.Close()
            End Try

CheckProcStatus:
            If nProcStatus >= 0 Then
                m_lvwD_ListviewPrivate.Items.Item(nSkuNewQty).SubItems(4).Text = CDbl2(m_lvwD_ListviewPrivate.Items.Item(nSkuNewQty).SubItems(4).Text) - WSSkuQty
                m_lvwD_ListviewPrivate.Items.Item(nSkuNewQty).SubItems(3).Text = CDbl2(m_lvwD_ListviewPrivate.Items.Item(nSkuNewQty).SubItems(3).Text) + WSSkuQty
                With LvwItem
                    .Text = ""
                    .SubItems(1).Text = ""
                    .SubItems(2).Text = ""
                End With
            Else
                sbSOTRXSSkuStatus.Append(StrDup(40, "-"))
                sbSOTRXSSkuStatus.AppendLine()
                sbSOTRXSSkuStatus.Append(WSSkuNo)
                sbSOTRXSSkuStatus.Append(" : ")
                sbSOTRXSSkuStatus.Append(CStr(nProcStatus))
                sbSOTRXSSkuStatus.Append(" - ")
                sbSOTRXSSkuStatus.Append(SqlMsg)
                sbSOTRXSSkuStatus.AppendLine()
            End If
        Next 'To get the next list item in the lvwTSK_Listview

        'Clean up after the item level execution is done but before proceeding further
        'Delete the updated list item before proceeding further.
        Dim IXcrtWo As New ListViewItem
        Dim IX As Integer
        IX = lvwTSK_Listview.Items.Count - 1
        Do Until IX < 0
            IXcrtWo = lvwTSK_Listview.Items(IX)
            If IXcrtWo.Text = "" And IXcrtWo.SubItems(1).Text = "" Then
                lvwTSK_Listview.Items.RemoveAt(IX)
            End If
            IX -= 1
        Loop

        'Call generic or common wait cursor
        HideWaitCursor()

        OutTrxsErrorMessage = sbSOTRXSSkuStatus.ToString

        If lvwTSK_Listview.Items.Count > 0 Then
            Return -1 'failure
        Else
            Return nProcStatus 'successful
        End If
    End Function

#End Region

#Region "Private Sub txtTSK_Location_KeyUp"
    ''' <summary>
    ''' Enter resolves the scanned text into m_PickingLocation and m_Location, rejects locations
    ''' that are not available, and moves focus to the pallet box only when no pallet has been
    ''' entered yet.
    ''' </summary>
    Private Sub txtTSK_Location_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_Location.KeyUp

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtTSK_Location)
            m_Location = txtTSK_Location.Text
            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                'Validate location against checkdigit
                m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                ' In check-digit mode, the scanned text is assigned through
                ' LocationWithCheckdigit, and an empty Location afterwards is treated as a
                ' check-digit mismatch.
                m_PickingLocation.LocationWithCheckdigit = m_Location

                If m_PickingLocation.Location = "" Then
                    Sound_Error()
                    ErrorMsgBox("Incorrect checkdigit specified for Picking location.", Me.Text)
                    SetFocusTextbox(txtTSK_Location, False)
                    Exit Sub
                End If
            Else
                m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                m_PickingLocation.Location = m_Location
            End If
            ' m_Location is replaced by the location that m_PickingLocation resolved. That
            ' resolved value, not the raw scanned text, is what the pick functions send as
            ' @location_from.
            m_Location = m_PickingLocation.Location

            ' An AvailStatus of "AVAIL" is required. An empty status is reported as an invalid
            ' location, and any other status is named in the error message.
            If m_PickingLocation.AvailStatus = "AVAIL" Then
                If txtTSK_PalletNo.Text = "" Then
                    'prompt user to scan the Pallet No.
                    SetFocusTextbox(txtTSK_PalletNo, False)
                End If
            Else
                If m_PickingLocation.AvailStatus = "" Then
                    Sound_Error()
                    ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
                Else
                    Sound_Error()
                    ErrorMsgBox(m_Location & " is a " & m_PickingLocation.AvailStatus & " location and cannot be used.", Me.Text)
                End If
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If

        End If
    End Sub
#End Region

#Region "Private Sub txtTSK_PalletNo_KeyUp"
    ''' <summary>
    ''' Enter requires a location to be entered first. The location is checked again as described
    ''' below, and then the pallet must exist, must be in the user's warehouse and must be at the
    ''' picking location. On any pallet failure, the pallet text is cleared and focus returns to the
    ''' pallet box.
    ''' </summary>
    Private Sub txtTSK_PalletNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_PalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtTSK_PalletNo)
            If txtTSK_Location.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Location From must first be specified.", Me.Text)
                SetFocusTextbox(txtTSK_Location, False)
            Else
                ' The location is validated again only when the text differs from the last
                ' validated location. This covers a location edited after its own Enter was
                ' handled.
                If txtTSK_Location.Text <> m_PickingLocation.Location Then
                    m_Location = txtTSK_Location.Text
                    If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                        'Validate location against checkdigit
                        m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                        m_PickingLocation.LocationWithCheckdigit = m_Location

                        If m_PickingLocation.Location = "" Then
                            Sound_Error()
                            ErrorMsgBox("Incorrect checkdigit specified for Location.", Me.Text)
                            SetFocusTextbox(txtTSK_Location, False)
                            Exit Sub
                        End If
                    Else
                        m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                        m_PickingLocation.Location = m_Location
                    End If
                    m_Location = m_PickingLocation.Location
                End If

                ' This availability check runs even when the location was not resolved again, so a
                ' location rejected earlier still blocks the pallet scan.
                If m_PickingLocation.AvailStatus <> "AVAIL" Then
                    If m_PickingLocation.AvailStatus = "" Then
                        Sound_Error()
                        ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
                    Else
                        Sound_Error()
                        ErrorMsgBox(m_Location & " is a " & m_PickingLocation.AvailStatus & " location and cannot be used.", Me.Text)
                    End If
                    SetFocusTextbox(txtTSK_Location, False)
                    Exit Sub
                End If

                ' The client and pallet number are set on m_PalletInfo before PalletExists,
                ' Warehouse and Location are read from it.
                m_PalletInfo.ListProcessingMode = 0 'Validate whether the pallet exists in the warehouse
                m_PalletInfo.Client = txtH_Client.Text
                m_PalletInfo.PalletNo = txtTSK_PalletNo.Text

                ' A blank pallet ends the handler without an error, after the location has already
                ' passed its checks.
                If txtTSK_PalletNo.Text = "" Then
                    Exit Sub
                End If

                If m_PalletInfo.PalletExists = False Then
                    Sound_Error()
                    ErrorMsgBox("Pallet " & txtTSK_PalletNo.Text & " does not exist!", Me.Text)
                    txtTSK_PalletNo.Text = ""
                    SetFocusTextbox(txtTSK_PalletNo, False)
                    Exit Sub
                End If

                ' The warehouse check comes first, so a pallet in another warehouse is never
                ' reported as being in the wrong location.
                If m_PalletInfo.Warehouse <> g_UserProfile.Warehouse Then
                    Sound_Error()
                    ErrorMsgBox("Pallet " & txtTSK_PalletNo.Text & " is currently in the " & m_PalletInfo.Warehouse & " warehouse and cannot be transacted from the " & g_UserProfile.Warehouse & " warehouse!", Me.Text)
                    txtTSK_PalletNo.Text = ""
                    SetFocusTextbox(txtTSK_PalletNo, False)
                    Exit Sub
                ElseIf m_PalletInfo.Location <> m_PickingLocation.Location Then
                    Sound_Error()
                    ErrorMsgBox("Pallet " & txtTSK_PalletNo.Text & " is currently in location " & m_PalletInfo.Location & " and cannot be transacted from the " & m_PickingLocation.Location & " location!", Me.Text)
                    txtTSK_PalletNo.Text = ""
                    SetFocusTextbox(txtTSK_PalletNo, False)
                    Exit Sub
                End If

            End If
        End If


    End Sub
#End Region


#Region "Private Sub AssignClientVariables"
    ''' <summary>
    ''' Fills the four attribute-page acknowledgement flags by asking m_ClientInfo about pages "1"
    ''' to "4". When no client is set, all four flags are False, so no page needs acknowledgement.
    ''' </summary>
    Private Sub AssignClientVariables()
        If m_ClientInfo.Client <> "" Then
            m_CheckAttrPage1 = m_ClientInfo.PickingAttrPagesAcknowledgementRequired("1")
            m_CheckAttrPage2 = m_ClientInfo.PickingAttrPagesAcknowledgementRequired("2")
            m_CheckAttrPage3 = m_ClientInfo.PickingAttrPagesAcknowledgementRequired("3")
            m_CheckAttrPage4 = m_ClientInfo.PickingAttrPagesAcknowledgementRequired("4")
        Else
            m_CheckAttrPage1 = False
            m_CheckAttrPage2 = False
            m_CheckAttrPage3 = False
            m_CheckAttrPage4 = False
        End If
    End Sub
#End Region

End Class
