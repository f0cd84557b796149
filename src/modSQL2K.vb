' Wraps server stored procedures for the application's screens. Each public function builds a
' fresh SqlCommand and calls TestConnection, which binds it to the shared g_SQLDB connection and
' reopens that connection, with retries the user confirms. It then shows the wait cursor while the
' call runs and turns output parameters, the RETURN_VALUE or the first result row into a return
' value and ByRef outputs. Most status functions share one code scheme: -999 for a SqlException,
' -998 for any other exception, and, in the reader-based calls, -997 when the reader cannot be
' opened and -888 when no row comes back. Three functions read label data and send filled field
' arrays to a network label printer, and the despatch label is paged at twenty lines per page.
Imports System.Text
Imports System.Threading
Imports Microsoft.WindowsCE.Forms
Imports System.Data.SqlClient
Imports System.Math
Imports NetworkPrintingHelper
Imports WMS_RF3_ControlLibrary.WMSControls
Imports WMS_RF3_ClassLibrary.WMSClasses

Module modSQL2K
    Public Function ErrorSPAssignmentErrorMsg(ByRef cmd As SqlCommand, ByVal ExceptionMessage As String, _
    ByVal InnerExceptionMessage As String) As String
        Dim sb As New StringBuilder
        Dim Counter As Integer
        sb.Append("Exception Message = ")
        sb.AppendLine(ExceptionMessage)
        sb.AppendLine()
        sb.Append("Inner Exception Message = ")
        sb.AppendLine(InnerExceptionMessage)
        sb.AppendLine()
        sb.Append("CommandText = ")
        sb.AppendLine(cmd.CommandText)
        sb.AppendLine()
        ' Parameter numbering starts at 1, so the first parameter in the collection prints as
        ' "Param 1".
        Counter = 0
        For Each p As SqlParameter In cmd.Parameters
            Counter += 1
            sb.Append("Param ")
            sb.Append(Counter.ToString)
            sb.Append(" ")
            sb.Append(p.ParameterName)
            sb.Append(" : ")
            sb.Append(p.Value.ToString)
            sb.AppendLine()
        Next

        Return sb.ToString

    End Function
    ''' <summary>
    ''' Points cmd at the shared g_SQLDB.SQL2KConnection and reopens it, so every wrapper calls this
    ''' before it adds parameters. The connection is closed at the start of each pass, so nothing an
    ''' earlier command left open on it carries over. The sub returns only with an open connection
    ''' or after Application.Exit has been requested.
    ''' </summary>
    Public Sub TestConnection(ByRef cmd As SqlCommand)
        Dim OpenSuccessful As Boolean = False
        Dim FailedToOpen As Boolean
        Dim TimesFailedToOpen As Integer = 0
        FailedToOpen = True

        ' Every command run through this module gets the connect-timeout setting as its command
        ' timeout, so a procedure call is limited to that many seconds.
        If Not cmd.CommandTimeout = g_SQLDB.SQLConnectTimeout Then cmd.CommandTimeout = g_SQLDB.SQLConnectTimeout

        Try
            cmd.Connection = g_SQLDB.SQL2KConnection
        Catch exSqlConnection As Exception
        End Try

        ' Loops until an open succeeds or the user or the retry limit ends the program. Trace: the
        ' first failure raises TimesFailedToOpen to 1 and asks "Retry connecting (#1)"; the second
        ' and third failures ask #2 and #3; a fourth failure finds the count at 3 and exits, so at
        ' most four opens are tried.
        Do While FailedToOpen
            ' Closing first makes each attempt start from a closed state, because Open on a
            ' connection that is already open raises InvalidOperationException.
            cmd.Connection.Close()
            Try
                cmd.Connection.Open()
                OpenSuccessful = True
                FailedToOpen = False
            Catch exOpen As InvalidOperationException
                ' An InvalidOperationException can come from a connection that is already open;
                ' that state is taken as success rather than counted as a failure.
                If cmd.Connection.State = ConnectionState.Open Then
                    OpenSuccessful = True
                    FailedToOpen = False
                ElseIf TimesFailedToOpen >= 3 Then
                    OpenSuccessful = False
                    FailedToOpen = False
                    Sound_Error()
                    ErrorMsgBox("Cannot connect to network after 3 retries. Exiting application.", "Error!")
                    Application.Exit()
                Else
                    TimesFailedToOpen += 1
                    Sound_Error()
                    ' Answering No ends the loop and exits; any other answer leaves FailedToOpen
                    ' True, so the next pass closes and tries again.
                    If YesNoMsgBox("There is a network connection error to the SQL Server. Retry connecting (#" & TimesFailedToOpen & ") ?", _
                    "Network Error", 1) = MsgBoxResult.No Then
                        OpenSuccessful = False
                        FailedToOpen = False
                        Application.Exit()
                    End If
                End If
            Catch exSqlOpen As Exception
                If TimesFailedToOpen >= 3 Then
                    OpenSuccessful = False
                    FailedToOpen = False
                    Sound_Error()
                    ErrorMsgBox("Cannot connect to network after 3 retries. Exiting application.", "Error!")
                    Application.Exit()
                Else
                    TimesFailedToOpen += 1
                    Sound_Error()
                    If YesNoMsgBox("There is a network connection error to the SQL Server. Retry connecting (#" & TimesFailedToOpen & ") ?", _
                    "Network Error", 1) = MsgBoxResult.No Then
                        OpenSuccessful = False
                        FailedToOpen = False
                        Application.Exit()
                    End If
                End If
            End Try
        Loop
        ' OpenSuccessful is False only after one of the exit paths, so this repeats the exit
        ' request and the sub returns either way.
        If Not OpenSuccessful Then
            Application.Exit()
        End If

    End Sub
    ''' <summary>
    ''' Sends a client, order type and document reference to rf3_check_unique_doc_ref_no and returns
    ''' the procedure's RETURN_VALUE unchanged; what each value means is decided by the procedure. A
    ''' SqlException gives -999 and any other exception gives -998.
    ''' </summary>
    Public Function SP_RF3_CHECK_UNIQUE_DOC_REF_NO(ByVal InClient As String, ByVal InOrderType As String, ByVal InDocRefNo As String) As Integer
        Dim RowsAffected As Integer = 0
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_check_unique_doc_ref_no"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@order_type", InOrderType))
        cmd.Parameters.Add(New SqlParameter("@doc_ref_no", InDocRefNo))
        ' A ReturnValue-direction parameter receives the integer from the procedure's RETURN
        ' statement after ExecuteNonQuery; its name only matters for the lookup after the call.
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue


        Dim ReturnValue As Integer = -999
        Try
            cmd.ExecuteNonQuery()
            ReturnValue = cmd.Parameters("RETURN_VALUE").Value
        Catch se As SqlException
            ReturnValue = -999
        Catch ex As Exception
            ReturnValue = -998
        End Try

        HideWaitCursor()
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Checks a location for relocation through rf3_relocate_check_location_status and passes the
    ''' signed-in operator. The zone and message come back through output parameters and the status
    ''' through RETURN_VALUE. On an exception, OutZone is cleared and OutErrorMsg carries the text
    ''' that ExceptionMessage builds.
    ''' </summary>
    Public Function SP_RF3_RELOCATE_CHECK_LOCATION_STATUS(ByVal InWarehouse As String, ByVal InLocation As String, _
    ByRef OutZone As String, ByRef OutErrorMsg As String) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_relocate_check_location_status"
        cmd.Parameters.Add(New SqlParameter("@warehouse", InWarehouse))
        cmd.Parameters.Add(New SqlParameter("@location", InLocation))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        ' Output string parameters need an explicit size (50 and 255 here), and a longer value
        ' from the server is cut to that length.
        cmd.Parameters.Add(New SqlParameter("@zone", SqlDbType.NVarChar, 50))
        cmd.Parameters("@zone").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.Int))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Dim ReturnValue As Integer = -999

        Try
            cmd.ExecuteNonQuery()
            ' ToString turns a DBNull output into an empty string, so a procedure that leaves
            ' @zone unset gives OutZone = "".
            OutZone = cmd.Parameters("@zone").Value.ToString
            OutErrorMsg = cmd.Parameters("@sqlmsg").Value.ToString
            ReturnValue = cmd.Parameters("RETURN_VALUE").Value
        Catch se As SqlException
            OutZone = ""
            OutErrorMsg = ExceptionMessage("SQL Server error", se)
            ReturnValue = -999
        Catch ex As Exception
            OutZone = ""
            OutErrorMsg = ExceptionMessage("Visual Basic error", ex)
            ReturnValue = -998
        End Try

        HideWaitCursor()
        Return ReturnValue

    End Function
    Public Function SP_RF3A_GET_COMPATIBLE_RECNUM(ByVal InClient As String, ByVal InItemNo As String, ByVal InReceiptNo As String, ByVal InGrade As String, _
    ByRef OutStatusMsg As String, ByRef OutRecNum As Long, _
    Optional ByVal InLotNo As String = Nothing, _
    Optional ByVal InBatchNo As String = Nothing, _
    Optional ByVal InSupplier As String = Nothing, _
    Optional ByVal InOwner As String = Nothing, _
    Optional ByVal InItemSize As String = Nothing, _
    Optional ByVal InItemColor As String = Nothing, _
    Optional ByVal InItemClass As String = Nothing, _
    Optional ByVal InReceiptDate As Date = #1/1/1900#, _
    Optional ByVal InExpiryDate As Date = #1/1/1900#, _
    Optional ByVal InMfgDate As Date = #1/1/1900#, _
    Optional ByVal InCustomLotNo As String = Nothing, _
    Optional ByVal InCountryOrigin As String = Nothing, _
    Optional ByVal InPPQPacking As String = Nothing, _
    Optional ByVal InPPQQty As Single = 0, _
    Optional ByVal InCatchWeight As Single = 0, _
    Optional ByVal InCatchWeightOut As Single = 0, _
    Optional ByVal InUserDefined As String = Nothing, _
    Optional ByVal InUDF1 As String = Nothing, _
    Optional ByVal InUDF2 As String = Nothing, _
    Optional ByVal InUDF3 As String = Nothing, _
    Optional ByVal InUDF4 As String = Nothing, _
    Optional ByVal InUDF5 As String = Nothing, _
    Optional ByVal InItemHeight As Single = 0, _
    Optional ByVal InItemWidth As Single = 0, _
    Optional ByVal InItemDepth As Single = 0, _
    Optional ByVal InItemWeight As Single = 0) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3a_get_compatible_recnum"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        ' @sqlstatus is registered as an output, but the status the caller receives comes from
        ' RETURN_VALUE.
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.Int))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@rec_num", SqlDbType.BigInt))
        cmd.Parameters("@rec_num").Direction = ParameterDirection.Output

        cmd.Parameters.Add(New SqlParameter("@item_no", InItemNo))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", InReceiptNo))
        cmd.Parameters.Add(New SqlParameter("@grade", InGrade))
        ' IIf evaluates both branches and returns Object, which lets DBNull.Value and a String
        ' share one argument; the parameter type is then inferred from the value chosen. Example:
        ' InLotNo = Nothing sends NULL, while InLotNo = "L7" sends 'L7'. An empty string is not
        ' Nothing, so "" is sent as an empty string, not NULL.
        cmd.Parameters.Add(New SqlParameter("@lot_no", IIf(InLotNo Is Nothing, DBNull.Value, InLotNo)))
        cmd.Parameters.Add(New SqlParameter("@batch_no", IIf(InBatchNo Is Nothing, DBNull.Value, InBatchNo)))
        cmd.Parameters.Add(New SqlParameter("@supplier", IIf(InSupplier Is Nothing, DBNull.Value, InSupplier)))
        cmd.Parameters.Add(New SqlParameter("@owner", IIf(InOwner Is Nothing, DBNull.Value, InOwner)))
        ' Unlike the other dates, an unset receipt date is replaced by Now.Date (today at
        ' midnight) instead of NULL, so the procedure always receives a receipt date.
        cmd.Parameters.Add(New SqlParameter("@receipt_date", IIf(InReceiptDate = #1/1/1900#, Now.Date, InReceiptDate)))
        cmd.Parameters.Add(New SqlParameter("@expiry_date", IIf(InExpiryDate = #1/1/1900#, DBNull.Value, InExpiryDate)))
        cmd.Parameters.Add(New SqlParameter("@mfg_date", IIf(InMfgDate = #1/1/1900#, DBNull.Value, InMfgDate)))
        cmd.Parameters.Add(New SqlParameter("@item_size", IIf(InItemSize Is Nothing, DBNull.Value, InItemSize)))
        cmd.Parameters.Add(New SqlParameter("@item_color", IIf(InItemColor Is Nothing, DBNull.Value, InItemColor)))
        cmd.Parameters.Add(New SqlParameter("@item_class", IIf(InItemClass Is Nothing, DBNull.Value, InItemClass)))
        cmd.Parameters.Add(New SqlParameter("@custom_lot_no", IIf(InCustomLotNo Is Nothing, DBNull.Value, InCustomLotNo)))
        cmd.Parameters.Add(New SqlParameter("@country_origin", IIf(InCountryOrigin Is Nothing, DBNull.Value, InCountryOrigin)))
        cmd.Parameters.Add(New SqlParameter("@ppq_packing", IIf(InPPQPacking Is Nothing, DBNull.Value, InPPQPacking)))
        ' Numeric sentinels are compared with 0, so a real quantity or measurement of zero cannot
        ' be sent; it goes as NULL just like an omitted one. Example: InPPQQty = 0 sends NULL,
        ' while InPPQQty = 2.5 sends 2.5.
        cmd.Parameters.Add(New SqlParameter("@ppq_qty", IIf(InPPQQty = 0, DBNull.Value, InPPQQty)))
        cmd.Parameters.Add(New SqlParameter("@catch_weight", IIf(InCatchWeight = 0, DBNull.Value, InCatchWeight)))
        cmd.Parameters.Add(New SqlParameter("@catch_weight_out", IIf(InCatchWeightOut = 0, DBNull.Value, InCatchWeightOut)))
        cmd.Parameters.Add(New SqlParameter("@user_defined", IIf(InUserDefined Is Nothing, DBNull.Value, InUserDefined)))
        cmd.Parameters.Add(New SqlParameter("@udf1", IIf(InUDF1 Is Nothing, DBNull.Value, InUDF1)))
        cmd.Parameters.Add(New SqlParameter("@udf2", IIf(InUDF2 Is Nothing, DBNull.Value, InUDF2)))
        cmd.Parameters.Add(New SqlParameter("@udf3", IIf(InUDF3 Is Nothing, DBNull.Value, InUDF3)))
        cmd.Parameters.Add(New SqlParameter("@udf4", IIf(InUDF4 Is Nothing, DBNull.Value, InUDF4)))
        cmd.Parameters.Add(New SqlParameter("@udf5", IIf(InUDF5 Is Nothing, DBNull.Value, InUDF5)))
        cmd.Parameters.Add(New SqlParameter("@item_height", IIf(InItemHeight = 0, DBNull.Value, InItemHeight)))
        cmd.Parameters.Add(New SqlParameter("@item_width", IIf(InItemWidth = 0, DBNull.Value, InItemWidth)))
        cmd.Parameters.Add(New SqlParameter("@item_depth", IIf(InItemDepth = 0, DBNull.Value, InItemDepth)))
        cmd.Parameters.Add(New SqlParameter("@item_weight", IIf(InItemWeight = 0, DBNull.Value, InItemWeight)))

        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        ' ReturnValue stays at its default of 0 until the call succeeds, and both handlers
        ' overwrite it.
        Dim ReturnValue As Integer

        Try
            cmd.ExecuteNonQuery()
            ReturnValue = cmd.Parameters("RETURN_VALUE").Value
            ' @sqlmsg and @rec_num are assigned without ToString, so a NULL in either raises
            ' InvalidCastException after ReturnValue is set. The general handler then replaces
            ' everything with -998 and OutRecNum = -1.
            OutStatusMsg = cmd.Parameters("@sqlmsg").Value
            OutRecNum = cmd.Parameters("@rec_num").Value
        Catch se As SqlException
            ReturnValue = -999
            OutStatusMsg = ExceptionMessage("SQL Server error", se)
            OutRecNum = -1
        Catch ex As Exception
            ReturnValue = -998
            OutStatusMsg = ExceptionMessage("Visual Basic error", ex)
            OutRecNum = -1
        End Try

        HideWaitCursor()
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Moves a carton to a destination pallet through rf3a_relocate_relocate_carton and can ask for
    ''' that pallet to be created. The status and message come back as the first row of a result
    ''' set, in columns sqlstatus and sqlmsg, not as output parameters. Codes: the row's sqlstatus
    ''' on success, -888 with "No records found." when no row arrives, -997 when ExecuteReader
    ''' throws, and -999/-998 when reading the row fails.
    ''' </summary>
    Public Function SP_RF3A_RELOCATE_RELOCATE_CARTON(ByVal InClient As String, ByVal InSourceCartonNo As String, _
    ByVal InDestPalletNo As String, ByVal InCreateDestPallet As Boolean, _
    ByVal InDestPalletLocation As String, ByVal InGrade As String, ByRef OutErrorMsg As String) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3a_relocate_relocate_carton"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@source_carton_no", InSourceCartonNo))
        cmd.Parameters.Add(New SqlParameter("@dest_pallet_no", InDestPalletNo))
        ' The flag travels as the text 'Y' or 'N', and the location is sent only when a pallet is
        ' to be created; otherwise an empty string takes its place. Example: InCreateDestPallet =
        ' False sends 'N' and ''.
        cmd.Parameters.Add(New SqlParameter("@create_dest_pallet", IIf(InCreateDestPallet, "Y", "N")))
        cmd.Parameters.Add(New SqlParameter("@dest_pallet_location", IIf(InCreateDestPallet, InDestPalletLocation, "")))
        cmd.Parameters.Add(New SqlParameter("@grade", InGrade))
        Dim strMsg As String
        Dim ReturnValue As Integer = -888
        strMsg = "No records found."
        Dim strSpParameters As String = ""
        Dim strResult As String = ""
        Try
            ' Any exception while opening the reader, not only a timeout, is reported as -997
            ' "Timeout Error". The jump skips reading and goes straight to copying the message
            ' out.
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            ReturnValue = -997
            strMsg = "Timeout Error"
            GoTo ExitFunction
        End Try

        Try
            ' Only the first row matters: Exit Do leaves after one read, and any later rows are
            ' discarded when the reader closes.
            Do While dr.Read
                ReturnValue = CInt(dr("sqlstatus"))
                strMsg = dr("sqlmsg").ToString
                Exit Do
            Loop
            dr.Close()

        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
        End Try
' Both the reader-failure jump and the normal flow land here, so OutErrorMsg is set on every path
' before the function returns.
ExitFunction:
        OutErrorMsg = strMsg
        HideWaitCursor()
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Relocates one serial number to a destination pallet and location through
    ''' rf3_relocate_relocate_serial. It uses the same first-row sqlstatus/sqlmsg protocol and the
    ''' same -888/-997/-999/-998 codes as the carton relocation above.
    ''' </summary>
    Public Function SP_RF3_RELOCATE_RELOCATE_SERIAL(ByVal InClient As String, ByVal InSourceSerialNo As String, _
    ByVal InDestinationWarehouse As String, ByVal InDestinationLocation As String, ByVal InDestinationPalletNo As String, _
    ByRef OutErrorMsg As String) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_relocate_relocate_serial"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@serial_no", InSourceSerialNo))
        ' No destination carton is involved here: @dest_carton_no and @create_dest_carton go as
        ' NULL, and @ctables_flag is fixed at 'N'.
        cmd.Parameters.Add(New SqlParameter("@dest_carton_no", DBNull.Value))
        cmd.Parameters.Add(New SqlParameter("@create_dest_carton", DBNull.Value))
        cmd.Parameters.Add(New SqlParameter("@dest_pallet_no", InDestinationPalletNo))
        cmd.Parameters.Add(New SqlParameter("@dest_pallet_location", InDestinationLocation))
        cmd.Parameters.Add(New SqlParameter("@ctables_flag", "N"))
        Dim strMsg As String
        Dim ReturnValue As Integer = -888
        strMsg = "No records found."
        Dim strSpParameters As String = ""
        Dim strResult As String = ""
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            ReturnValue = -997
            strMsg = "Timeout Error"
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ReturnValue = CInt(dr("sqlstatus"))
                strMsg = dr("sqlmsg").ToString
                Exit Do
            Loop
            dr.Close()

        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
        End Try
ExitFunction:
        HideWaitCursor()
        OutErrorMsg = strMsg
        Return ReturnValue

    End Function
    Public Function SP_RF3A_RELOCATE_RELOCATE_SERIAL(ByVal InClient As String, ByVal InSourceSerialNo As String, _
    ByVal InDestinationWarehouse As String, ByVal InDestinationLocation As String, ByVal InDestinationPalletNo As String, _
    ByRef OutErrorMsg As String) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3a_relocate_relocate_serial"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.Int))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@serial_no", InSourceSerialNo))
        cmd.Parameters.Add(New SqlParameter("@dest_carton_no", DBNull.Value))
        cmd.Parameters.Add(New SqlParameter("@dest_pallet_no", InDestinationPalletNo))
        cmd.Parameters.Add(New SqlParameter("@dest_pallet_warehouse", InDestinationWarehouse))
        cmd.Parameters.Add(New SqlParameter("@dest_pallet_location", InDestinationLocation))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim strMsg As String
        Dim ReturnValue As Integer = -888
        Dim SpRetValue As Integer = -888
        strMsg = "No records found."
        Dim strSpParameters As String = ""
        Dim strResult As String = ""
        Try
            cmd.ExecuteNonQuery()
            ' A NULL @sqlstatus cannot be narrowed to Integer. The resulting InvalidCastException
            ' is caught as a general error, so the caller sees -998 rather than the -888 starting
            ' value.
            ReturnValue = cmd.Parameters("@sqlstatus").Value
            strMsg = cmd.Parameters("@sqlmsg").Value.ToString
            SpRetValue = cmd.Parameters("RETURN_VALUE").Value
        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
            SpRetValue = ReturnValue
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
            SpRetValue = ReturnValue
        End Try
        HideWaitCursor()
        OutErrorMsg = strMsg
        Return ReturnValue

    End Function
    Public Function SP_RF3A_RELOCATE_RELOCATE_PALLET_ITEMS(ByVal InClient As String, ByVal InSourcePalletNo As String, _
    ByVal InDestinationWarehouse As String, ByVal InDestinationLocation As String, ByVal InDestinationPalletNo As String, _
    ByRef OutErrorMsg As String) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3a_relocate_relocate_pallet_items"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.Int))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@source_pallet_no", InSourcePalletNo))
        cmd.Parameters.Add(New SqlParameter("@dest_warehouse", InDestinationWarehouse))
        cmd.Parameters.Add(New SqlParameter("@dest_location", InDestinationLocation))
        cmd.Parameters.Add(New SqlParameter("@dest_pallet_no", InDestinationPalletNo))

        Dim strMsg As String
        Dim ReturnValue As Integer = -888
        strMsg = "No records found."
        Try
            cmd.ExecuteNonQuery()
            ReturnValue = cmd.Parameters("@sqlstatus").Value
            strMsg = cmd.Parameters("@sqlmsg").Value.ToString
        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
        End Try

        OutErrorMsg = strMsg
        HideWaitCursor()

        Return ReturnValue

    End Function
    Public Function SP_RF3_RELOCATE_RELOCATE_ITEM2(ByVal InClient As String, ByVal InSourceRecNum As Long, _
    ByVal InSourcePalletNo As String, ByVal InDestinationWarehouse As String, _
    ByVal InDestinationLocation As String, ByVal InDestinationPalletNo As String, _
    ByVal InQty As Double, ByVal InGrade As String, ByRef OutErrorMsg As String, _
    Optional ByVal InFromCartonNo As String = "", _
    Optional ByVal InToCartonNo As String = "") As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_relocate_relocate_item2"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.Int))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@source_rec_num", InSourceRecNum))
        cmd.Parameters.Add(New SqlParameter("@source_pallet_no", InSourcePalletNo))
        cmd.Parameters.Add(New SqlParameter("@dest_warehouse", InDestinationWarehouse))
        cmd.Parameters.Add(New SqlParameter("@dest_location", InDestinationLocation))
        cmd.Parameters.Add(New SqlParameter("@dest_pallet_no", InDestinationPalletNo))
        cmd.Parameters.Add(New SqlParameter("@qty", InQty))
        cmd.Parameters.Add(New SqlParameter("@grade", InGrade))
        ' Omitted carton numbers go as empty strings rather than NULL, unlike the NULL sentinels
        ' used for rf3a_get_compatible_recnum.
        cmd.Parameters.Add(New SqlParameter("@from_carton_no", InFromCartonNo))
        cmd.Parameters.Add(New SqlParameter("@to_carton_no", InToCartonNo))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim strMsg As String
        Dim ReturnValue As Integer = -888
        Dim SpRetValue As Integer = -888
        strMsg = "No records found."
        Try
            cmd.ExecuteNonQuery()
            ReturnValue = cmd.Parameters("@sqlstatus").Value
            strMsg = cmd.Parameters("@sqlmsg").Value.ToString
            SpRetValue = cmd.Parameters("RETURN_VALUE").Value
        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
            SpRetValue = ReturnValue
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
            SpRetValue = ReturnValue
        End Try

        OutErrorMsg = strMsg
        HideWaitCursor()

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Checks a user ID and password with rf3_check_user_password. It sends the value Cipher_Code
    ''' derives from the ID and the plaintext rather than the plaintext itself, together with this
    ''' build's version string. -1 is returned when the reader cannot be opened or reading fails
    ''' before a status is taken. No wait cursor is shown here.
    ''' </summary>
    Public Function SP_RF3_CHECK_USER_PASSWORD(ByVal InUserID As String, ByVal InUserPasswordPlaintext As String) As Integer
        Dim ReturnValue As Integer = -1
        Dim cmd As New SqlCommand
        TestConnection(cmd)
        Dim InUserPasswordEncrypted As String = Cipher_Code(InUserID, InUserPasswordPlaintext)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_check_user_password"
        cmd.Parameters.Add(New SqlParameter("@userid", InUserID))
        cmd.Parameters.Add(New SqlParameter("@password", InUserPasswordEncrypted))
        ' clsAssyInfo.Version(True) goes as @version_no, so the procedure receives the client
        ' build's version with every password check.
        cmd.Parameters.Add(New SqlParameter("@version_no", clsAssyInfo.Version(True)))
        Dim dr As SqlDataReader
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            Return ReturnValue
        End Try

        ' Only the first row's sqlstatus is taken; with no row, the initial -1 is returned
        ' unchanged.
        Try
            Do While dr.Read
                ReturnValue = CInt(dr("sqlstatus"))
                Exit Do
            Loop
            dr.Close()
        Catch xe As SqlException
            Return ReturnValue
        Catch ex As Exception
            Return ReturnValue
        End Try

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Collects the rec_num values that rf3_pick_find_recnum_matching_sku returns for a client,
    ''' pallet and SKU, in the order the rows arrive. A failure to open the reader gives an empty
    ''' list. The items are the raw column values, boxed as Object.
    ''' </summary>
    Public Function SP_RF3_PICK_FIND_RECNUM_MATCHING_SKU(ByVal InClient As String, ByVal InPalletNo As String, ByVal InSKUNo As String) As ArrayList
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_pick_find_recnum_matching_sku"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@sku_no", InSKUNo))
        Dim ReturnArray As New ArrayList 'SKU has to have New rec_num taken as for the same 1st rec_num when changing SKU.
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try
        ' Reading errors are swallowed, so the list holds whatever rows were read before a
        ' failure, and a close failure is ignored as well.
        Try
            Do While dr.Read
                ReturnArray.Add(dr("rec_num"))
            Loop
        Catch ex As Exception

        End Try
        Try
            dr.Close()
        Catch xe As SqlException

        End Try
ExitFunction:
        HideWaitCursor()
        Return ReturnArray

    End Function
    ''' <summary>
    ''' Prints a carton label. It fills a 17-slot field array from the first row of the carton label
    ''' report procedure and sends it to the network label printer with the CARTON template,
    ''' InNoOfCopies times. Returns 0 when sent, -1 when sending fails and -999 when no data was
    ''' read; each failure also sounds an error and shows a message box.
    ''' </summary>
    Public Function SP_RF3_PRINT_ZEBRA_RECEIPT_CARTON(ByVal InNoOfCopies As Integer, _
    ByVal InClient As String, ByVal InCartonNo As String) As Integer

        Dim ZebraTemplate As String = "CARTON"
        ' fields(16) declares 17 elements (indexes 0 to 16). Each index is the slot the value
        ' occupies in the array sent with the CARTON template, so changing an index moves a value
        ' to a different slot.
        Dim fields(16) As String
        Dim ReturnValue As Integer = 0
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rpt_rf_checkin_carton_label_ralvimex_solvimex"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ' Index 16 holds the database name and also serves as the "row was read" marker
                ' tested after the jump label; it stays Nothing unless this loop body runs.
                fields(0) = g_SiteInfo.Company
                fields(16) = g_SQLDB.SQLDatabase
                fields(1) = dr("client_name").ToString
                ' The carton number fills two slots (2 and 3) and the item number three (4, 14 and
                ' 15), so the template gets each copy as a separate field.
                fields(2) = InCartonNo
                fields(3) = InCartonNo
                fields(4) = dr("item_no").ToString
                fields(14) = fields(4)
                fields(15) = fields(4)
                fields(5) = dr("client_po_no").ToString
                fields(6) = dr("order_no").ToString
                fields(7) = dr("receipt_ref_no").ToString
                fields(8) = dr("qoh").ToString
                fields(9) = dr("product_group").ToString
                fields(10) = dr("item_version").ToString
                ' Date and time are those of printing, taken from the device clock; the time slot
                ' reads, for example, "14:05:09" for five past two in the afternoon.
                fields(11) = Format(Now, "yyyy-MM-dd")
                fields(12) = Format(Now, "HH:mm:ss")
                fields(13) = dr("location").ToString
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        ' In VB an unset String (Nothing) compares equal to "", so this test is true both when no
        ' row arrived and when the reader failed. A database name that is itself empty would also
        ' block printing.
        If Not fields(16) = "" Then
            Try
                g_ZebraTemplateRecaller.SendPrint(g_ZebraPrinterIP, g_ZebraPrinterPort, ZebraTemplate, fields, InNoOfCopies)
            Catch ex As Exception
                ReturnValue = -1
                Sound_Error()
                ErrorMsgBox("Error communicating with Zebra printer!" & vbCrLf & vbCrLf & ex.Message.ToString, _
                "ZEBRA - CARTON")
            End Try
        Else
            ReturnValue = -999
            Sound_Error()
            ErrorMsgBox("No data retrieved. Nothing to print.", "ZEBRA - CARTON")
        End If

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Follows the same flow as the carton label but is keyed by pallet number alone. The first row
    ''' of the pallet label report procedure fills the same 17 slots, which are sent with the PALLET
    ''' template, and the results are the same 0 / -1 / -999.
    ''' </summary>
    Public Function SP_RF3_PRINT_ZEBRA_RECEIPT_PALLET(ByVal InNoOfCopies As Integer, ByVal InPalletNo As String) As Integer
        Dim ZebraTemplate As String = "PALLET"
        Dim fields(16) As String
        Dim ReturnValue As Integer = 0
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rpt_rf_checkin_pallet_label_ralvimex_solvimex"
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                fields(0) = g_SiteInfo.Company
                fields(16) = g_SQLDB.SQLDatabase
                fields(1) = dr("client_name").ToString
                fields(2) = InPalletNo
                fields(3) = InPalletNo
                fields(4) = dr("item_no").ToString
                fields(14) = fields(4)
                fields(15) = fields(4)
                fields(5) = dr("client_po_no").ToString
                fields(6) = dr("order_no").ToString
                fields(7) = dr("receipt_ref_no").ToString
                fields(8) = dr("qoh").ToString
                fields(9) = dr("product_group").ToString
                fields(10) = dr("item_version").ToString
                fields(11) = Format(Now, "yyyy-MM-dd")
                fields(12) = Format(Now, "HH:mm:ss")
                fields(13) = dr("location").ToString
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        If Not fields(16) = "" Then
            Try
                g_ZebraTemplateRecaller.SendPrint(g_ZebraPrinterIP, g_ZebraPrinterPort, ZebraTemplate, fields, InNoOfCopies)
            Catch ex As Exception
                ReturnValue = -1
                Sound_Error()
                ErrorMsgBox("Error communicating with Zebra printer!" & vbCrLf & vbCrLf & ex.Message.ToString, "ZEBRA - PALLET")
            End Try
        Else
            ReturnValue = -999
            Sound_Error()
            ErrorMsgBox("No data retrieved. Nothing to print!", "ZEBRA - PALLET")
        End If

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Prints a despatch pallet's label as one or more pages of twenty item lines. The procedure
    ''' runs twice on the same command. The first pass takes the header from the first row and
    ''' counts all rows; the second fills the line slots and sends a page after every twentieth
    ''' line, then a final partial page. Returns 0, -1 when a full page fails to send (printing
    ''' stops), -2 when the final partial page fails, or -999 with a message when no rows came back.
    ''' </summary>
    Public Function SP_RF3_PRINT_ZEBRA_DESPATCH_PALLET(ByVal InNoOfCopies As Integer, ByVal InDespatchPalletNo As String) As Integer
        Dim ZebraTemplate As String = "DESPATCH"
        ' 71 slots: 0 to 8 for the header, 9 to 68 for twenty lines of three values each, 69 for
        ' the database name and 70 for the page caption. All start as "" so slots without data are
        ' sent as empty strings.
        Dim fields(70) As String
        Dim ctr As Integer
        For ctr = 0 To 70
            fields(ctr) = ""
        Next
        Dim ReturnValue As Integer = 0
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rpt_rf_despatch_pallet_label_pre_do"
        cmd.Parameters.Add(New SqlParameter("@despatch_pallet_no", InDespatchPalletNo))
        Dim recctr As Integer = 0
        ' headerset stays True until the first row has been copied, so only that row supplies the
        ' header.
        Dim headerset As Boolean = True
        Dim dlvr_city As String = ""
        Dim JobCancelledByUser As Boolean = False
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitHeaderRead
        End Try
        Try
            Do While dr.Read
                recctr += 1
                If headerset Then
                    headerset = False
                    fields(0) = dr("company_name").ToString
                    fields(1) = dr("dlvr_to").ToString
                    fields(2) = dr("dlvr_street").ToString

                    dlvr_city = dr("dlvr_town").ToString
                    ' Building and town are joined with ", " only when the town is present: "B1"
                    ' and "North" give "B1, North", while "B1" and "" give "B1".
                    fields(3) = dr("dlvr_bldg").ToString + IIf(dlvr_city = "", "", ", ") + dlvr_city
                    fields(4) = dr("dlvr_country").ToString
                    fields(5) = dr("receipient").ToString
                    fields(6) = dr("sales_order").ToString
                    fields(7) = InDespatchPalletNo
                    fields(8) = InDespatchPalletNo
                    ' Slot 69 carries the database name for the template. Unlike the carton label,
                    ' the "no data" decision here uses the row count, not this slot.
                    fields(69) = g_SQLDB.SQLDatabase
                End If
            Loop
            dr.Close()
        Catch ex As Exception
        End Try

' Reached after the header pass or after a failed first ExecuteReader; recctr is then the total
' row count, or 0.
ExitHeaderRead:
        HideWaitCursor()
        If recctr > 0 Then
            ' PageCount is the ceiling of recctr / 20. Trace: 45 rows give Int(2.25) = 2, and 2 *
            ' 20 = 40 < 45 raises it to 3; 40 rows give exactly 2.
            Dim PageCount As Integer = Int(recctr / 20) 'Int function round down to integer value.
            If PageCount * 20 < recctr Then PageCount += 1 'Increase Page Count if Total recctr and last page > 0.
            Dim numberposition As Integer = 9
            Dim recctr2 As Integer = 0
            Dim PageCtr As Integer = 0
            ShowWaitCursor()
            Try
                ' The command runs again with the same parameters. The first reader was closed at
                ' the end of the header pass, which the connection requires before it opens a
                ' second reader.
                dr = cmd.ExecuteReader()
            Catch ex As Exception
                GoTo ExitDetailRead
            End Try
            Try
                Do While dr.Read
                    recctr2 += 1
                    ' Each line takes three consecutive slots: the running line number, the item
                    ' number and the quantity passed through DBDouble. The running number is not
                    ' reset per page, so page 2 starts at 21.
                    fields(numberposition) = recctr2.ToString
                    fields(numberposition + 1) = dr("item_no").ToString
                    fields(numberposition + 2) = DBDouble(dr("qty"))
                    numberposition += 3
                    If recctr2 Mod 20 = 0 Then '20 lines reached. Print for the page then follows.
                        PageCtr = PageCtr + 1
                        fields(70) = "Page " & PageCtr.ToString & " of " & PageCount.ToString
                        Try
                            g_ZebraTemplateRecaller.SendPrint(g_ZebraPrinterIP, g_ZebraPrinterPort, ZebraTemplate, fields, InNoOfCopies)
                        Catch ex As Exception
                            HideWaitCursor()
                            ' A failed send sets JobCancelledByUser, which ends reading here and
                            ' skips the final partial page below.
                            JobCancelledByUser = True
                            ReturnValue = -1
                            Sound_Error()
                            ErrorMsgBox("Error communicating with Zebra printer!" & vbCrLf & vbCrLf & ex.Message.ToString, "ZEBRA - DESPATCH")
                            Exit Do
                        End Try
                        For ctr = 9 To 68
                            fields(ctr) = ""
                        Next
                        numberposition = 9
                    End If
                Loop
                dr.Close()
            Catch ex As Exception
            End Try

ExitDetailRead:
            HideWaitCursor()
            If Not JobCancelledByUser Then
                If recctr Mod 20 > 0 Then 'IF Line items remaining after all the pages
                    PageCtr = PageCtr + 1
                    fields(70) = "Page " & PageCtr.ToString & " of " & PageCount.ToString
                    Try
                        g_ZebraTemplateRecaller.SendPrint(g_ZebraPrinterIP, g_ZebraPrinterPort, ZebraTemplate, fields, InNoOfCopies)
                    Catch ex As Exception
                        ReturnValue = -2
                        Sound_Error()
                        ErrorMsgBox("Error communicating with Zebra printer!" & vbCrLf & vbCrLf & ex.Message.ToString, "ZEBRA - DESPATCH")
                    End Try
                End If
            End If
        Else
            ReturnValue = -999
            Sound_Error()
            ErrorMsgBox("No data retrieved. Nothing to print!", "ZEBRA - DESPATCH")
        End If

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Queues a named report through rf3_print_queue with up to nine text parameters, a printer and
    ''' a report type. InReportTypeMode maps this way: not given, or any text other than the two
    ''' below, gives ''; 'STD' gives 'SYSTEM REPORTS'; 'OFF' returns -1 at once without running the
    ''' procedure, though TestConnection has already opened the connection. Exceptions give
    ''' -999/-998.
    ''' </summary>
    Public Function SP_RF_PRINT_QUEUE(ByVal InQty As Integer, ByVal InReportName As String, _
    Optional ByVal InParam1 As String = Nothing, Optional ByVal InParam2 As String = Nothing, _
    Optional ByVal InParam3 As String = Nothing, Optional ByVal InParam4 As String = Nothing, _
    Optional ByVal InParam5 As String = Nothing, Optional ByVal InParam6 As String = Nothing, _
    Optional ByVal InParam7 As String = Nothing, Optional ByVal InParam8 As String = Nothing, _
    Optional ByVal InParam9 As String = Nothing, Optional ByVal InPrinter As String = Nothing, _
    Optional ByVal InReportTypeMode As String = Nothing) As Integer

        Dim ReturnValue As Integer = -1
        Dim cmd As New SqlCommand
        TestConnection(cmd)
        Dim RptType As String = ""
        If IsNothing(InReportTypeMode) Then
            RptType = ""
        Else
            Select Case InReportTypeMode
                Case "STD"
                    RptType = "SYSTEM REPORTS"
                Case "OFF"
                    Return ReturnValue
                Case Else
                    RptType = ""
            End Select
        End If
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_print_queue"
        cmd.Parameters.Add(New SqlParameter("@qty", InQty))
        cmd.Parameters.Add(New SqlParameter("@report_name", InReportName))
        cmd.Parameters.Add(New SqlParameter("@param1", InParam1))
        cmd.Parameters.Add(New SqlParameter("@param2", InParam2))
        cmd.Parameters.Add(New SqlParameter("@param3", InParam3))
        cmd.Parameters.Add(New SqlParameter("@param4", InParam4))
        cmd.Parameters.Add(New SqlParameter("@param5", InParam5))
        cmd.Parameters.Add(New SqlParameter("@param6", InParam6))
        cmd.Parameters.Add(New SqlParameter("@param7", InParam7))
        cmd.Parameters.Add(New SqlParameter("@param8", InParam8))
        cmd.Parameters.Add(New SqlParameter("@param9", InParam9))
        cmd.Parameters.Add(New SqlParameter("@printer", InPrinter))
        cmd.Parameters.Add(New SqlParameter("@report_type", RptType))
        Try
            ' The result is ExecuteNonQuery's affected-row count, which can be -1 when no row
            ' count is reported, so a successful call may return the same -1 as the 'OFF' case.
            ReturnValue = cmd.ExecuteNonQuery()
        Catch se As SqlException
            ReturnValue = -999
        Catch ex As Exception
            ReturnValue = -998
        End Try
        HideWaitCursor()
        Return ReturnValue

    End Function
    Public Function SP_RF_SYSTEM_LOGOUT(ByVal InUserID As String, ByRef OutSQLMsg As String) As Integer
        Dim cmd As New SqlCommand
        Dim ReturnValue As Integer = -1
        TestConnection(cmd)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf_system_logout"
        cmd.Parameters.Add(New SqlParameter("@userid", InUserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        Try
            cmd.ExecuteNonQuery()
            ReturnValue = CInt2(cmd.Parameters("@sqlstatus").Value)
            ' @sqlmsg is assigned without ToString, so a NULL message raises InvalidCastException,
            ' and the call reports -998 even though the status was already read.
            OutSQLMsg = cmd.Parameters("@sqlmsg").Value
        Catch se As SqlException
            ReturnValue = -999
            OutSQLMsg = ExceptionMessage("SQL Exception", se, cmd)
        Catch ex As Exception
            ReturnValue = -998
            OutSQLMsg = ExceptionMessage("Visual Basic error", ex)
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Asks rf3_get_last_update for the last-update time of a named table, with up to four key
    ''' values that are sent as empty strings when omitted.
    ''' </summary>
    Public Function SP_RF3_GET_LAST_UPDATE(ByVal InTablename As String, _
    Optional ByVal InKey1 As String = "", _
    Optional ByVal InKey2 As String = "", _
    Optional ByVal InKey3 As String = "", _
    Optional ByVal InKey4 As String = "") As Date

        'Returns init date #1/1/1900# if not set or error
        Dim cmd As New SqlCommand
        Dim LastUpdate As Date = #1/1/1900#
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_get_last_update"

        cmd.Parameters.Add(New SqlParameter("@tablename", InTablename))
        cmd.Parameters.Add(New SqlParameter("@last_update", SqlDbType.DateTime))
        cmd.Parameters("@last_update").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@key1", InKey1))
        cmd.Parameters.Add(New SqlParameter("@key2", InKey2))
        cmd.Parameters.Add(New SqlParameter("@key3", InKey3))
        cmd.Parameters.Add(New SqlParameter("@key4", InKey4))

        Try
            cmd.ExecuteNonQuery()
            ' A NULL @last_update cannot be cast to DateTime; the exception is caught and 1/1/1900
            ' is returned, which is how the "not set" case arises.
            LastUpdate = CType(cmd.Parameters("@last_update").Value, DateTime)
        Catch ex As Exception
            LastUpdate = #1/1/1900#
        End Try

        HideWaitCursor()
        Return LastUpdate

    End Function
    Public Function SP_RF3_GET_NEW_CARTON_NO(ByVal InClient As String) As String
        Dim cmd As New SqlCommand
        Dim ReturnArray As String = ""
        'Set Connections
        TestConnection(cmd)
        'assign parameters
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_get_new_carton_no"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@carton_no", SqlDbType.NVarChar, 50))
        cmd.Parameters("@carton_no").Direction = ParameterDirection.Output
        Try
            cmd.ExecuteNonQuery()
            ReturnArray = cmd.Parameters("@carton_no").Value.ToString
        Catch ex As Exception
            ReturnArray = ""
        End Try

        HideWaitCursor()
        Return ReturnArray
    End Function
    ''' <summary>
    ''' Follows the same pattern as the carton number request, here for a pallet number, with an
    ''' optional customer sent as "" when omitted. The parameters are added in a different order,
    ''' but SqlClient matches stored-procedure parameters by name.
    ''' </summary>
    Public Function SP_RF3_GET_NEW_PALLET_NO(ByVal InClient As String, Optional ByVal InCustomer As String = "") As String
        Dim cmd As New SqlCommand
        Dim ReturnArray As String = ""
        'Set Connections
        TestConnection(cmd)
        'assign parameters
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_get_new_pallet_no"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@customer", InCustomer))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", SqlDbType.NVarChar, 50))
        cmd.Parameters("@pallet_no").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        Try
            cmd.ExecuteNonQuery()
            ReturnArray = cmd.Parameters("@pallet_no").Value.ToString
        Catch ex As Exception
            ReturnArray = ""
        End Try

        HideWaitCursor()
        Return ReturnArray
    End Function
    ''' <summary>
    ''' Follows the same pattern for rf3_get_wo_no, keyed by operator and movement type instead of
    ''' client; the operator comes from the argument, not from g_UserProfile.
    ''' </summary>
    Public Function SP_RF3_GET_WO_NO(ByVal InOperator As String, ByVal InMovementType As String) As String
        Dim cmd As New SqlCommand
        Dim ReturnArray As String = ""
        'Set Connections
        TestConnection(cmd)
        'assign parameters
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_get_wo_no"
        cmd.Parameters.Add(New SqlParameter("@operator", InOperator))
        cmd.Parameters.Add(New SqlParameter("@movement_type", InMovementType))
        cmd.Parameters.Add(New SqlParameter("@wo_no", SqlDbType.NVarChar, 50))
        cmd.Parameters("@wo_no").Direction = ParameterDirection.Output
        Try
            cmd.ExecuteNonQuery()
            ReturnArray = cmd.Parameters("@wo_no").Value.ToString
        Catch ex As Exception
            ReturnArray = ""
        End Try

        HideWaitCursor()
        Return ReturnArray
    End Function
    Public Function SP_NEXT_WO_NO(ByVal InClient As String) As String
        Dim cmd As New SqlCommand
        Dim ReturnArray As String = ""
        'Set Connections
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_wrapper_next_works_order"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@maker", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@order", SqlDbType.NVarChar, 50))
        cmd.Parameters("@order").Direction = ParameterDirection.Output
        Try
            cmd.ExecuteNonQuery()
            ReturnArray = cmd.Parameters("@order").Value.ToString
        Catch ex As Exception
            ReturnArray = ""
        End Try

        HideWaitCursor()
        Return ReturnArray
    End Function
    Public Function SP_NEXT_REC_NUM() As Long
        Dim cmd As New SqlCommand
        'Set Connections
        TestConnection(cmd)
        'assign parameters
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_wrapper_next_rec_num"
        cmd.Parameters.Add(New SqlParameter("@next_num", SqlDbType.BigInt))
        cmd.Parameters("@next_num").Direction = ParameterDirection.Output
        Dim ReturnValue As Long
        Try
            cmd.ExecuteNonQuery()
            ReturnValue = cmd.Parameters("@next_num").Value
        Catch ex As Exception
            ReturnValue = -1
        End Try

        HideWaitCursor()
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Calls rf3_wrapper_get_putaway_location for a client and pallet. The three ByRef location
    ''' values are sent as well as received back (InputOutput), so whatever the caller holds is
    ''' input to the procedure. After the call they hold the returned values, or are cleared on an
    ''' exception. Returns RETURN_VALUE, -999 or -998.
    ''' </summary>
    Public Function SP_GET_PUTAWAY_LOCATION(ByVal InClient As String, ByVal InPalletNo As String, _
    ByRef OutWarehouse As String, ByRef OutLocation As String, ByRef OutZone As String) As Integer

        Dim cmd As New SqlCommand
        ' A "0" is appended to the pallet number before it is sent, so "P100" goes as "P1000".
        Dim iPalletNo As String = InPalletNo & "0"

        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_wrapper_get_putaway_location"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@pallet", iPalletNo))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@zone_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@zone_to").Direction = ParameterDirection.InputOutput
        ' Setting Value after Direction makes the caller's current zone the input half of the
        ' InputOutput parameter; warehouse and location below work the same way.
        cmd.Parameters("@zone_to").Value = OutZone
        cmd.Parameters.Add(New SqlParameter("@warehouse_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@warehouse_to").Direction = ParameterDirection.InputOutput
        cmd.Parameters("@warehouse_to").Value = OutWarehouse
        cmd.Parameters.Add(New SqlParameter("@location_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@location_to").Direction = ParameterDirection.InputOutput
        cmd.Parameters("@location_to").Value = OutLocation
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Dim ReturnValue As Integer
        ReturnValue = -999

        Try
            cmd.ExecuteNonQuery()
            OutWarehouse = cmd.Parameters("@warehouse_to").Value.ToString
            OutLocation = cmd.Parameters("@location_to").Value.ToString
            OutZone = cmd.Parameters("@zone_to").Value.ToString
            ReturnValue = CInt(cmd.Parameters("RETURN_VALUE").Value)
        Catch se As SqlException
            OutWarehouse = ""
            OutLocation = ""
            OutZone = ""
            ReturnValue = -999
        Catch ex As Exception
            OutWarehouse = ""
            OutLocation = ""
            OutZone = ""
            ReturnValue = -998
        End Try

        HideWaitCursor()
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Reads the child unit of measure and its quantity for an item's UOM from the first row of
    ''' rf3_get_product_uom. Always returns 0. When no row comes back or the call fails, the ByRef
    ''' outputs keep the values the caller passed in, so those prior values are the only sign of
    ''' failure.
    ''' </summary>
    Public Function SP_RF3_GET_PRODUCT_UOM(ByVal InClient As String, ByVal InItemNo As String, _
    ByVal InUOM As String, ByRef OutChildUOM As String, ByRef OutChildQty As Double) As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_get_product_uom"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@item_no", InItemNo))
        cmd.Parameters.Add(New SqlParameter("@uom", InUOM))
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ' The UOM is assigned before the quantity, so a row whose child_uom_qty cannot
                ' convert leaves a new OutChildUOM beside the caller's old OutChildQty.
                OutChildUOM = CType(dr("child_uom"), String)
                OutChildQty = CType(dr("child_uom_qty"), Double)
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception
        End Try

ExitFunction:
        HideWaitCursor()
        Return 0

    End Function
    ''' <summary>
    ''' Gets a put-away warehouse, location and zone for an item from
    ''' rf3_receipt_get_item_putaway_location. It sends the operator, the operator's own warehouse
    ''' and the bonded state as 'Y' or 'N'. Returns RETURN_VALUE with the three outputs filled, or
    ''' -999/-998 with them cleared.
    ''' </summary>
    Public Function SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(ByVal InClient As String, ByVal InItemNo As String, _
    ByVal InBondedFlag As Boolean, ByRef OutWarehouse As String, ByRef OutLocation As String, ByRef OutZone As String) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_get_item_putaway_location"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@item_no", InItemNo))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@zone_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@zone_to").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@warehouse_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@warehouse_to").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@location_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@location_to").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@operator_warehouse", g_UserProfile.Warehouse))
        cmd.Parameters.Add(New SqlParameter("@receipt_bonded_state", IIf(InBondedFlag = True, "Y", "N")))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim strMsg As String
        Dim ReturnValue As Integer = -999
        strMsg = ""
        Try
            ' RETURN_VALUE is read before the location outputs, so the outputs are assigned only
            ' if its conversion succeeds; otherwise the handlers clear them.
            cmd.ExecuteNonQuery()
            strMsg = cmd.Parameters("@sqlmsg").Value.ToString
            ReturnValue = CInt(cmd.Parameters("RETURN_VALUE").Value)
            OutWarehouse = cmd.Parameters("@warehouse_to").Value.ToString
            OutLocation = cmd.Parameters("@location_to").Value.ToString
            OutZone = cmd.Parameters("@zone_to").Value.ToString
        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
            OutWarehouse = ""
            OutLocation = ""
            OutZone = ""
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
            OutWarehouse = ""
            OutLocation = ""
            OutZone = ""
        End Try
        HideWaitCursor()
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Checks a pallet in against a receipt at a warehouse and station through
    ''' rf3_receipt_checkin_pallet. It reads sqlstatus and sqlmsg from the first result row, with
    ''' the same -888/-997/-999/-998 codes as the reader-based relocation calls. It returns the
    ''' status both as the function value and in OutSQLStatus.
    ''' </summary>
    Public Function SP_RF3_RECEIPT_CHECKIN_PALLET(ByVal InClient As String, _
    ByVal InReceiptNo As String, ByVal InPalletNo As String, _
    ByVal InWarehouse As String, ByVal InReceiptStation As String, _
    ByVal InOperator As String, ByRef OutSQLStatus As Integer, ByRef OutSQLMsg As String) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_checkin_pallet"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", InReceiptNo))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@warehouse", InWarehouse))
        cmd.Parameters.Add(New SqlParameter("@station", InReceiptStation))
        cmd.Parameters.Add(New SqlParameter("@operator", InOperator))

        Dim strMsg As String
        Dim ReturnValue As Integer = -888
        strMsg = "No records found."
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            ReturnValue = -997
            strMsg = "Timeout Error"
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ReturnValue = CInt(dr("sqlstatus"))
                strMsg = dr("sqlmsg").ToString
                Exit Do
            Loop
            dr.Close()

        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
        End Try

ExitFunction:
        HideWaitCursor()
        ' Every negative result is shown with an error sound and a message box, including -888
        ' when the procedure returned no row; zero and positive statuses pass silently.
        If ReturnValue < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbCrLf & vbCrLf & strMsg, "Check In")
        End If
        OutSQLStatus = ReturnValue
        OutSQLMsg = strMsg
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Closes a receipt (rf3_receipt_close_receipt); a negative status is shown here, as the check-in
    ''' call above shows its own.
    ''' </summary>
    Public Function SP_RF3_RECEIPT_CLOSE_RECEIPT(ByVal InClient As String, ByVal InReceiptNo As String, ByVal InOperator As String) As Integer
        Dim cmd As New SqlCommand
        Dim ReturnValue As Integer
        Dim strMsg As String
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_close_receipt"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", InReceiptNo))
        cmd.Parameters.Add(New SqlParameter("@operator", InOperator))
        ' Add returns the new parameter, so Direction is set in the same statement. @sqlstatus is
        ' text of up to 50 characters and is converted to a number with CInt; non-numeric text
        ' raises InvalidCastException and is reported as -998.
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50)).Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255)).Direction = ParameterDirection.Output
        Try
            cmd.ExecuteNonQuery()
            ReturnValue = CInt(cmd.Parameters("@sqlstatus").Value)
            strMsg = cmd.Parameters("@sqlmsg").Value.ToString
        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
        End Try
        HideWaitCursor()
        ' Negative statuses get the error sound and a message box, while zero or positive statuses
        ' get the OK sound.
        If ReturnValue < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbCrLf & vbCrLf & strMsg, "Close Receipt")
        Else
            Sound_OK()
        End If
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Gets a put-away warehouse, location and zone for one carton of a receipt pallet from
    ''' rf3_receipt_get_carton_putaway_location. The outputs are assigned only after RETURN_VALUE
    ''' converts. On an exception the function returns -999 or -998, and the three ByRef values keep
    ''' whatever they held before.
    ''' </summary>
    Public Function SP_RF3_RECEIPT_GET_CARTON_PUTAWAY_LOCATION(ByVal InClient As String, _
    ByVal InReceiptNo As String, ByVal InPalletNo As String, ByVal InCartonNo As String, _
    ByRef OutWarehouse As String, ByRef OutLocation As String, ByRef OutZone As String) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_get_carton_putaway_location"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", InReceiptNo))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@zone_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@zone_to").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@warehouse_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@warehouse_to").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@location_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@location_to").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim strMsg As String
        Dim ReturnValue As Integer = -999
        strMsg = ""
        Try
            cmd.ExecuteNonQuery()
            strMsg = cmd.Parameters("@sqlmsg").Value.ToString
            ReturnValue = CInt(cmd.Parameters("RETURN_VALUE").Value)
            OutWarehouse = cmd.Parameters("@warehouse_to").Value.ToString
            OutLocation = cmd.Parameters("@location_to").Value.ToString
            OutZone = cmd.Parameters("@zone_to").Value.ToString
        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
        End Try

        HideWaitCursor()
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Works like the carton put-away lookup but at pallet level. InPalletCompleted goes to the
    ''' procedure as 1 or 0, and the outputs are cleared on an exception.
    ''' </summary>
    Public Function SP_RF3_RECEIPT_GET_PALLET_PUTAWAY_LOCATION(ByVal InClient As String, _
    ByVal InReceiptNo As String, ByVal InPalletNo As String, _
    ByRef OutWarehouse As String, ByRef OutLocation As String, ByRef OutZone As String, _
    ByVal InPalletCompleted As Boolean) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_get_pallet_putaway_location"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", InReceiptNo))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@zone_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@zone_to").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@warehouse_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@warehouse_to").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@location_to", SqlDbType.NVarChar, 50))
        cmd.Parameters("@location_to").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        ' IIf yields Object, so the value is a boxed Integer, 1 or 0, and the parameter type is
        ' inferred as an integer.
        cmd.Parameters.Add(New SqlParameter("@pallet_completed", IIf(InPalletCompleted = True, 1, 0)))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim strMsg As String
        Dim ReturnValue As Integer = -999
        strMsg = ""
        Try
            cmd.ExecuteNonQuery()
            strMsg = cmd.Parameters("@sqlmsg").Value.ToString
            ReturnValue = CInt(cmd.Parameters("RETURN_VALUE").Value)
            OutWarehouse = cmd.Parameters("@warehouse_to").Value.ToString
            OutLocation = cmd.Parameters("@location_to").Value.ToString
            OutZone = cmd.Parameters("@zone_to").Value.ToString
        Catch se As SqlException
            ReturnValue = -999
            strMsg = ExceptionMessage("SQL Exception", se, cmd)
            OutWarehouse = ""
            OutLocation = ""
            OutZone = ""
        Catch ex As Exception
            ReturnValue = -998
            strMsg = ExceptionMessage("Visual Basic error", ex)
            OutWarehouse = ""
            OutLocation = ""
            OutZone = ""
        End Try

        HideWaitCursor()
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Returns the RETURN_VALUE of rf3_receipt_get_last_receipt_detail_line_no for a receipt, so
    ''' the procedure's return code is the result; -999 and -998 stand for SQL and other exceptions.
    ''' No wait cursor is shown.
    ''' </summary>
    Public Function SP_RF3_RECEIPT_GET_LAST_RECEIPT_DETAIL_LINE(ByVal InClient As String, ByVal InReceiptNo As String) As Integer

        Dim cmd As New SqlCommand
        TestConnection(cmd)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_get_last_receipt_detail_line_no"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", InReceiptNo))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim ReturnValue As Integer = -999
        Try
            cmd.ExecuteNonQuery()
            ReturnValue = CInt(cmd.Parameters("RETURN_VALUE").Value)
        Catch se As SqlException
            ReturnValue = -999
        Catch ex As Exception
            ReturnValue = -998
        End Try

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Calls rf3_query_carton in SERIAL_ASN_COUNT mode and returns the serial_asn_count column of
    ''' the first row. ReturnValue starts at Integer's default of 0, so a count of zero, no row and
    ''' any failure all give 0.
    ''' </summary>
    Public Function SP_RF3_QUERY_CARTON_SERIAL_ASN_COUNT(ByVal InClient As String, ByVal InCartonNo As String) As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_carton"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "SERIAL_ASN_COUNT"))
        Dim ReturnValue As Integer
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ' Late-bound conversion of the column to Integer; a NULL count raises
                ' InvalidCastException, and the empty handler leaves the default 0.
                ReturnValue = dr("serial_asn_count")
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Runs the same query as the ASN count with mode SERIAL_HISTORY_COUNT and reads column
    ''' serial_history_count; 0 also covers no row and failure.
    ''' </summary>
    Public Function SP_RF3_QUERY_CARTON_SERIAL_HISTORY_COUNT(ByVal InClient As String, ByVal InCartonNo As String) As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_carton"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "SERIAL_HISTORY_COUNT"))
        Dim ReturnValue As Integer
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ReturnValue = dr("serial_history_count")
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Runs the same carton query with mode SERIAL_STKCOUNT_COUNT and returns serial_stkcount_count
    ''' from the first row, or 0 when there is no row or a failure.
    ''' </summary>
    Public Function SP_RF3_QUERY_CARTON_SERIAL_STKCOUNT_COUNT(ByVal InClient As String, ByVal InCartonNo As String) As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_carton"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "SERIAL_STKCOUNT_COUNT"))
        Dim ReturnValue As Integer
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ReturnValue = dr("serial_stkcount_count")
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Runs the carton query in SERIAL_COUNT mode for the serial_count column; as with the other
    ''' count modes, 0 is returned when no row arrives or the call fails.
    ''' </summary>
    Public Function SP_RF3_QUERY_CARTON_SERIAL_COUNT(ByVal InClient As String, ByVal InCartonNo As String) As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_carton"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "SERIAL_COUNT"))
        Dim ReturnValue As Integer
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ReturnValue = dr("serial_count")
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        Return ReturnValue
    End Function
    ''' <summary>
    ''' The serials a carton holds on the despatch side (picked / packed in it, or despatched in
    ''' it), each serial number with its item number. The list is empty on failure.
    ''' </summary>
    Public Function SP_RF3_QUERY_CARTON_SERIAL_DESPATCH(ByVal InClient As String, ByVal InCartonNo As String) As Dictionary(Of String, String)
        Dim ReturnList As New Dictionary(Of String, String)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_carton"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "SERIAL_DESPATCH"))
        ' One handler covers both opening and reading, so a failure part-way through returns the
        ' pairs gathered so far.
        Try
            dr = cmd.ExecuteReader()
            Do While dr.Read
                ' The indexer adds or overwrites, so a serial repeated in the rows keeps the last
                ' item number instead of raising the duplicate-key exception Add would raise.
                ReturnList(dr("serial_no").ToString) = dr("item_no").ToString
            Loop
            dr.Close()
        Catch ex As Exception
        End Try
        HideWaitCursor()
        Return ReturnList
    End Function
    ''' <summary>
    ''' Reads a carton's warehouse, location and pallet from rf3_query_carton in LOCATION mode,
    ''' taking the first row only. Always returns 0. If no row comes back or the call fails, the
    ''' three ByRef values are left as the caller passed them.
    ''' </summary>
    Public Function SP_RF3_QUERY_CARTON_LOCATION(ByVal InClient As String, ByVal InCartonNo As String, ByRef OutWarehouse As String, ByRef OutLocation As String, ByRef OutPalletNo As String) As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_carton"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "LOCATION"))
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                OutWarehouse = dr("warehouse").ToString
                OutLocation = dr("location").ToString
                OutPalletNo = dr("pallet_no").ToString
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        Return 0

    End Function
    ''' <summary>
    ''' Returns the outer_carton_no of the first OUTER_CARTON row, or "" when there is no row or the
    ''' call fails; a NULL column also becomes "" through ToString.
    ''' </summary>
    Public Function SP_RF3_QUERY_CARTON_OUTER_CARTON(ByVal InClient As String, ByVal InCartonNo As String) As String
        Dim ReturnValue As String = ""
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_carton"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "OUTER_CARTON"))
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ReturnValue = dr("outer_carton_no").ToString
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try
ExitFunction:
        HideWaitCursor()
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Lists a pallet's carton numbers (rf3_query_pallet, mode CARTON) as strings in row order. The
    ''' list is empty when the reader cannot be opened and partial if reading fails midway.
    ''' </summary>
    Public Function SP_RF3_QUERY_PALLET_CARTON(ByVal InClient As String, ByVal InPalletNo As String) As ArrayList
        Dim ReturnArray As New ArrayList
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_pallet"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "CARTON"))
        Dim ctr As Integer = 0
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ctr += 1
                ReturnArray.Add(dr("carton_no").ToString)
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        Return ReturnArray
    End Function
    ''' <summary>
    ''' Returns carton_count from the first CARTON_COUNT row, or 0 when there is none or the call
    ''' fails.
    ''' </summary>
    Public Function SP_RF3_QUERY_PALLET_CARTON_COUNT(ByVal InClient As String, ByVal InPalletNo As String) As Integer
        Dim ReturnValue As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_pallet"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "CARTON_COUNT"))
        ReturnValue = 0
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try
        Try
            Do While dr.Read
                ReturnValue = dr("carton_count")
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try
ExitFunction:
        HideWaitCursor()
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Returns serial_count from the first SERIAL_COUNT row of the pallet query, defaulting to 0
    ''' when there is no row or the call fails.
    ''' </summary>
    Public Function SP_RF3_QUERY_PALLET_SERIAL_COUNT(ByVal InClient As String, ByVal InPalletNo As String) As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_pallet"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "SERIAL_COUNT"))
        Dim ReturnValue As Integer = 0
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                ReturnValue = dr("serial_count")
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Copies a pallet's warehouse and location from the first LOCATION row of rf3_query_pallet and
    ''' returns 0 in every case. The columns are assigned without ToString: a NULL warehouse raises
    ''' InvalidCastException before either output changes, while a NULL location leaves the new
    ''' warehouse beside the old location.
    ''' </summary>
    Public Function SP_RF3_QUERY_PALLET_LOCATION(ByVal InClient As String, ByVal InPalletNo As String, ByRef OutWarehouse As String, ByRef OutLocation As String) As Integer
        Dim ReturnValue As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_pallet"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "LOCATION"))
        ReturnValue = 0
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                OutWarehouse = dr("warehouse")
                OutLocation = dr("location")
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        Return 0

    End Function
    ''' <summary>
    ''' Copies pallet_status from the first STATUS row into OutStatus and returns 0 in every case. A
    ''' missing row, a failure or a NULL status leaves OutStatus as it was passed in.
    ''' </summary>
    Public Function SP_RF3_QUERY_PALLET_STATUS(ByVal InClient As String, ByVal InPalletNo As String, ByRef OutStatus As String) As Integer
        Dim ReturnValue As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_pallet"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@mode", "STATUS"))
        ReturnValue = 0
        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            GoTo ExitFunction
        End Try

        Try
            Do While dr.Read
                OutStatus = dr("pallet_status")
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception

        End Try

ExitFunction:
        HideWaitCursor()
        Return 0

    End Function
    ''' <summary>
    ''' Looks up the item number for a serial or a carton through rf3_query_product_serial_asn;
    ''' whichever is not given goes as "". Returns the first row's item_no, or "" when there is no
    ''' row or anything fails.
    ''' </summary>
    Public Function SP_RF3_QUERY_PRODUCT_SERIAL_ASN(ByVal InClient As String, Optional ByVal InSerialNo As String = "", Optional ByVal InCartonNo As String = "") As String
        Dim ReturnValue As String = ""
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_query_product_serial_asn"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@serial_no", InSerialNo))
        cmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        Try
            dr = cmd.ExecuteReader()
            Do While dr.Read
                ReturnValue = dr("item_no").ToString
                Exit Do
            Loop
            dr.Close()
        Catch ex As Exception
        End Try
        HideWaitCursor()
        Return ReturnValue
    End Function
    Public Function SP_EMAIL_QUEUE_INS(ByVal InProcessName As String, ByVal InClient As String, _
    ByVal InParam1 As String, ByVal InParam2 As String, ByVal InParam3 As String, _
    Optional ByVal InFileAttachment As String = "", Optional ByVal InJobTime As String = "")

        Dim ReturnValue As Integer = -1
        Dim cmd As New SqlCommand
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_wrapper_email_queue_ins"
        cmd.Parameters.Add(New SqlParameter("@maker", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sp_name", InProcessName))
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@param1", InParam1))
        cmd.Parameters.Add(New SqlParameter("@param2", InParam2))
        cmd.Parameters.Add(New SqlParameter("@param3", InParam3))
        cmd.Parameters.Add(New SqlParameter("@file_attachment", InFileAttachment))
        cmd.Parameters.Add(New SqlParameter("@job_time", InJobTime))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        ReturnValue = -999
        Try
            cmd.ExecuteNonQuery()
            ReturnValue = cmd.Parameters("RETURN_VALUE").Value
        Catch se As SqlException
            ReturnValue = -999
        Catch ex As Exception
            ReturnValue = -998
        End Try

        HideWaitCursor()
        Return ReturnValue

    End Function
    ''' <summary>
    ''' Sends an item, UOM and quantity to rf3_calc_pickunit, copies back its pick-unit and
    ''' remainder UOMs and quantities, and returns its RETURN_VALUE. Exceptions give -999/-998. No
    ''' wait cursor is shown.
    ''' </summary>
    Public Function SP_RF3_CALC_PICKUNIT(ByVal InClient As String, ByVal InItemNo As String, _
    ByVal InUOM As String, ByVal InQty As Decimal, _
    ByRef OutPickunitUOM As String, ByRef OutPickunitQty As Decimal, _
    ByRef OutRemainderUOM As String, ByRef OutRemainderQty As Decimal) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_calc_pickunit"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@item_no", InItemNo))
        cmd.Parameters.Add(New SqlParameter("@in_uom", InUOM))
        cmd.Parameters.Add(New SqlParameter("@in_qty", InQty))
        cmd.Parameters.Add(New SqlParameter("@pu_uom", SqlDbType.NVarChar, 50))
        cmd.Parameters("@pu_uom").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@pu_qty", SqlDbType.Decimal))
        cmd.Parameters("@pu_qty").Direction = ParameterDirection.Output
        ' The decimal outputs get precision 28 and scale 8, so returned quantities keep up to
        ' eight decimal places; 0.125, for example, arrives unrounded.
        cmd.Parameters("@pu_qty").Precision = 28
        cmd.Parameters("@pu_qty").Scale = 8
        cmd.Parameters.Add(New SqlParameter("@pu_rem_uom", SqlDbType.NVarChar, 50))
        cmd.Parameters("@pu_rem_uom").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@pu_rem_qty", SqlDbType.Decimal))
        cmd.Parameters("@pu_rem_qty").Direction = ParameterDirection.Output
        cmd.Parameters("@pu_rem_qty").Precision = 28
        cmd.Parameters("@pu_rem_qty").Scale = 8
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim ReturnValue As Integer = -999
        Try
            cmd.ExecuteNonQuery()
            OutPickunitUOM = cmd.Parameters("@pu_uom").Value.ToString
            ' Each quantity is converted in its own Try. A NULL pick-unit quantity becomes 0
            ' without losing the UOM already copied, and a NULL remainder quantity resets both
            ' remainder values to 0 and "" while the status is still read.
            Try
                OutPickunitQty = CType(cmd.Parameters("@pu_qty").Value, Decimal)
            Catch ex As Exception
                OutPickunitQty = 0
            End Try
            Try
                OutRemainderQty = CType(cmd.Parameters("@pu_rem_qty").Value, Decimal)
                OutRemainderUOM = cmd.Parameters("@pu_rem_uom").Value.ToString
            Catch ex As Exception
                OutRemainderQty = 0
                OutRemainderUOM = ""
            End Try
            ReturnValue = cmd.Parameters("RETURN_VALUE").Value
        Catch se As SqlException
            ReturnValue = -999
        Catch ex As Exception
            ReturnValue = -998
        End Try

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Sends a quantity to rf3_calc_whole_loose and copies back whole, loose and lowest-UOM values.
    ''' The whole and loose UOMs are InputOutput: the caller's values are sent, and each is replaced
    ''' by the server's only when the caller passed "". Outputs are copied only when RETURN_VALUE is
    ''' 0. Any other status, or an exception, zeros the quantities and clears the lowest UOM, while
    ''' the two UOM arguments stay as passed.
    ''' </summary>
    Public Function SP_RF3_CALC_WHOLE_LOOSE(ByVal InClient As String, ByVal InItemNo As String, _
    ByVal InUOM As String, ByVal InQty As Decimal, _
    ByRef InOutWholeUOM As String, ByRef OutWholeQty As Decimal, _
    ByRef InOutLooseUOM As String, ByRef OutLooseQty As Decimal, _
    ByRef OutLowestUOM As String, ByRef OutLUOMQty As Decimal) As Integer

        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        TestConnection(cmd)

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_calc_whole_loose"
        cmd.Parameters.Add(New SqlParameter("@client", InClient))
        cmd.Parameters.Add(New SqlParameter("@item_no", InItemNo))
        cmd.Parameters.Add(New SqlParameter("@in_uom", InUOM))
        cmd.Parameters.Add(New SqlParameter("@in_qty", InQty))
        cmd.Parameters.Add(New SqlParameter("@whole_uom", SqlDbType.NVarChar, 50))
        cmd.Parameters("@whole_uom").Direction = ParameterDirection.InputOutput
        ' The caller's UOM, possibly "", is the input half. Example: InOutWholeUOM = "CTN" is sent
        ' and kept after the call, while "" is replaced by whatever @whole_uom holds afterwards.
        cmd.Parameters("@whole_uom").Value = InOutWholeUOM
        cmd.Parameters.Add(New SqlParameter("@whole_qty", SqlDbType.Decimal))
        cmd.Parameters("@whole_qty").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@loose_uom", SqlDbType.NVarChar, 50))
        cmd.Parameters("@loose_uom").Direction = ParameterDirection.InputOutput
        cmd.Parameters("@loose_uom").Value = InOutLooseUOM
        cmd.Parameters.Add(New SqlParameter("@loose_qty", SqlDbType.Decimal))
        cmd.Parameters("@loose_qty").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@luom_uom", SqlDbType.NVarChar, 50))
        cmd.Parameters("@luom_uom").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@luom_qty", SqlDbType.Decimal))
        cmd.Parameters("@luom_qty").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim ReturnValue As Integer
        Try
            cmd.ExecuteNonQuery()
            ReturnValue = cmd.Parameters("RETURN_VALUE").Value
            If ReturnValue = 0 Then
                If InOutWholeUOM = "" Then InOutWholeUOM = cmd.Parameters("@whole_uom").Value.ToString
                ' Quantities pass through ToString and then CDec. A NULL output gives "", which
                ' CDec cannot convert, so the call then reports -998 with the quantities zeroed.
                OutWholeQty = CDec(cmd.Parameters("@whole_qty").Value.ToString)
                If InOutLooseUOM = "" Then InOutLooseUOM = cmd.Parameters("@loose_uom").Value.ToString
                OutLooseQty = CDec(cmd.Parameters("@loose_qty").Value.ToString)
                OutLowestUOM = cmd.Parameters("@luom_uom").Value.ToString
                OutLUOMQty = CDec(cmd.Parameters("@luom_qty").Value.ToString)
            Else
                OutWholeQty = 0
                OutLooseQty = 0
                OutLowestUOM = ""
                OutLUOMQty = 0
            End If
        Catch se As SqlException
            ReturnValue = -999
            OutWholeQty = 0
            OutLooseQty = 0
            OutLowestUOM = ""
            OutLUOMQty = 0

        Catch ex As Exception
            ReturnValue = -998
            OutWholeQty = 0
            OutLooseQty = 0
            OutLowestUOM = ""
            OutLUOMQty = 0
        End Try

        Return ReturnValue

    End Function
End Module
