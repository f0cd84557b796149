' Runs the receiving screen's pallet item stored procedures: one removes an item from a pallet,
' and two add an item to a pallet. Each builds its parameter list from the form's header, tab and
' attribute text boxes. Every method follows the same order: hand the command to TestConnection,
' show the wait cursor, add parameters with @sqlstatus, @sqlmsg and RETURN_VALUE as outputs,
' execute, then read those outputs back. Exceptions become negative codes between -996 and -999,
' so one ReturnValue < 0 check chooses between an error sound with a message box and the success
' path. The add methods copy @sqlmsg into the form's UOM member on success.
#Region "Imports statements"

Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary

#End Region

Partial Public Class frmReceiving
    Inherits CSForm

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Removes InItemNo from the pallet in cboTQ_PalletNo on the receipt in txtH_ReceiptNo,
    ''' identifying the line by InRecNum. It returns the procedure's return code, or -999 for a
    ''' SqlException and -998 for any other exception. The user sees either an error box or a
    ''' success box before it returns.
    ''' </summary>
    Private Function RF3A_RECEIPT_REMOVE_ITEM_FROM_PALLET(ByVal InRecNum As Long, ByVal InItemNo As String) As Integer

        Dim cmd As New SqlClient.SqlCommand        'Declare command object
        Dim sdr As SqlClient.SqlDataReader = Nothing  'Data reader object
        TestConnection(cmd)
        ' The wait cursor shown here is hidden only by the HideWaitCursor call after the Try,
        ' which runs on both the success path and the exception paths.
        ShowWaitCursor()

        Dim ReturnValue As Integer
        Dim ErrorString As String
        Dim StatusParam As String = ""

        'Declare command object
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3a_receipt_remove_item_from_pallet"

        'Now let's set up the parameters
        cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        ' The two status outputs are limited to their declared sizes, 50 and 255 characters, so
        ' longer text from the procedure comes back cut short.
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        ' BigInt matches the Long argument, so large record numbers pass through without
        ' narrowing.
        cmd.Parameters.Add(New SqlParameter("@rec_num", SqlDbType.BigInt))
        cmd.Parameters("@rec_num").Value = InRecNum
        cmd.Parameters("@rec_num").Direction = ParameterDirection.Input

        cmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PalletNo.Text))
        cmd.Parameters.Add(New SqlParameter("@item_no", InItemNo))
        ' The ReturnValue direction makes this parameter receive the procedure's RETURN integer,
        ' which drives the success or error decision below.
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        'Execute SP 
        Try
            cmd.ExecuteNonQuery()
            ' Outputs are read only after ExecuteNonQuery completes, and a DBNull value turns into
            ' an empty string through ToString.
            StatusParam = (cmd.Parameters("@sqlstatus").Value).ToString
            ErrorString = (cmd.Parameters("@sqlmsg").Value).ToString
            ReturnValue = cmd.Parameters("RETURN_VALUE").Value

            'Deal with exceptions
        Catch SQLexc As SqlException
            ' The integer -999 is stored in the String StatusParam as "-999" and then converted
            ' back to the Integer -999 for ReturnValue, so both hold the same code.
            StatusParam = -999
            ReturnValue = StatusParam
            ErrorString = ExceptionMessage("SQL Exception", SQLexc, cmd)
        Catch Exc As Exception
            StatusParam = -998
            ReturnValue = StatusParam
            ErrorString = ExceptionMessage("Visual Basic error", Exc)
        End Try

        'Kill wait cursor (the hourglass)
        HideWaitCursor()

        ' Zero and every positive code count as success here, so only negative codes reach the
        ' error box.
        If ReturnValue < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbCrLf & vbCrLf & ErrorString, "Remove Item")
        Else
            Sound_OK()
            InfoMsgBox("Item removed successfully!", "Remove Item")
        End If

        Return ReturnValue

    End Function

    Private Function RF3A_RECEIPT_ADD_ITEM_TO_PALLET(ByRef InOutRecNum As Long, Optional ByVal AllowOverReceipt As Boolean = False, Optional ByVal AllowMixItem As Boolean = True, Optional ByVal AllocatePutawayLocation As Boolean = False) As Integer

        Dim cmd As New SqlClient.SqlCommand        'Declare command object
        Dim sdr As SqlClient.SqlDataReader = Nothing  'Data reader object
        TestConnection(cmd)
        ShowWaitCursor()

        Dim ReturnValue As Integer
        Dim ErrorString As String
        Dim StatusParam As String = ""

        Dim MiderelSupplier As String = ""


        'Declare command object
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3a_receipt_add_item_to_pallet"

        'Now let's set up the parameters
        cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        cmd.Parameters.Add(New SqlParameter("@rec_num", SqlDbType.BigInt))
        cmd.Parameters("@rec_num").Value = InOutRecNum
        ' InputOutput lets the same parameter carry the caller's record number in and the
        ' procedure's value back out into InOutRecNum.
        cmd.Parameters("@rec_num").Direction = ParameterDirection.InputOutput

        ' True sends "Y" and False sends "N", the same encoding used for the mixed-item and
        ' bonded-state flags.
        cmd.Parameters.Add(New SqlParameter("@allow_over_receipt_flag", IIf(AllowOverReceipt, "Y", "N")))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        cmd.Parameters.Add(New SqlParameter("@asn_line_no", SqlDbType.Int))
        cmd.Parameters.Add(New SqlParameter("@client_po_no", txtH_PONo.Text))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PalletNo.Text))
        cmd.Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
        cmd.Parameters.Add(New SqlParameter("@receipt_uom", txtTQ_UOM.Text))
        cmd.Parameters.Add(New SqlParameter("@receipt_qty", CDbl2(txtTQ_Qty.Text)))
        cmd.Parameters.Add(New SqlParameter("@grade", txtTQ_Grade.Text))
        cmd.Parameters.Add(New SqlParameter("@lot_no", txtA1_LotNo.Text))
        cmd.Parameters.Add(New SqlParameter("@batch_no", txtA1_BatchNo.Text))
        ' The attribute-tab supplier wins when filled in. For example, an empty txtA2_Supplier
        ' with "S1" in txtH_Supplier sends "S1".
        MiderelSupplier = IIf(txtA2_Supplier.Text <> "", txtA2_Supplier.Text, txtH_Supplier.Text)
        cmd.Parameters.Add(New SqlParameter("@supplier", MiderelSupplier))
        cmd.Parameters.Add(New SqlParameter("@owner", txtA2_Owner.Text))
        ' Both dates are parsed with the user's profile date format, so the text is read the way
        ' that user typed it.
        cmd.Parameters.Add(New SqlParameter("@expiry_date", DBDateFromText(txtA1_ExpiryDate.Text, g_UserProfile.DateFormat)))
        cmd.Parameters.Add(New SqlParameter("@mfg_date", DBDateFromText(txtA1_MfgDate.Text, g_UserProfile.DateFormat)))
        cmd.Parameters.Add(New SqlParameter("@item_size", txtA1_ItemSize.Text))
        cmd.Parameters.Add(New SqlParameter("@item_color", txtA1_ItemColor.Text))
        cmd.Parameters.Add(New SqlParameter("@item_class", txtA1_ItemClass.Text))
        cmd.Parameters.Add(New SqlParameter("@item_height", txtA2_ItemHeight.DecimalValue))
        cmd.Parameters.Add(New SqlParameter("@item_width", txtA2_ItemWidth.DecimalValue))
        cmd.Parameters.Add(New SqlParameter("@item_depth", txtA2_ItemDepth.DecimalValue))
        cmd.Parameters.Add(New SqlParameter("@item_weight", txtA2_ItemWeight.DecimalValue))
        cmd.Parameters.Add(New SqlParameter("@custom_lot_no", txtA1_CustomLotNo.Text))
        cmd.Parameters.Add(New SqlParameter("@country_origin", txtA1_CountryOrigin.Text))
        cmd.Parameters.Add(New SqlParameter("@ppq_packing", txtA2_PPQPacking.Text))
        cmd.Parameters.Add(New SqlParameter("@ppq_qty", txtA2_PPQQty.DecimalValue))
        cmd.Parameters.Add(New SqlParameter("@catch_weight", txtA2_CatchWeight.DecimalValue))
        ' These two are sent as SQL NULL inputs, and their values are not read back after
        ' execution.
        cmd.Parameters.Add(New SqlParameter("@catch_weight_out", DBNull.Value))
        cmd.Parameters.Add(New SqlParameter("@user_defined", DBNull.Value))
        cmd.Parameters.Add(New SqlParameter("@udf1", txtA3_UDF1.Text))
        cmd.Parameters.Add(New SqlParameter("@udf2", txtA3_UDF2.Text))
        cmd.Parameters.Add(New SqlParameter("@udf3", txtA3_UDF3.Text))
        cmd.Parameters.Add(New SqlParameter("@udf4", txtA3_UDF4.Text))
        cmd.Parameters.Add(New SqlParameter("@udf5", txtA3_UDF5.Text))
        cmd.Parameters.Add(New SqlParameter("@line_remark", txtA4_LineRemark.Text))
        cmd.Parameters.Add(New SqlParameter("@receipt_bonded_state", IIf(chkTQ_BondedStatus.Checked, "Y", "N")))
        cmd.Parameters.Add(New SqlParameter("@allow_mix_item_flag", IIf(AllowMixItem, "Y", "N")))
        ' This parameter goes in as the "Y"/"N" allocation request, for example "N" with the
        ' default argument; its returned value is not read in this method.
        cmd.Parameters.Add(New SqlParameter("@putaway_location", SqlDbType.VarChar, 50))
        cmd.Parameters("@putaway_location").Direction = ParameterDirection.InputOutput
        cmd.Parameters("@putaway_location").Value = IIf(AllocatePutawayLocation, "Y", "N")
        cmd.Parameters.Add(New SqlParameter("@udf6", txtA3a_UDF6.Text))
        cmd.Parameters.Add(New SqlParameter("@udf7", txtA3a_UDF7.Text))
        cmd.Parameters.Add(New SqlParameter("@udf8", txtA3a_UDF8.Text))
        cmd.Parameters.Add(New SqlParameter("@udf9", txtA3a_UDF9.Text))
        cmd.Parameters.Add(New SqlParameter("@udf10", txtA3a_UDF10.Text))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue


        'Execute SP 
        Try
            cmd.ExecuteNonQuery()
            ' This is assigned only after a successful execute, so an exception leaves the
            ' caller's record number as it was.
            InOutRecNum = CType(cmd.Parameters("@rec_num").Value, Long)
            StatusParam = (cmd.Parameters("@sqlstatus").Value).ToString
            ErrorString = (cmd.Parameters("@sqlmsg").Value).ToString
            ReturnValue = CType(cmd.Parameters("RETURN_VALUE").Value, Integer)

            'Deal with exceptions
        Catch SQLexc As SqlException
            StatusParam = -999
            ReturnValue = StatusParam
            ErrorString = ExceptionMessage("SQL Exception", SQLexc, cmd)

        Catch Exc As Exception
            StatusParam = -998
            ReturnValue = StatusParam
            ErrorString = ExceptionMessage("Visual Basic error", Exc)

        End Try

        'Kill wait cursor (the hourglass)
        HideWaitCursor()

        ' Exception codes -999 and -998, as well as negative procedure codes, all land in the
        ' error box titled Receive Item.
        If ReturnValue < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbCrLf & vbCrLf & ErrorString, "Receive Item")
        Else
            ' Only a return code of 1 plays the OK sound; other non-negative codes stay silent and
            ' show no box.
            If ReturnValue = 1 Then Sound_OK()
            ' On success, the @sqlmsg text, not a unit field, is copied into the form's UOM member
            ' for later code to read.
            UOM = ErrorString
        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Receives an item into a carton on a pallet from the THB tab fields through
    ''' rf3_receipt_add_carton_asn_item_to_pallet. It takes no arguments and sends no record number,
    ''' flags, UDFs or line remark. Parameter setup has its own Try: a failure there shows frmError
    ''' and returns -999 or -998 at once, skipping the sound and message box at the end.
    ''' </summary>
    Private Function RF3_RECEIPT_ADD_ITEM_TO_PALLET_beldavik() As Integer

        'Almost identical to RF3A_RECEIPT_ADD_ITEM_TO_PALLET

        Dim cmd As New SqlClient.SqlCommand        'Declare command object
        Dim sdr As SqlClient.SqlDataReader = Nothing  'Data reader object
        TestConnection(cmd)
        ' Each setup exception branch calls HideWaitCursor itself before its dialog, because those
        ' branches return before the later HideWaitCursor call.
        ShowWaitCursor()

        Dim ReturnValue As Integer
        Dim ErrorString As String
        Dim StatusParam As String = ""

        Dim MiderelSupplier As String = ""


        'Declare command object
        Try
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_receipt_add_carton_asn_item_to_pallet"

            'Now let's set up the parameters
            cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
            cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output

            cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
            cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output

            cmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
            cmd.Parameters.Add(New SqlParameter("@asn_line_no", SqlDbType.Int))
            cmd.Parameters.Add(New SqlParameter("@client_po_no", txtH_PONo.Text))
            cmd.Parameters.Add(New SqlParameter("@pallet_no", cboTHB_PalletNo.Text))
            cmd.Parameters.Add(New SqlParameter("@carton_no", txtTHB_CartonNo.Text))
            cmd.Parameters.Add(New SqlParameter("@item_no", txtTHB_ItemNo.Text))
            cmd.Parameters.Add(New SqlParameter("@uom", txtTHB_UOM.Text))
            cmd.Parameters.Add(New SqlParameter("@qty", CDbl2(txtTHB_Qty.Text)))
            cmd.Parameters.Add(New SqlParameter("@grade", txtTHB_Grade.Text))
            cmd.Parameters.Add(New SqlParameter("@lot_no", txtA1_LotNo.Text))
            cmd.Parameters.Add(New SqlParameter("@batch_no", txtA1_BatchNo.Text))
            MiderelSupplier = IIf(txtA2_Supplier.Text <> "", txtA2_Supplier.Text, txtH_Supplier.Text)
            cmd.Parameters.Add(New SqlParameter("@supplier", MiderelSupplier))
            cmd.Parameters.Add(New SqlParameter("@owner", txtA2_Owner.Text))
            cmd.Parameters.Add(New SqlParameter("@expiry_date", DBDateFromText(txtA1_ExpiryDate.Text, g_UserProfile.DateFormat)))
            cmd.Parameters.Add(New SqlParameter("@mfg_date", DBDateFromText(txtA1_MfgDate.Text, g_UserProfile.DateFormat)))
            cmd.Parameters.Add(New SqlParameter("@item_size", txtA1_ItemSize.Text))
            cmd.Parameters.Add(New SqlParameter("@item_color", txtA1_ItemColor.Text))
            cmd.Parameters.Add(New SqlParameter("@item_class", txtA1_ItemClass.Text))
            cmd.Parameters.Add(New SqlParameter("@custom_lot_no", txtA1_CustomLotNo.Text))
            cmd.Parameters.Add(New SqlParameter("@catch_weight", txtA2_CatchWeight.DecimalValue))
            cmd.Parameters.Add(New SqlParameter("@item_height", txtA2_ItemHeight.DecimalValue))
            cmd.Parameters.Add(New SqlParameter("@item_width", txtA2_ItemWidth.DecimalValue))
            cmd.Parameters.Add(New SqlParameter("@item_depth", txtA2_ItemDepth.DecimalValue))
            cmd.Parameters.Add(New SqlParameter("@item_weight", txtA2_ItemWeight.DecimalValue))
            cmd.Parameters.Add(New SqlParameter("@ppq_packing", txtA2_PPQPacking.Text))
            cmd.Parameters.Add(New SqlParameter("@ppq_qty", txtA2_PPQQty.DecimalValue))
            cmd.Parameters.Add(New SqlParameter("@country_origin", txtA1_CountryOrigin.Text))
            cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue


            'Deal with exceptions
        Catch SQLexc As SqlException
            HideWaitCursor()

            Dim SPForm As New frmError
            ' The dialog text is built from the command, the exception message, and the inner
            ' exception message or an empty string when there is none.
            SPForm.txtErrorMsg.Text = ErrorSPAssignmentErrorMsg(cmd, SQLexc.Message, If(SQLexc.InnerException IsNot Nothing, SQLexc.InnerException.Message, ""))
            SPForm.ShowDialog()

            StatusParam = -999
            ReturnValue = StatusParam
            ErrorString = "SQL Server error: " & cmd.CommandText & vbCrLf & vbCrLf & SQLexc.Message
            ' Returning here means the procedure is never executed once parameter setup has
            ' failed.
            Return ReturnValue

        Catch Exc As Exception
            HideWaitCursor()

            Dim SPForm As New frmError
            SPForm.txtErrorMsg.Text = ErrorSPAssignmentErrorMsg(cmd, Exc.Message, If(Exc.InnerException IsNot Nothing, Exc.InnerException.Message, ""))
            SPForm.ShowDialog()

            ReturnValue = -998
            ' Unlike the other branches, this one assigns the code to StatusParam as a string
            ' literal, giving the same "-998" text.
            StatusParam = "-998"
            ErrorString = cmd.CommandText & " stored procedure parameter assignment error."

            Return ReturnValue

        End Try

        'Execute SP 
        Try
            ' ExecuteReader is used here instead of ExecuteNonQuery. If it throws, sdr stays
            ' Nothing, the reading block is skipped, and ReturnValue keeps -996 or -997 for the
            ' error box.
            sdr = cmd.ExecuteReader()
        Catch SQLexc As SqlException
            '*** SQL SERVER ERROR ***
            StatusParam = -996
            ReturnValue = StatusParam
            ErrorString = ExceptionMessage("SQL Exception", SQLexc, cmd)
        Catch Exc As Exception
            StatusParam = -997
            ReturnValue = StatusParam
            ' Every non-SQL exception from execution is reported under the Timeout Error label.
            ErrorString = ExceptionMessage("Timeout Error", Exc)
        End Try

        If sdr IsNot Nothing Then
            Try
                ' Read moves to the first row if the procedure returned one; no column is read
                ' from it.
                sdr.Read()
                ' Output parameters and the return value are filled in only once the reader is
                ' closed, so Close has to come before the three reads below.
                sdr.Close()

                StatusParam = (cmd.Parameters("@sqlstatus").Value).ToString
                ErrorString = (cmd.Parameters("@sqlmsg").Value).ToString
                ' CInt converts the boxed return code. A negative value here follows the same
                ' error path as the exception codes.
                ReturnValue = CInt(cmd.Parameters("RETURN_VALUE").Value)

            Catch SQLexc As SqlException 'Check to see if a RAISERROR error in SQL
                '*** SQL SERVER ERROR ***
                StatusParam = -999
                ReturnValue = StatusParam
                ErrorString = ExceptionMessage("SQL Exception", SQLexc, cmd)
            Catch Exc As Exception
                StatusParam = -998
                ReturnValue = StatusParam
                ErrorString = ExceptionMessage("Visual Basic error", Exc)
            Finally
                ' This covers the case where Read or Close threw before the reader was closed, so
                ' the reader is not left open on the command's connection.
                If Not sdr.IsClosed Then sdr.Close()
            End Try
        End If

        'Kill wait cursor (the hourglass)
        HideWaitCursor()

        ' Codes -996 and -997 from execution, -999 and -998 from reading, and negative procedure
        ' codes all show here with the procedure's or the exception's text.
        If ReturnValue < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbCrLf & vbCrLf & ErrorString, "Receive Item")
        Else
            If ReturnValue = 1 Then Sound_OK()
            ' As in the TQ version, a non-negative result stores the @sqlmsg text in UOM,
            ' including when the code is something other than 1.
            UOM = ErrorString
        End If

        Return ReturnValue

    End Function

End Class
