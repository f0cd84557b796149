' Supports the pallet receiving screen: it looks up pallets and products, and wraps the stored
' procedures that close a receipt, confirm a checked-in quantity and duplicate a pallet. Pressing
' Enter in the pallet box checks the data identifier, then fills lvwD_Listview with the pallet's
' receipt detail lines. The confirm and duplicate calls read their receipt line number from the
' row at m_lvwDPtr, so a row must be selected first, and they rely on the column layout built in
' GetPalletDetails. The three stored-procedure wrappers share one pattern: build parameters from
' form fields, execute, close the reader before reading output values, map exceptions to codes
' -996 to -999, and show an error for any negative result.
Imports System.Data.SqlClient

Partial Public Class frmReceivingPallet
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Enables or disables each attribute textbox from m_ProductInfo's flags, then warns if the
    ''' product is unknown or inactive.
    ''' </summary>
    Private Sub GetProductInfo(ByRef InItemNo_TEXTBOX As System.Windows.Forms.TextBox, ByRef InBondedStatus_CHECKBOX As System.Windows.Forms.CheckBox)
        Dim TextboxName As String = InItemNo_TEXTBOX.Name

        ' Client and item are set first because every flag and the Status read below come from
        ' m_ProductInfo after these assignments.
        m_ProductInfo.Client = txtT_Client.Text
        m_ProductInfo.ItemNo = InItemNo_TEXTBOX.Text

        ' Next are Attribute frame 1
        modUI.EnableTextbox(txtA1_CustomLotNo, InBondedStatus_CHECKBOX.Checked)
        ' Only the exact string "Y" enables a field; "N", lower-case "y" or an empty flag all
        ' disable it.
        modUI.EnableTextbox(txtA1_BatchNo, IIf(m_ProductInfo.BatchNoFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_LotNo, IIf(m_ProductInfo.LotNoFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_ExpiryDate, IIf(m_ProductInfo.ExpiryDateFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_MfgDate, IIf(m_ProductInfo.MfgDateFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_ItemClass, IIf(m_ProductInfo.ItemClassFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_ItemColor, IIf(m_ProductInfo.ItemColorFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_ItemSize, IIf(m_ProductInfo.ItemSizeFlag = "Y", True, False))
        modUI.EnableTextbox(txtA1_CountryOrigin, IIf(m_ProductInfo.CountryOriginFlag = "Y", True, False))

        modUI.EnableTextbox(txtA2_Supplier, IIf(m_ProductInfo.SupplierFlag = "Y", True, False))
        modUI.EnableTextbox(txtA2_Owner, IIf(m_ProductInfo.OwnerFlag = "Y", True, False))
        modUI.EnableTextbox(txtA2_CatchWeight, IIf(m_ProductInfo.CatchWeightFlag = "Y", True, False))

        ' Height, width and depth share one flag, so they are always enabled or disabled together.
        If m_ProductInfo.DimensionsFlag = "Y" Then
            modUI.EnableTextbox(txtA2_ItemHeight, True)
            modUI.EnableTextbox(txtA2_ItemWidth, True)
            modUI.EnableTextbox(txtA2_ItemDepth, True)
        Else
            modUI.EnableTextbox(txtA2_ItemHeight, False)
            modUI.EnableTextbox(txtA2_ItemWidth, False)
            modUI.EnableTextbox(txtA2_ItemDepth, False)
        End If

        modUI.EnableTextbox(txtA2_ItemWeight, IIf(m_ProductInfo.WeightRequiredFlag = "Y", True, False))

        ' Packing and quantity for a non-standard pack are switched together by a single flag.
        If m_ProductInfo.NonStandardPackFlag = "Y" Then
            modUI.EnableTextbox(txtA2_PPQPacking, True)
            modUI.EnableTextbox(txtA2_PPQQty, True)
        Else
            modUI.EnableTextbox(txtA2_PPQPacking, False)
            modUI.EnableTextbox(txtA2_PPQQty, False)
        End If

        ' An empty status is treated as "item not defined for this client". Any status other than
        ' ACTIVE only raises a warning: nothing is returned, and the field states set above are
        ' left as they are.
        If m_ProductInfo.Status = "" Then
            Sound_Error()
            ErrorMsgBox("Warning: Item " & InItemNo_TEXTBOX.Text & " is not defined for client " & txtT_Client.Text & " and cannot be transacted.", Me.Text)
        ElseIf m_ProductInfo.Status = "ACTIVE" Then
            'Do nothing

        Else
            Sound_Error()
            ErrorMsgBox("Warning: Product is not ACTIVE (current status = " & m_ProductInfo.Status & ") and cannot be transacted.", Me.Text)

        End If
    End Sub
    ''' <summary>
    ''' Passes the bonded checkbox so that check-in can see the same bonded state that
    ''' GetProductInfo uses to enable the custom lot field.
    ''' </summary>
    Private Sub btnT_Checkin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Checkin.Click
        CheckInPallet(chkT_BondedStatus)
    End Sub

    Private Function RF3_RECEIPT_CLOSE_RECEIPT() As Integer
        Dim dsCommand As SqlCommand = New SqlCommand
        Dim dsDataReader As SqlDataReader = Nothing
        ' SQLErrNumber is a String holding either the status text from the procedure or a local
        ' code; assigning -996 stores the text "-996".
        Dim SQLErrNumber, SQLErrDesc As String

        TestConnection(dsCommand)
        ShowWaitCursor()

        dsCommand.CommandType = CommandType.StoredProcedure
        dsCommand.CommandText = "rf3_receipt_close_receipt"
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@client", txtT_Client.Text))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        ' Status and message are output-only parameters, limited to 50 and 255 characters; longer
        ' values from the procedure are cut to fit.
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        dsCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        dsCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        Try
            ' Failures during execution jump straight to blockExit, skipping the reads of the
            ' output parameters, which would hold no values.
            dsDataReader = dsCommand.ExecuteReader()
        Catch sql_exp As SqlException
            ' Local codes tell the stages apart: -996 and -997 mean execution failed, -999 and
            ' -998 mean reading the results failed.
            SQLErrNumber = -996
            SQLErrDesc = ExceptionMessage("SQL Exception", sql_exp, dsCommand)
            GoTo blockExit
        Catch ex As Exception
            SQLErrNumber = -997
            SQLErrDesc = ExceptionMessage("Timeout Error", ex, dsCommand)
            GoTo blockExit
        End Try

        Try
            'Return value
            dsDataReader.Read()
            ' ADO.NET fills output and return parameters only after the reader is closed, so Close
            ' must come before the reads below.
            dsDataReader.Close()

            'Output parameters
            SQLErrNumber = dsCommand.Parameters("@sqlstatus").Value.ToString
            SQLErrDesc = dsCommand.Parameters("@sqlmsg").Value.ToString
        Catch sql_exp As SqlException
            SQLErrNumber = -999
            SQLErrDesc = ExceptionMessage("SQL Exception", sql_exp, dsCommand)
        Catch ex As Exception
            SQLErrNumber = -998
            SQLErrDesc = ExceptionMessage("Visual Basic error", ex)
        Finally
            ' Closes the reader if an exception occurred between Read and Close.
            If dsDataReader IsNot Nothing AndAlso Not dsDataReader.IsClosed Then dsDataReader.Close()
        End Try

' Both the success path and the early exits arrive here with SQLErrDesc set, so the message below
' always has text.
blockExit:
        HideWaitCursor()

        ' The status text is converted to a number for the test. For example, "-996" is negative
        ' and shows an error, while "0" plays the OK sound.
        If CDbl(SQLErrNumber) < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & SQLErrNumber.ToString & vbNewLine & vbNewLine _
                        & SQLErrDesc, "Receive Item")
        Else
            Sound_OK()
        End If

        ' The String status is implicitly converted to the Integer result, so "-999" becomes -999.
        RF3_RECEIPT_CLOSE_RECEIPT = SQLErrNumber
    End Function

    Private Sub txtT_PalletNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_PalletNo.KeyUp
        ' Acts only on Enter, which ends a typed or scanned pallet number.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ProcessText2(txtT_PalletNo)

            ' If the text lacks the client's pallet data identifier, the operator is warned and
            ' focus is returned to the pallet box, and no lookup is made.
            If Not (DI_ProcessText(txtT_PalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag)) Then
                Sound_Error()
                ErrorMsgBox("""" & txtT_PalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                SetFocusTextbox(txtT_PalletNo, False)
                Exit Sub
            End If


            ' Both fields must be filled; GetPalletDetails repeats these checks with messages for
            ' direct callers.
            If txtT_Client.Text <> "" And txtT_PalletNo.Text <> "" Then
                GetPalletDetails()
            End If


        End If
    End Sub
    ''' <summary>
    ''' Loads the receipt detail lines for the pallet into lvwD_Listview, one row per line, and
    ''' selects the first row.
    ''' </summary>
    Private Sub GetPalletDetails()

        Dim ReceiptDetailLine As clsReceiptDetailLine
        Dim Lvwditem As ListViewItem
        Dim SeqNo As Integer

        ' Check-in is disabled before validation, so it stays disabled if either check fails;
        ' nothing in this method turns it back on.
        EnableDisableCheckIn(False)

        ' These exits come before ShowWaitCursor, so no HideWaitCursor is needed on them.
        If txtT_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            Exit Sub
        End If
        If txtT_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            Exit Sub
        End If

        ShowWaitCursor()
        ' The list is cleared before the fetch; a pallet with no lines leaves it empty and nothing
        ' selected.
        lvwD_Listview.Items.Clear()

        m_ReceiptDetailInfo.Client = txtT_Client.Text
        m_ReceiptDetailInfo.GetReceiptDetailByPalletNo(txtT_PalletNo.Text)

        ' Row numbers shown to the operator start at 1 and follow the order of ReceiptDetailList.
        SeqNo = 0
        For Each ReceiptDetailLine In m_ReceiptDetailInfo.ReceiptDetailList
            SeqNo = SeqNo + 1
            Lvwditem = New ListViewItem
            With Lvwditem
                .Text = CStr(SeqNo)
                .SubItems.Add(ReceiptDetailLine.ItemNo)
                .SubItems.Add(ReceiptDetailLine.Qty)

                ' Subitem 3 is the checked-in quantity. It is blank while a line is WAITING,
                ' otherwise it repeats Qty, and a successful confirm later overwrites it.
                If ReceiptDetailLine.Status = "WAITING" Then _
                    .SubItems.Add("") _
                Else _
                    .SubItems.Add(ReceiptDetailLine.Qty)

                .SubItems.Add(ReceiptDetailLine.UOM)
                .SubItems.Add(ReceiptDetailLine.Grade)
                .SubItems.Add(ReceiptDetailLine.CustomLotNo)
                .SubItems.Add(ReceiptDetailLine.LotNo)
                .SubItems.Add(ReceiptDetailLine.BatchNo)
                .SubItems.Add(ReceiptDetailLine.ItemDescription)
                .SubItems.Add(ReceiptDetailLine.ItemSize)
                .SubItems.Add(ReceiptDetailLine.ItemColor)
                .SubItems.Add(ReceiptDetailLine.ItemClass)
                .SubItems.Add(ReceiptDetailLine.Supplier)
                .SubItems.Add(ReceiptDetailLine.Owner)
                .SubItems.Add(ReceiptDetailLine.CountryOrigin)
                .SubItems.Add(ReceiptDetailLine.PPQPacking)
                .SubItems.Add(ReceiptDetailLine.PPQQty)
                .SubItems.Add(ReceiptDetailLine.UDF1)
                .SubItems.Add(ReceiptDetailLine.UDF2)
                .SubItems.Add(ReceiptDetailLine.UDF3)
                .SubItems.Add(ReceiptDetailLine.UDF4)
                .SubItems.Add(ReceiptDetailLine.UDF5)
                .SubItems.Add(DBDate(ReceiptDetailLine.ExpiryDate))
                .SubItems.Add(DBDate(ReceiptDetailLine.MfgDate))
                .SubItems.Add(ReceiptDetailLine.CatchWeight)
                .SubItems.Add(ReceiptDetailLine.ItemHeight)
                .SubItems.Add(ReceiptDetailLine.ItemWidth)
                .SubItems.Add(ReceiptDetailLine.ItemDepth)
                .SubItems.Add(ReceiptDetailLine.ItemWeight)
                ' LineNo ends up at subitem 30. The confirm and duplicate procedures read the line
                ' number through D_LV_RECEIPT_LINE_NO, so any reordering of these columns must
                ' keep that index pointing at LineNo.
                .SubItems.Add(ReceiptDetailLine.LineNo)
                .SubItems.Add(ReceiptDetailLine.POLineNo)
                .SubItems.Add(ReceiptDetailLine.RDReceiptNo)
                .SubItems.Add(ReceiptDetailLine.Status)
            End With
            lvwD_Listview.Items.Add(Lvwditem)

        Next

        ' Selection is skipped on an empty list, so m_lvwDPtr is not moved to a row that does not
        ' exist.
        If lvwD_Listview.Items.Count > 0 Then
            SelectLvwdLine(0)
        End If

        HideWaitCursor()

    End Sub
    ''' <summary>
    ''' Sends the quantity in txtT_Qty for the selected receipt line to
    ''' rf3_receipt_confirm_checkin_pallet_qty. On success it copies that quantity into the row's
    ''' checked-in column.
    ''' </summary>
    Private Function RF3_RECEIPT_CONFIRM_CHECKIN_PALLET_QTY(Optional ByVal AllowOverReceipt As Boolean = False) As Integer
        Dim dsCommand As SqlCommand = New SqlCommand
        Dim dsDataReader As SqlDataReader = Nothing
        Dim SQLErrNumber, SQLErrDesc As String
        Dim ret As Integer = 0

        TestConnection(dsCommand)
        ShowWaitCursor()

        SQLErrNumber = ""

        dsCommand.CommandType = CommandType.StoredProcedure
        dsCommand.CommandText = "rf3_receipt_confirm_checkin_pallet_qty"
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@client", txtT_Client.Text))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        ' @sqlstatus is both input and output here: "1" passes AllowOverReceipt into the
        ' procedure, and an empty string means the flag is off.
        If AllowOverReceipt Then
            dsCommand.Parameters("@sqlstatus").Value = "1"
        Else
            dsCommand.Parameters("@sqlstatus").Value = ""
        End If
        dsCommand.Parameters("@sqlstatus").Direction = ParameterDirection.InputOutput
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        dsCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@pallet_no", txtT_PalletNo.Text))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        ' The receipt line comes from the selected row at m_lvwDPtr, not from any textbox.
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@receipt_line_no", CInt2(lvwD_Listview.Items(m_lvwDPtr).SubItems(D_LV_RECEIPT_LINE_NO).Text)))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@actual_qty", CDbl2(txtT_Qty.Text)))
        ' The procedure's own return code is captured as well, and it decides success below.
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
        dsCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            dsDataReader = dsCommand.ExecuteReader()
        Catch sql_exp As SqlException
            SQLErrNumber = -996
            ' Storing the code in the String and then in ret converts "-996" back to -996.
            ret = SQLErrNumber
            SQLErrDesc = ExceptionMessage("SQL Exception", sql_exp, dsCommand)
            GoTo blockExit
        Catch ex As Exception
            SQLErrNumber = -997
            ret = SQLErrNumber
            SQLErrDesc = ExceptionMessage("Timeout Error", ex, dsCommand)
            GoTo blockExit
        End Try

        Try
            'Return value
            dsDataReader.Read()
            dsDataReader.Close()

            'Output parameters
            SQLErrNumber = dsCommand.Parameters("@sqlstatus").Value.ToString
            SQLErrDesc = dsCommand.Parameters("@sqlmsg").Value.ToString
            ' ret takes the procedure's RETURN_VALUE; the @sqlstatus text is read but does not
            ' affect the outcome.
            ret = dsCommand.Parameters("RETURN_VALUE").Value
        Catch sql_exp As SqlException
            SQLErrNumber = -999
            ret = SQLErrNumber
            SQLErrDesc = ExceptionMessage("SQL Exception", sql_exp, dsCommand)
        Catch ex As Exception
            SQLErrNumber = -998
            ret = SQLErrNumber
            SQLErrDesc = ExceptionMessage("Visual Basic error", ex)
        Finally
            If dsDataReader IsNot Nothing AndAlso Not dsDataReader.IsClosed Then dsDataReader.Close()
        End Try

blockExit:
        HideWaitCursor()

        ' A negative return from the procedure or a local failure code shows an error and leaves
        ' the list unchanged.
        If ret < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & ret.ToString & vbNewLine & vbNewLine _
                        & SQLErrDesc, "Confirm CheckIn Qty")
        Else
            ' Index 3 is the checked-in column that GetPalletDetails leaves blank for WAITING
            ' lines.
            lvwD_Listview.Items(m_lvwDPtr).SubItems(3).Text = txtT_Qty.Text
        End If

        RF3_RECEIPT_CONFIRM_CHECKIN_PALLET_QTY = ret
    End Function

    ''' <summary>
    ''' Asks rf3_receipt_duplicate_checkin_pallet to copy the selected line of the source pallet. It
    ''' returns the procedure's code and passes the new pallet number out through OutNewPalletNo.
    ''' </summary>
    Private Function RF3_RECEIPT_DUPLICATE_CHECKIN_PALLET(ByRef OutNewPalletNo As String) As Integer
        Dim dsCommand As SqlCommand = New SqlCommand
        Dim dsDataReader As SqlDataReader = Nothing
        Dim SQLErrNumber, SQLErrDesc As String
        Dim ret As Integer = 0

        TestConnection(dsCommand)
        ShowWaitCursor()

        SQLErrNumber = ""

        dsCommand.CommandType = CommandType.StoredProcedure
        dsCommand.CommandText = "rf3_receipt_duplicate_checkin_pallet"
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@client", txtT_Client.Text))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        dsCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        dsCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@source_pallet_no", txtT_PalletNo.Text))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@receipt_line_no", CInt2(lvwD_Listview.Items(m_lvwDPtr).SubItems(D_LV_RECEIPT_LINE_NO).Text)))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@item_no", txtT_ItemNo.Text))
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@new_pallet_no", SqlDbType.NVarChar, 50))
        dsCommand.Parameters("@new_pallet_no").Direction = ParameterDirection.Output
        dsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
        dsCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' Cleared before execution, so every failure path leaves the caller with an empty pallet
        ' number.
        OutNewPalletNo = ""

        Try
            dsDataReader = dsCommand.ExecuteReader()
        Catch sql_exp As SqlException
            SQLErrNumber = -996
            ret = SQLErrNumber
            SQLErrDesc = ExceptionMessage("SQL Exception", sql_exp, dsCommand)
            GoTo blockExit
        Catch ex As Exception
            SQLErrNumber = -997
            ret = SQLErrNumber
            SQLErrDesc = ExceptionMessage("Timeout Error", ex, dsCommand)
            GoTo blockExit
        End Try

        Try
            'Return value
            dsDataReader.Read()
            dsDataReader.Close()

            'Output parameters
            OutNewPalletNo = dsCommand.Parameters("@new_pallet_no").Value.ToString
            SQLErrNumber = dsCommand.Parameters("@sqlstatus").Value.ToString
            SQLErrDesc = dsCommand.Parameters("@sqlmsg").Value.ToString
            ret = dsCommand.Parameters("RETURN_VALUE").Value
        Catch sql_exp As SqlException
            SQLErrNumber = -999
            ret = SQLErrNumber
            SQLErrDesc = ExceptionMessage("SQL Exception", sql_exp, dsCommand)
        Catch ex As Exception
            SQLErrNumber = -998
            ret = SQLErrNumber
            SQLErrDesc = ExceptionMessage("Visual Basic error", ex)
        Finally
            If dsDataReader IsNot Nothing AndAlso Not dsDataReader.IsClosed Then dsDataReader.Close()
        End Try

blockExit:
        HideWaitCursor()

        ' Only failures give feedback here; success plays no sound, unlike the close-receipt call.
        If ret < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & ret.ToString & vbNewLine & vbNewLine _
                        & SQLErrDesc, "Dup New Pallet")
        End If

        ' Callers should check that the result is not negative before using OutNewPalletNo.
        RF3_RECEIPT_DUPLICATE_CHECKIN_PALLET = ret
    End Function

End Class
