Option Explicit On

Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ClassLibrary.clsAll

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

#Region "Stock Count Module"

    ' Stock Count variation

    ' Stock Count Location object

#Region "Web Service Calls - Stock Count"

    Private Function RF3_STKCOUNT_ADD_TRX() As Int64

        Const THIS_PROCEDURE_NAME As String = "RF3_STKCOUNT_ADD_TRX"

        ' ***************************************************************
        ' * Sub:     RF3_STKCOUNT_ADD_TRX
        ' *
        ' * Purpose: SQL stored proc  returns the next available 
        ' *          record number for the stockcount_trx table
        ' *          
        ' *          return = -1	Error Testing connection
        ' *          return = -101	Client code cannot be null
        ' *          return = -102	Operator code cannot be null
        ' *          return = -103	Stockcount number cannot be null
        ' *          return = -104	Count number cannot be null
        ' *          return = -105	Warehouse code cannot be null
        ' *          return = -106	Location cannot be null
        ' *          return = -107	Tally qty cannot be null
        ' *          return = -511	Cannot update count for OPEN count
        ' *          return = -998	A VB error has occured in the stored proc
        ' *          return = -999	An SQL error has occured in the stored proc
        ' *
        ' *          return = n    Ok record number returned
        ' *
        ' * <- RecNo Returns status of the sproc run; >0 for ok, <0 for errors.
        ' ****************************************************************


        Dim oResult As Int32

        Dim oSQLCommand As New SqlCommand
        Dim oSQLRecordSet As SqlDataReader = Nothing

        ' Ensure connection is Open
        Call TestConnection(oSQLCommand)

        ' show a wait cursor
        Call ShowWaitCursor()

        ' define the return variables
        Dim sSQLStatus As String
        Dim sSQLMessage As String

        sSQLStatus = ""

        With oSQLCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_stkcount_add_trx"

            ' Empty text boxes are sent as empty strings, not as NULL.
            .Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            ' Output parameters get an explicit type and size because no value is sent in. Status
            ' text over 50 characters and messages over 255 are cut to those sizes.
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output

            .Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockCountNo.Text))
            ' The count number is fixed at 1 on this call, and m_CountType is not sent, unlike the
            ' update and lookup calls.
            .Parameters.Add(New SqlParameter("@count_no", 1))
            .Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlParameter("@location", m_StockCountLocation.Location))
            .Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PalletNo.Text))
            .Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
            .Parameters.Add(New SqlParameter("@uom", txtTQ_UOM.Text))
            ' @qty is bound to the result of CDbl2, not to the raw text of txtTQ_Qty.
            .Parameters.Add(New SqlParameter("@qty", CDbl2(txtTQ_Qty.Text)))
            .Parameters.Add(New SqlParameter("@grade", txtTQ_Grade.Text))
            .Parameters.Add(New SqlParameter("@lot_no", txtA1_LotNo.Text))
            .Parameters.Add(New SqlParameter("@batch_no", txtA1_BatchNo.Text))
            .Parameters.Add(New SqlParameter("@supplier", txtA2_Supplier.Text))
            .Parameters.Add(New SqlParameter("@owner", txtA2_Owner.Text))
            ' Dates are parsed with the operator's own DateFormat, so the same typed text can give
            ' a different date for a profile with another format.
            .Parameters.Add(New SqlParameter("@expiry_date", DBDateFromText(txtA1_ExpiryDate.Text, g_UserProfile.DateFormat)))
            .Parameters.Add(New SqlParameter("@mfg_date", DBDateFromText(txtA1_MfgDate.Text, g_UserProfile.DateFormat)))
            .Parameters.Add(New SqlParameter("@item_size", txtA1_ItemSize.Text))
            .Parameters.Add(New SqlParameter("@item_color", txtA1_ItemColor.Text))
            .Parameters.Add(New SqlParameter("@item_class", txtA1_ItemClass.Text))
            .Parameters.Add(New SqlParameter("@custom_lot_no", txtA1_CustomLotNo.Text))
            ' Numeric boxes are bound through DecimalValue rather than Text, so these parameters
            ' take the type of that value.
            .Parameters.Add(New SqlParameter("@catch_weight", txtA2_CatchWeight.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_height", txtA2_ItemHeight.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_width", txtA2_ItemWidth.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_depth", txtA2_ItemDepth.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_weight", txtA2_ItemWeight.DecimalValue))
            .Parameters.Add(New SqlParameter("@ppq_packing", txtA2_PPQPacking.Text))
            .Parameters.Add(New SqlParameter("@ppq_qty", txtA2_PPQQty.DecimalValue))
            .Parameters.Add(New SqlParameter("@country_origin", txtA1_CountryOrigin.Text))
            .Parameters.Add(New SqlParameter("@udf1", txtA3_UDF1.Text))
            .Parameters.Add(New SqlParameter("@udf2", txtA3_UDF2.Text))
            .Parameters.Add(New SqlParameter("@udf3", txtA3_UDF3.Text))
            .Parameters.Add(New SqlParameter("@udf4", txtA3_UDF4.Text))
            .Parameters.Add(New SqlParameter("@udf5", txtA3_UDF5.Text))
            .Parameters.Add(New SqlParameter("@line_remark", txtA4_LineRemark.Text))
            ' The name of a ReturnValue parameter is not sent to the server; it is only used to
            ' look the value up below.
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            Try

                oSQLRecordSet = .ExecuteReader

            Catch oSQLExcept As SqlClient.SqlException

                ' sSQLStatus is a String, so the Integer -996 is stored as the text "-996". The
                ' client-side codes -996 and -997 mark failures before the procedure returned
                ' anything.
                sSQLStatus = -996
                oResult = CInt(sSQLStatus)
                sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)

            Catch oExcept As Exception

                ' Any failure other than a SqlException is labelled "Timeout Error", whatever its
                ' actual cause.
                sSQLStatus = -997
                oResult = CInt(sSQLStatus)
                sSQLMessage = ExceptionMessage("Timeout Error", oExcept, oSQLCommand)

            End Try

            If oSQLRecordSet IsNot Nothing Then

                Try

                    ' Output parameters and RETURN_VALUE are only filled once the reader is
                    ' closed, so Read and Close must run before the values below are read.
                    oSQLRecordSet.Read()
                    oSQLRecordSet.Close()

                    sSQLStatus = .Parameters("@sqlstatus").Value.ToString
                    sSQLMessage = .Parameters("@sqlmsg").Value.ToString

                    oResult = CInt(.Parameters("RETURN_VALUE").Value)

                Catch oSQLExcept As SqlClient.SqlException

                    sSQLStatus = -999
                    oResult = CInt(sSQLStatus)
                    sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)

                Catch oExcept As Exception

                    sSQLStatus = -998
                    oResult = CInt(sSQLStatus)
                    sSQLMessage = ExceptionMessage("Visual Basic error", oExcept)

                Finally
                    If Not oSQLRecordSet.IsClosed Then oSQLRecordSet.Close()

                End Try

            End If

        End With

        ' Show the default cursor
        Call HideWaitCursor()

        ' Zero is treated as success along with positive values.
        If oResult < 0 Then

            Call Sound_Error()
            Call ErrorMsgBox("Error : " & oResult.ToString & vbNewLine & vbNewLine & sSQLMessage, "Add Trx")
            Return oResult

        Else

            Call Sound_OK()
            ' On success the record number comes from the @sqlmsg text, not from RETURN_VALUE. For
            ' example, a message of "1052" returns 1052; text that is not a whole number makes
            ' CLng throw here.
            Return CLng(sSQLMessage)

        End If

    End Function

    Private Function RF3_STKCOUNT_UPDATE_QTY() As Int64

        ' ***************************************************************
        ' * Name:    RF3_STKCOUNT_UPDATE_QTY
        ' *
        ' *
        ' * Purpose: SQL stored proc  returns the next available 
        ' *          record number for the stockcount_trx table
        ' *          
        ' *          Create or update the STOCKCOUNT_TRX record for the given COUNT_NO
        ' *          
        ' *          count_no parameter is only relevant for 3 stage counts (blind counts)
        ' *          For LOC_COUNT in STOCKCOUNT_TRX for 3 stage counts, count_no must be in the range 1-3
        ' *          For 2 stage counts, count_no given here is automatically set to 1.
        ' *          
        ' *          SIGNATURE_NO parameter should be left NULL, unless we are about 
        ' *          doing a STOCKCOUNT_TRX update for a STOCKCOUNT_SIGNATURE entry.
        ' *          
        ' *          return = -1	Error Testing connection
        ' *          return = -101	Client code cannot be null
        ' *          return = -102	Operator code cannot be null
        ' *          return = -103	Stockcount number cannot be null
        ' *          return = -104	Count number cannot be null
        ' *          return = -105	Warehouse code cannot be null
        ' *          return = -106	Location cannot be null
        ' *          return = -107	Tally qty cannot be null
        ' *          return = -108	Add Flag cannot be null
        ' *          return = -998	A VB error has occured in the stored proc
        ' *          return = -999	An SQL error has occured in the stored proc
        ' *
        ' *          return = n    Ok record number returned
        ' *
        ' * <- RecNo Returns status of the sproc run; >0 for ok, <0 for errors.
        ' ****************************************************************

        Const THIS_PROCEDURE_NAME As String = "RF3_STKCOUNT_UPDATE_QTY"

        Dim oResult As Int32

        Dim oSQLCommand As New SqlCommand
        Dim oSQLRecordSet As SqlDataReader = Nothing

        ' Ensure connection is Open
        Call TestConnection(oSQLCommand)

        ' show a wait cursor
        Call ShowWaitCursor()

        ' define the return variables
        Dim sSQLStatus As String
        Dim sSQLMessage As String

        sSQLStatus = ""

        With oSQLCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_stkcount_update_qty"

            .Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output

            ' Parameter names differ from the add call (@stockcount_no and @count_type instead of
            ' @stocktake_no and @count_no); each set must match its own procedure.
            .Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))
            .Parameters.Add(New SqlParameter("@count_type", m_CountType))
            .Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlParameter("@location", m_StockCountLocation.Location))
            .Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PalletNo.Text))
            .Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
            .Parameters.Add(New SqlParameter("@uom", txtTQ_UOM.Text))
            .Parameters.Add(New SqlParameter("@qty", CDbl2(txtTQ_Qty.Text)))
            .Parameters.Add(New SqlParameter("@grade", txtTQ_Grade.Text))
            .Parameters.Add(New SqlParameter("@lot_no", txtA1_LotNo.Text))
            .Parameters.Add(New SqlParameter("@batch_no", txtA1_BatchNo.Text))
            .Parameters.Add(New SqlParameter("@supplier", txtA2_Supplier.Text))
            .Parameters.Add(New SqlParameter("@owner", txtA2_Owner.Text))
            .Parameters.Add(New SqlParameter("@expiry_date", DBDateFromText(txtA1_ExpiryDate.Text, g_UserProfile.DateFormat)))
            .Parameters.Add(New SqlParameter("@mfg_date", DBDateFromText(txtA1_MfgDate.Text, g_UserProfile.DateFormat)))
            .Parameters.Add(New SqlParameter("@item_size", txtA1_ItemSize.Text))
            .Parameters.Add(New SqlParameter("@item_color", txtA1_ItemColor.Text))
            .Parameters.Add(New SqlParameter("@item_class", txtA1_ItemClass.Text))
            .Parameters.Add(New SqlParameter("@custom_lot_no", txtA1_CustomLotNo.Text))
            .Parameters.Add(New SqlParameter("@catch_weight", txtA2_CatchWeight.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_height", txtA2_ItemHeight.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_width", txtA2_ItemWidth.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_depth", txtA2_ItemDepth.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_weight", txtA2_ItemWeight.DecimalValue))
            .Parameters.Add(New SqlParameter("@ppq_packing", txtA2_PPQPacking.Text))
            .Parameters.Add(New SqlParameter("@ppq_qty", txtA2_PPQQty.DecimalValue))
            .Parameters.Add(New SqlParameter("@country_origin", txtA1_CountryOrigin.Text))
            .Parameters.Add(New SqlParameter("@udf1", txtA3_UDF1.Text))
            .Parameters.Add(New SqlParameter("@udf2", txtA3_UDF2.Text))
            .Parameters.Add(New SqlParameter("@udf3", txtA3_UDF3.Text))
            .Parameters.Add(New SqlParameter("@udf4", txtA3_UDF4.Text))
            .Parameters.Add(New SqlParameter("@udf5", txtA3_UDF5.Text))
            .Parameters.Add(New SqlParameter("@line_remark", txtA4_LineRemark.Text))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            Try

                oSQLRecordSet = .ExecuteReader

            Catch oSQLExcept As SqlClient.SqlException

                sSQLStatus = -996
                ' CInt turns the status text back into a number, so oResult equals the status
                ' code. For example, "-996" gives -996, and the error branch below is taken.
                oResult = CInt(sSQLStatus)
                sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)

            Catch oExcept As Exception

                sSQLStatus = -997
                oResult = CInt(sSQLStatus)
                sSQLMessage = ExceptionMessage("Timeout Error", oExcept, oSQLCommand)

            End Try

            If oSQLRecordSet IsNot Nothing Then

                Try

                    oSQLRecordSet.Read()
                    oSQLRecordSet.Close()

                    sSQLStatus = .Parameters("@sqlstatus").Value.ToString
                    sSQLMessage = .Parameters("@sqlmsg").Value.ToString

                    oResult = CInt(.Parameters("RETURN_VALUE").Value)

                Catch oSQLExcept As SqlClient.SqlException

                    ' -999 and -998 are the same numbers the procedure uses for its own SQL and VB
                    ' errors, so the code alone does not show whether the failure was inside the
                    ' procedure or while reading its results.
                    sSQLStatus = -999
                    oResult = CInt(sSQLStatus)
                    sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)

                Catch oExcept As Exception

                    sSQLStatus = -998
                    oResult = CInt(sSQLStatus)
                    sSQLMessage = ExceptionMessage("Visual Basic error", oExcept)

                Finally
                    If Not oSQLRecordSet.IsClosed Then oSQLRecordSet.Close()

                End Try

            End If

        End With

        ' Show the default cursor
        Call HideWaitCursor()

        If oResult < 0 Then

            Call Sound_Error()
            Call ErrorMsgBox("Error : " & oResult.ToString & vbNewLine & vbNewLine & sSQLMessage, "Update Qty")
            Return oResult

        Else

            Call Sound_OK()
            ' As in the add call, the record number is parsed from the @sqlmsg text, so a
            ' successful run must leave a whole number there.
            Return CLng(sSQLMessage)

        End If

    End Function

    Private Function RF3_STKCOUNT_UPDATE_TRX() As Int32

        ' ***************************************************************
        ' * Name:    RF3_STKCOUNT_UPDATE_TRX
        ' *
        ' *
        ' * Purpose: SQL stored proc  returns the next available 
        ' *          record number for the stockcount_trx table
        ' *          
        ' *          return = -1	Error Testing connection
        ' *          return = -101	Client code cannot be null
        ' *          return = -102	Operator code cannot be null
        ' *          return = -103	Record No cannot be null
        ' *          return = -107	Count qty cannot be null
        ' *          return = -500	Cannot update to item blocked for stock take
        ' *          return = -501	Cannot update to pallet blocked for stock take
        ' *          return = -502	Cannot update to location blocked for stock take
        ' *          return = -998	A VB error has occured in the stored proc
        ' *          return = -999	An SQL error has occured in the stored proc
        ' *          
        ' *          return = n    Ok record number returned
        ' *
        ' * <- RecNo Returns status of the sproc run; >0 for ok, <0 for errors.
        ' ****************************************************************

        Const THIS_PROCEDURE_NAME As String = "RF3_STKCOUNT_UPDATE_TRX"

        Dim oResult As Int32

        Dim oSQLCommand As New SqlCommand
        Dim oSQLRecordSet As SqlDataReader = Nothing

        ' Ensure connection is Open
        Call TestConnection(oSQLCommand)

        ' show a wait cursor
        Call ShowWaitCursor()

        ' define the return variables
        Dim sSQLStatus As String
        Dim sSQLMessage As String

        sSQLStatus = ""

        With oSQLCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_stkcount_update_trx"

            .Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output

            ' The record number and count quantity are sent as the raw text of their boxes. Any
            ' conversion to the procedure's parameter types happens on the server, and text that
            ' does not convert raises a SqlException, which is caught below as -996.
            .Parameters.Add(New SqlParameter("@record_no", txtTC_RecordNo.Text))
            .Parameters.Add(New SqlParameter("@count_qty", txtTC_CountQty.Text))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            Try

                oSQLRecordSet = .ExecuteReader

            Catch oSQLExcept As SqlClient.SqlException

                sSQLStatus = -996
                oResult = CInt(sSQLStatus)
                sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)

            Catch oExcept As Exception

                sSQLStatus = -997
                oResult = CInt(sSQLStatus)
                sSQLMessage = ExceptionMessage("Timeout Error", oExcept, oSQLCommand)

            End Try

            If oSQLRecordSet IsNot Nothing Then

                Try

                    oSQLRecordSet.Read()
                    oSQLRecordSet.Close()

                    sSQLStatus = .Parameters("@sqlstatus").Value.ToString
                    sSQLMessage = .Parameters("@sqlmsg").Value.ToString

                    oResult = CInt(.Parameters("RETURN_VALUE").Value)

                Catch oSQLExcept As SqlClient.SqlException

                    sSQLStatus = -999
                    oResult = CInt(sSQLStatus)
                    sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)

                Catch oExcept As Exception

                    sSQLStatus = -998
                    oResult = CInt(sSQLStatus)
                    sSQLMessage = ExceptionMessage("Visual Basic error", oExcept)

                Finally
                    If Not oSQLRecordSet.IsClosed Then oSQLRecordSet.Close()

                End Try

            End If

        End With

        ' Show the default cursor
        Call HideWaitCursor()

        If oResult < 0 Then

            Call Sound_Error()
            Call ErrorMsgBox("Error : " & oResult.ToString & vbNewLine & vbNewLine & sSQLMessage, "Update Trx")

        Else

            Call Sound_OK()

        End If

        ' Both branches return the same value, so callers tell success from failure by its sign.
        Return oResult

    End Function

    ''' <summary>
    ''' Asks the procedure for the current count number of the location in this stock count
    ''' document. Unlike the other calls, it plays no sound and shows no message, even on failure,
    ''' so the caller must report negative results.
    ''' </summary>
    Private Function RF3_STKCOUNT_GET_LOCATION_COUNT_NO() As Int32

        ' ***************************************************************
        ' * Name:    RF3_STKCOUNT_GET_LOCATION_COUNT_NO
        ' *
        ' * Purpose: SQL stored proc  returns the next available 
        ' *          record number for the stockcount_trx table
        ' *          
        ' *          Calculate the current count number in the location for the given stockcount document.
        ' *          (i.e. calculates "next number" to be used if producing new blind count documents).
        ' *          
        ' *          This is to calculate the next value to be used or verified when about to create a blind count for i.e. 
        ' *          stockcount_no, location
        ' *          
        ' *          return = -1	Error Testing connection
        ' *          return = -101	Client code cannot be null
        ' *          return = -102	Operator code cannot be null
        ' *          return = -103	Stockcount number cannot be null
        ' *          return = -104	Warehouse code cannot be null
        ' *          return = -105	Location cannot be null
        ' *          return = -106	Count No cannot be null
        ' *          return = -506	Stockcount No not found
        ' *          return = -521	Location not found
        ' *          return = -998	A VB error has occured in the stored proc
        ' *          return = -999	An SQL error has occured in the stored proc
        ' *
        ' *          return = n    Ok record number returned
        ' *
        ' * <- RecNo Returns status of the sproc run; >0 for ok, <0 for errors.
        ' ****************************************************************

        Const THIS_PROCEDURE_NAME As String = "RF3_STKCOUNT_GET_LOCATION_COUNT_NO"

        Dim oResult As Int32

        Dim oSQLCommand As New SqlCommand
        Dim oSQLRecordSet As SqlDataReader = Nothing

        ' Ensure connection is Open
        Call TestConnection(oSQLCommand)

        ' show a wait cursor
        Call ShowWaitCursor()

        ' define the return variables
        Dim sSQLStatus As String
        Dim sSQLMessage As String

        sSQLStatus = ""

        With oSQLCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_stkcount_get_location_count_no"

            .Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output

            .Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))
            .Parameters.Add(New SqlParameter("@count_type", m_CountType))
            .Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlParameter("@location", m_StockCountLocation.Location))
            ' @count_no is an output with no value sent in. It is declared Int, so it needs no
            ' size.
            .Parameters.Add(New SqlParameter("@count_no", SqlDbType.Int))
            .Parameters("@count_no").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            Try

                oSQLRecordSet = .ExecuteReader

            Catch oSQLExcept As SqlClient.SqlException

                sSQLStatus = -996
                oResult = CInt(sSQLStatus)
                sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)

            Catch oExcept As Exception

                sSQLStatus = -997
                oResult = CInt(sSQLStatus)
                sSQLMessage = ExceptionMessage("Timeout Error", oExcept, oSQLCommand)

            End Try

            If oSQLRecordSet IsNot Nothing Then

                Try

                    oSQLRecordSet.Read()
                    oSQLRecordSet.Close()

                    sSQLStatus = .Parameters("@sqlstatus").Value.ToString
                    sSQLMessage = .Parameters("@sqlmsg").Value.ToString

                    oResult = CInt(.Parameters("RETURN_VALUE").Value)

                Catch oSQLExcept As SqlClient.SqlException

                    sSQLStatus = -999
                    oResult = CInt(sSQLStatus)
                    sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)

                Catch oExcept As Exception

                    sSQLStatus = -998
                    oResult = CInt(sSQLStatus)
                    sSQLMessage = ExceptionMessage("Visual Basic error", oExcept)

                Finally
                    If Not oSQLRecordSet.IsClosed Then oSQLRecordSet.Close()

                End Try

            End If

        End With

        ' Show the default cursor
        Call HideWaitCursor()

        ' Returns RETURN_VALUE, or one of -996 to -999 for failures caught on this side.
        Return oResult

    End Function

#End Region

#End Region


End Class
