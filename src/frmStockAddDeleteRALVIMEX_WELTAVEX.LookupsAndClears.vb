Imports System.Data.SqlClient

Partial Public Class frmStockAddDeleteRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Name of whichever button last opened a popup (client, item, grade or carton
    ''' details); each of those handlers sets it just before the popup call.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    Private m_Location As New clsLocation
    ''' <summary>
    ''' The client's open stock take, from RF3_STKCOUNT_RECORDING_GET_STOCKTAKE_NO.
    ''' </summary>
    Private m_StockTakeNo As String = ""

    ''' <summary>
    ''' Looks up the client's open STOCKTAKE exercise (rf3_stkcount_get_stockcount_no). Returns 0
    ''' when one is open, otherwise a negative code.
    ''' </summary>
    Private Function RF3_STKCOUNT_RECORDING_GET_STOCKTAKE_NO() As Integer
        Dim oSQLCommand As New SqlCommand
        Dim oSQLDataReader As SqlDataReader = Nothing
        Dim intError As Integer = 0
        Dim strError As String = ""

        ' Cleared first, so any failure below leaves no stock take held; the check at the end and
        ' btnH_StartRecording_Click both treat an empty value as none.
        m_StockTakeNo = ""
        TestConnection(oSQLCommand)
        ShowWaitCursor()
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLCommand.CommandText = "rf3_stkcount_get_stockcount_no"
        oSQLCommand.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        oSQLCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        oSQLCommand.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        oSQLCommand.Parameters.Add(New SqlParameter("@count_type", "STOCKTAKE"))
        oSQLCommand.Parameters.Add(New SqlParameter("@stockcount_no", SqlDbType.VarChar, 50))
        oSQLCommand.Parameters("@stockcount_no").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        oSQLCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSQLCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSQLCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Try
            ' If ExecuteReader throws, the reader stays Nothing, the reading block is skipped and
            ' the -996 or -997 code reaches the caller with its message.
            oSQLDataReader = oSQLCommand.ExecuteReader
        Catch ex As SqlException
            intError = -996
            strError = ExceptionMessage("SQL Exception", ex, oSQLCommand)
        Catch ex As Exception
            intError = -997
            strError = ExceptionMessage("Timeout Error", ex, oSQLCommand)
        End Try
        If oSQLDataReader IsNot Nothing Then
            Try
                ' Only the first row is read, and the number comes from its stockcount_no column.
                If oSQLDataReader.Read() Then m_StockTakeNo = oSQLDataReader("stockcount_no").ToString()
                ' The reader is closed before the output and return values are read, because
                ' ADO.NET fills them only after the reader is closed.
                oSQLDataReader.Close()
                strError = oSQLCommand.Parameters("@sqlmsg").Value.ToString()
                ' A failure in this block, such as a DBNull return value that CInt cannot convert,
                ' becomes -998.
                intError = CInt(oSQLCommand.Parameters("RETURN_VALUE").Value)
            Catch ex As Exception
                intError = -998
                strError = ExceptionMessage("Visual Basic error", ex)
            Finally
                If Not oSQLDataReader.IsClosed Then oSQLDataReader.Close()
            End Try
        End If
        HideWaitCursor()
        ' A non-negative result with no number still counts as a failure: for example, return
        ' value 0 with an empty result set becomes -1 with the no-open-stock-take message.
        If intError >= 0 And m_StockTakeNo = "" Then
            intError = -1
            strError = "There is no open stock take for client " & txtH_Client.Text & "."
        End If
        ' Every negative code beeps and shows its message here, so callers only need to test the
        ' sign of the result.
        If intError < 0 Then
            Sound_Error()
            ErrorMsgBox(strError, Me.Text)
        End If
        Return intError
    End Function

    ''' <summary>
    ''' Shows in the carton limit box, and returns, the number of serials a carton of the item on
    ''' the Add Serials page holds: the lowest units in its first pack of lowest units (a CTN of 4
    ''' EA gives 4), 0 when the item has none.
    ''' </summary>
    Private Function GetCartonLimit() As Integer
        Dim oProductInfo As New clsProductInfo(txtH_Client.Text, txtA_ItemNo.Text)

        ' Starts at 0 and stays 0 when no UOM row has the lowest unit as its child;
        ' AddSerialToCarton treats a limit of 0 as no limit.
        txtA_CartonLimit.Text = "0"
        For i As Integer = 0 To oProductInfo.UOMListCount - 1
            If oProductInfo(i).ChildUOM = oProductInfo.LowestUOM Then
                txtA_CartonLimit.Text = CInt(oProductInfo(i).LUOMQty).ToString
                Exit For
            End If
        Next
        ' The result is read back from the box, so the returned limit always matches the displayed
        ' one.
        Return CInt2(txtA_CartonLimit.Text)
    End Function

    ''' <summary>
    ''' Other methods rely on this column order: SubItems(1) is the serial, carton or pallet number,
    ''' and SubItems(2) is the serial's carton or the carton's quantity.
    ''' </summary>
    Private Sub InitListViews()
        With lvwS_Listview
            .Columns.Clear()
            .Columns.Add(LV_GridColumnHeader("#", -1, ""))
            .Columns.Add(LV_GridColumnHeader("Serial No", -1, ""))
            .Columns.Add(LV_GridColumnHeader("Carton No", -1, ""))
            .FullRowSelect = True
            .View = View.Details
        End With
        With lvwC_Listview
            .Columns.Clear()
            .Columns.Add(LV_GridColumnHeader("#", -1, ""))
            .Columns.Add(LV_GridColumnHeader("Carton No", -1, ""))
            .Columns.Add(LV_GridColumnHeader("Qty", -1, ""))
            .FullRowSelect = True
            .View = View.Details
        End With
        With lvwP_Listview
            .Columns.Clear()
            .Columns.Add(LV_GridColumnHeader("#", -1, ""))
            .Columns.Add(LV_GridColumnHeader("Pallet No", -1, ""))
            .FullRowSelect = True
            .View = View.Details
        End With
    End Sub

    ''' <summary>
    ''' The client is kept, and clearing m_StockTakeNo makes the next Start Recording look up the
    ''' stock take again.
    ''' </summary>
    Private Sub ClearHeader()
        txtH_Location.Text = ""
        txtH_PalletCount.Text = ""
        txtH_CartonCount.Text = ""
        txtH_SerialCount.Text = ""
        m_StockTakeNo = ""
    End Sub

    Private Sub ClearDetails()
        ' Emptying the combo item lists also resets the duplicate checks in AddCarton and
        ' AddSerial, so each new location starts with nothing recorded.
        cboT_CartonNo.Items.Clear()
        cboT_CartonNo.Text = ""
        cboT_SerialNo.Items.Clear()
        cboT_SerialNo.Text = ""
        txtT_Location.Text = ""
        txtT_LastCartonNo.Text = ""
        txtT_LastSerialNo.Text = ""
        txtT_CartonCount.Text = ""
        txtT_CartonQty.Text = ""
        txtT_SerialCount.Text = ""
        lvwS_Listview.Items.Clear()
        lvwC_Listview.Items.Clear()
        lvwP_Listview.Items.Clear()
    End Sub

End Class
