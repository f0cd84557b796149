Imports System.Data.SqlClient

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Loads the lines of the sales order in txtH_Client and txtH_SONo into two lists.
    ''' m_lvwD_ListviewPrivate gets every row, and GetNextPickLine and GetPickLineByPointer read it
    ''' by column index. lvwOI_Listview gets only the rows that match cboOI_ItemDisplayMode. The
    ''' display mode is read per row while loading, so a later change of mode shows nothing new
    ''' until the order is loaded again.
    ''' </summary>
    Private Sub RF3_PICK_GET_SO_DETAIL()

        Dim oSQL As New SqlCommand

        Dim oDataReader As SqlDataReader = Nothing
        Dim oRow As ListViewItem
        Dim oPrivateRow As ListViewItem
        Dim i As Integer

        Dim l_QtyToPick As Double
        Dim l_QtyPicked As Double
        Dim l_QtyOutstanding As Double

        Dim l_LineRemark As String


        TestConnection(oSQL)

        ShowWaitCursor()

        With oSQL
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_get_so_detail"

            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))

        End With

        i = 0

        l_QtyToPick = 0
        l_QtyPicked = 0
        l_QtyOutstanding = 0

        l_LineRemark = ""


        ' Both lists are emptied before the query runs. If the read fails partway, the rows added
        ' so far stay in place and the rest are missing. If it fails before the first row, both
        ' lists end up empty.
        lvwOI_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()
        Try
            oDataReader = oSQL.ExecuteReader()

            While oDataReader.Read()


                oRow = New ListViewItem

                '1 row for each unique Line:
                With oRow

                    ' A new ListViewItem already holds one subitem, its Text, so item_no becomes
                    ' subitem 1 and every later Add takes the next index.
                    .SubItems.Add(oDataReader("item_no").ToString)

                    ' Val reads the leading number in the text and gives 0 for empty text, which
                    ' is what a database null turns into through ToString. A qty of "10" with
                    ' qty_picked "4" gives 6 outstanding. A qty_picked of "12" gives -2.
                    l_QtyToPick = Val(oDataReader("qty").ToString)
                    l_QtyPicked = Val(oDataReader("qty_picked").ToString)
                    l_QtyOutstanding = l_QtyToPick - l_QtyPicked


                    ' GetPickLineByPointer does not read the outstanding column written here. It
                    ' converts the required and picked columns back with CDbl2 and works out the
                    ' balance again.
                    .SubItems.Add(l_QtyToPick.ToString)
                    .SubItems.Add(l_QtyPicked.ToString)
                    .SubItems.Add(l_QtyOutstanding.ToString)
                    .SubItems.Add(oDataReader("uom").ToString)
                    .SubItems.Add(oDataReader("grade").ToString)
                    .SubItems.Add(oDataReader("lot_no").ToString)
                    .SubItems.Add(oDataReader("batch_no").ToString)
                    .SubItems.Add(oDataReader("custom_lot").ToString)
                    ' These blank columns stand for pallet, area and location. They keep every
                    ' later column at the same index as the work order layout, which the rest of
                    ' the form reads by position.
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(oDataReader("item_description").ToString)
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(oDataReader("item_size").ToString)
                    .SubItems.Add(oDataReader("item_color").ToString)
                    .SubItems.Add(oDataReader("item_class").ToString)
                    .SubItems.Add(oDataReader("supplier").ToString)
                    .SubItems.Add(oDataReader("owner").ToString)
                    .SubItems.Add(oDataReader("origin_country").ToString)
                    .SubItems.Add(oDataReader("ppq_packing").ToString)
                    .SubItems.Add(oDataReader("ppq_qty").ToString)


                    .SubItems.Add(oDataReader("udf1").ToString)
                    .SubItems.Add(oDataReader("udf2").ToString)
                    .SubItems.Add(oDataReader("udf3").ToString)
                    .SubItems.Add(oDataReader("udf4").ToString)
                    .SubItems.Add(oDataReader("udf5").ToString)
                    .SubItems.Add(CStr(DBDate(oDataReader("expiry_date"))))
                    .SubItems.Add(CStr(DBDate(oDataReader("prod_date"))))
                    ' The line number takes the slot that holds the task/activity key in the work
                    ' order layout. The next two blanks take the task and activity slots.
                    .SubItems.Add(oDataReader("line_no").ToString)
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(oDataReader("remarks").ToString)
                    ' The order number in the header box at load time is written into every row.
                    .SubItems.Add(txtH_SONo.Text)
                    ' line_no is written twice, into the task/activity slot and into the SO line
                    ' slot. A line_no of "3" therefore loads as both TaskActivityNo 3 and SOLineNo
                    ' 3, while TaskNo and ActivityNo are read from blank columns.
                    .SubItems.Add(oDataReader("line_no").ToString)
                    .SubItems.Add("")

                End With


                oPrivateRow = New ListViewItem
                ' The copy is taken before the row number is set below, so private rows in the
                ' sales order lists keep an empty first column.
                oPrivateRow = oRow.Clone()
                ' Every row goes into the private list whatever the display mode, so its indexes
                ' differ from the visible list when rows are hidden. In mode 0, with balances 0
                ' and 5, the private list holds both rows, while the visible list holds only the
                ' second, numbered 1.
                m_lvwD_ListviewPrivate.Items.Add(oPrivateRow)


                '1 row for each unique Line:
                Select Case cboOI_ItemDisplayMode.SelectedIndex
                    ' Unlike the work order list, numbering counts only rows that are shown, so
                    ' visible rows run 1, 2, 3 without gaps in every display mode.
                    Case 0
                        ' Mode 0 keeps only positive balances and mode 1 only exactly zero. An
                        ' over-picked line with a negative balance therefore appears only in mode
                        ' 2. Any other SelectedIndex, including -1 when nothing is selected, adds
                        ' no visible rows.
                        If l_QtyOutstanding > 0 Then
                            i = i + 1
                            oRow.Text = CStr(i)
                            lvwOI_Listview.Items.Add(oRow)
                        End If
                    Case 1
                        If l_QtyOutstanding = 0 Then
                            i = i + 1
                            oRow.Text = CStr(i)
                            lvwOI_Listview.Items.Add(oRow)
                        End If
                    Case 2
                        i = i + 1
                        oRow.Text = CStr(i)
                        lvwOI_Listview.Items.Add(oRow)
                End Select

            End While

            oDataReader.Close()

        Catch oExcept As Exception

            'If there is a network or database error, the exception will be caught here.
            Sound_Error()
            ErrorMsgBox("Sales order " & txtH_SONo.Text & " could not be read in full. " & oExcept.Message, Me.Text)

        End Try


        ' The flag is cleared even when the read failed. GetNextPickLine then skips
        ' RefreshDetailPage until something sets the flag again.
        m_tabDetail_Dirty = False

        HideWaitCursor()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Follows the same load, filter and numbering steps as RF3_PICK_GET_SO_DETAIL, but calls a
    ''' different stored procedure. The pallet, zone, location and rec_num columns are filled from
    ''' the result, and the attribute and user-defined columns are left blank.
    ''' </summary>
    Private Sub RF3_PICK_GET_SO_DETAIL_beldavik()

        Dim oSQL As New SqlCommand

        Dim oDataReader As SqlDataReader = Nothing
        Dim oRow As ListViewItem
        Dim oPrivateRow As ListViewItem
        Dim i As Integer
        Dim l_Column As Integer

        Dim l_QtyToPick As Double
        Dim l_QtyPicked As Double
        Dim l_QtyOutstanding As Double

        Dim l_LineRemark As String


        TestConnection(oSQL)

        ShowWaitCursor()

        With oSQL
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_get_so_detail_beldavik"

            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))

        End With

        i = 0

        l_QtyToPick = 0
        l_QtyPicked = 0
        l_QtyOutstanding = 0

        l_LineRemark = ""


        lvwOI_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()
        Try
            oDataReader = oSQL.ExecuteReader()

            While oDataReader.Read()


                oRow = New ListViewItem

                '1 row for each unique Line:
                With oRow

                    .SubItems.Add(oDataReader("item_no").ToString)

                    l_QtyToPick = Val(oDataReader("qty").ToString)
                    l_QtyPicked = Val(oDataReader("qty_picked").ToString)
                    l_QtyOutstanding = l_QtyToPick - l_QtyPicked


                    .SubItems.Add(l_QtyToPick.ToString)
                    .SubItems.Add(l_QtyPicked.ToString)
                    .SubItems.Add(l_QtyOutstanding.ToString)
                    .SubItems.Add(oDataReader("uom").ToString)
                    .SubItems.Add(oDataReader("grade").ToString)
                    .SubItems.Add(oDataReader("lot_no").ToString)
                    .SubItems.Add(oDataReader("batch_no").ToString)
                    .SubItems.Add(oDataReader("custom_lot").ToString)
                    ' These columns carry values here. GetPickLineByPointer therefore copies a
                    ' source pallet, zone and location onto the screen. GetNextPickLine calls
                    ' GetSOLineMatchingPallet only when both the source location and source pallet
                    ' boxes are empty.
                    .SubItems.Add(oDataReader("pallet_no").ToString)
                    .SubItems.Add(oDataReader("zone").ToString)
                    .SubItems.Add(oDataReader("location").ToString)
                    .SubItems.Add(oDataReader("item_description").ToString)
                    ' rec_num lands at subitem 14. GetPickLineByPointer reads it into
                    ' m_PickLine.RecNum, and RF3_PICK_PICK_SO_QTY sends it as @rec_num. The other
                    ' loader puts a blank in this slot.
                    .SubItems.Add(oDataReader("rec_num").ToString)

                    ' Column 15 is the first one after rec_num, which sits at subitem 14. Blanks
                    ' are added through D_LV_UDF5 so that the date, line and remark columns below
                    ' land at the same positions as in the other layouts.
                    For l_Column = 15 To D_LV_UDF5

                        .SubItems.Add("")

                    Next

                    ' This procedure returns no expiry or manufacturing date, so a fixed 1/1/1900
                    ' fills both date columns.
                    .SubItems.Add(CStr(#1/1/1900#))
                    .SubItems.Add(CStr(#1/1/1900#))
                    ' As in the other loader, line_no fills both the task/activity slot and the SO
                    ' line slot.
                    .SubItems.Add(oDataReader("line_no").ToString)
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add(oDataReader("remarks").ToString)
                    .SubItems.Add(txtH_SONo.Text)
                    .SubItems.Add(oDataReader("line_no").ToString)
                    .SubItems.Add("")

                End With


                oPrivateRow = New ListViewItem
                oPrivateRow = oRow.Clone()
                m_lvwD_ListviewPrivate.Items.Add(oPrivateRow)


                '1 row for each unique Line:
                Select Case cboOI_ItemDisplayMode.SelectedIndex
                    Case 0
                        If l_QtyOutstanding > 0 Then
                            i = i + 1
                            oRow.Text = CStr(i)
                            lvwOI_Listview.Items.Add(oRow)
                        End If
                    Case 1
                        If l_QtyOutstanding = 0 Then
                            i = i + 1
                            oRow.Text = CStr(i)
                            lvwOI_Listview.Items.Add(oRow)
                        End If
                    Case 2
                        i = i + 1
                        oRow.Text = CStr(i)
                        lvwOI_Listview.Items.Add(oRow)
                End Select

            End While

            oDataReader.Close()

        Catch oExcept As Exception

            'If there is a network or database error, the exception will be caught here.
            Sound_Error()
            ErrorMsgBox("Sales order " & txtH_SONo.Text & " could not be read in full. " & oExcept.Message, Me.Text)

        End Try


        m_tabDetail_Dirty = False

        HideWaitCursor()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Fills cboTQ_PackPalletNo with the pallet_no values returned for the current client and
    ''' order. The list is cleared before the query, so after an error it holds only the pallets
    ''' read before the failure.
    ''' </summary>
    Private Sub RF3_PICK_GET_PACKING_PALLET()
        ' Purpose : to get packing pallet list
        Dim cmd As New SqlClient.SqlCommand
        Dim rs As SqlClient.SqlDataReader = Nothing

        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_pick_get_packing_pallet"
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@client", txtH_Client.Text))
        ' In SO mode the sales order number goes into @wo_no, otherwise the work order number.
        ' With SO mode on, SO "S1" and WO "W1", the procedure receives "S1".
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@wo_no", CStr(IIf(rbH_PickBySO.Checked, txtH_SONo.Text, txtH_WONo.Text))))
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mode", ""))
        cboTQ_PackPalletNo.Items.Clear()
        Try
            rs = cmd.ExecuteReader()
            Do While rs.Read
                cboTQ_PackPalletNo.Items.Add(rs("pallet_no").ToString)
            Loop
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox(ex.Message, Me.Text)
        End Try
        ' This sits after the Try, so the reader is closed whether or not reading failed, as long
        ' as ExecuteReader returned one.
        If rs IsNot Nothing Then rs.Close()
        HideWaitCursor()
    End Sub

    Private Function RF3_PICK_PICK_SO_QTY() As Integer
        Dim cmdQuery As New SqlCommand
        Dim cntReader As SqlDataReader = Nothing
        Dim lRtnValue As Integer
        Dim sSqlStatus As String
        Dim sSqlMsg As String

        TestConnection(cmdQuery)
        ShowWaitCursor()
        cmdQuery.CommandType = CommandType.StoredProcedure
        cmdQuery.CommandText = "rf3_pick_pick_so_qty"
        'Initialize Parameters
        cmdQuery.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdQuery.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmdQuery.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdQuery.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmdQuery.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdQuery.Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))
        ' For sales order rows, TaskActivityNo is read from the line_no column, so this sends the
        ' SO line number of the loaded line.
        cmdQuery.Parameters.Add(New SqlParameter("@line_no", m_PickLine.TaskActivityNo))
        cmdQuery.Parameters.Add(New SqlParameter("@pallet_no_to", cboTQ_PackPalletNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@pallet_no_from", txtTQ_PalletNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@warehouse_from", g_UserProfile.Warehouse))
        cmdQuery.Parameters.Add(New SqlParameter("@location_from", txtTQ_Location.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
        ' Quantity and UOM are sent as the text typed in the boxes, so a string parameter is
        ' passed.
        cmdQuery.Parameters.Add(New SqlParameter("@pick_qty", txtTQ_Qty.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@pick_uom", txtTQ_UOM.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@rec_num", m_PickLine.RecNum))
        ' The receipt number is always sent as empty text.
        cmdQuery.Parameters.Add(New SqlParameter("@receipt_no", ""))
        ' Return Value
        cmdQuery.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdQuery.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' Each failure point has its own status so the message shows where it failed: -996 and
        ' -997 when the call cannot run, -999 and -998 while reading its results.
        Try
            cntReader = cmdQuery.ExecuteReader()
        Catch sqlExcept As SqlException
            sSqlStatus = CStr(-996)
            sSqlMsg = ExceptionMessage("SQL Exception", sqlExcept, cmdQuery)
            GoTo ReadDone
        Catch ex As Exception
            sSqlStatus = CStr(-997)
            sSqlMsg = ExceptionMessage("Timeout Error", ex)
            GoTo ReadDone
        End Try
        Try

            ' Read moves past the first result row, if one exists. Close must come before the
            ' parameter values are read, because ADO.NET fills output and return values only after
            ' the reader closes.
            cntReader.Read()
            cntReader.Close()

            ' Return Values
            sSqlStatus = cmdQuery.Parameters("@sqlstatus").Value.ToString
            sSqlMsg = cmdQuery.Parameters("@sqlmsg").Value.ToString
            lRtnValue = CInt(cmdQuery.Parameters("RETURN_VALUE").Value)

        Catch sqlExcept As SqlException
            sSqlStatus = CStr(-999)
            sSqlMsg = ExceptionMessage("SQL Exception", sqlExcept, cmdQuery)
        Catch ex As Exception
            sSqlStatus = CStr(-998)
            sSqlMsg = ExceptionMessage("Visual Basic error", ex)
        End Try

' Both handlers of the first Try jump here with the status and message already set, which skips
' reading the output parameters.
ReadDone:
        HideWaitCursor()

        ' @sqlstatus must come back as numeric text. CDbl and CInt here sit outside any Try, so an
        ' empty or non-numeric status raises an exception to the caller.
        If CDbl(sSqlStatus) < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sSqlStatus.ToString & vbNewLine & vbNewLine & sSqlMsg, Text)
            Return CInt(sSqlStatus)
        Else
            Return CInt(sSqlStatus)
        End If

    End Function

End Class
