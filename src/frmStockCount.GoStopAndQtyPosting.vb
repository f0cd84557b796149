Option Explicit On

Imports System.Data.SqlClient

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns -1 when an enabled attribute box of the second attribute page is still blank.
    ''' </summary>
    Private Function CheckFocusTabAttribute2() As Integer
        ' Only the nine boxes in this array are checked. A box that is disabled counts as filled
        ' even when it is blank, so a blank but disabled Supplier box still lets the method return
        ' 0.
        For Each oTextbox As TextBox In New TextBox() {txtA2_CatchWeight, txtA2_ItemHeight, txtA2_ItemWidth, txtA2_ItemDepth, txtA2_ItemWeight, txtA2_PPQPacking, txtA2_PPQQty, txtA2_Supplier, txtA2_Owner}
            ' The first enabled blank box ends the check with -1. The method returns 0 only after
            ' every box in the array has passed.
            If oTextbox.Enabled = True And oTextbox.Text = "" Then Return -1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Go: starts recording the stock count (rf3_stkcount_start_recording) and opens the Qty page;
    ''' from then on each qty posted there is added as a found line (rf3_stkcount_add_trx).
    ''' </summary>
    Private Sub btnN_Go_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnN_Go.Click
        ' The count lookup clears this number before it queries, so a blank number means no active
        ' exercise was found for the client.
        If txtN_StockCountNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("There is currently no active " & m_CountType & " exercise for client " & txtN_Client.Text & ".", Me.Text)
            SetFocusTextbox(txtN_Client, False)
            Exit Sub
        End If
        ' Any nonzero code stops Go, including a positive one. Stop, below, aborts only on a
        ' negative code.
        If RF3_STKCOUNT_START_RECORDING() <> 0 Then Exit Sub

        Sound_OK()
        ' This flag decides where StockCountQty_Update posts quantities: to RF3_STKCOUNT_ADD_TRX
        ' while it is set, and to RF3_STKCOUNT_UPDATE_QTY after Stop clears it.
        m_ExerciseStarted = True
        SwitchTabPage(TAB_TRX_QTY, True)
    End Sub

    ''' <summary>
    ''' Stop: closes the recording of the stock count (rf3_stkcount_recording_stop_exercise) and
    ''' empties what was recorded on the Qty page.
    ''' </summary>
    Private Sub btnN_Stop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnN_Stop.Click
        If YesNoMsgBox("Stop recording stock count " & txtN_StockCountNo.Text & "?", "Confirm", 1) <> MsgBoxResult.Yes Then Exit Sub

        ' Zero and positive return codes count as a successful stop. A negative code has already
        ' been shown to the user by the stop method.
        If RF3_STKCOUNT_RECORDING_STOP_EXERCISE() < 0 Then Exit Sub

        Sound_OK()
        m_ExerciseStarted = False
        ' The count lookup resets this field to -1, while a stop sets it to 0.
        m_CountNo = 0
        ' The posted lines and the carton and serial lists belonged to the recording that has
        ' ended, so they are emptied together with their counts.
        lvwTQ_Listview.Items.Clear()
        cboT_CartonNo.Items.Clear()
        cboT_SerialNo.Items.Clear()
        txtT_CartonCount.Text = ""
        txtT_SerialCount.Text = ""
        ClearTrxQtyPage(True)
    End Sub

    ''' <summary>
    ''' Records the counted qty of the item on the Qty page: while recording (Go) it is added as a
    ''' found line (rf3_stkcount_add_trx), otherwise rf3_stkcount_update_qty creates or updates the
    ''' count line. The posted line is listed with its record number, so Remove can take it back.
    ''' </summary>
    Private Sub StockCountQty_Update()
        Dim lRecordNo As Long
        Dim LV As ListViewItem

        If txtTQ_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location being stock counted must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Location, False)
            Exit Sub
        End If
        ' The location is looked up again only when the typed text differs from the stored one. A
        ' nonzero result aborts before anything is posted.
        If txtTQ_Location.Text <> m_StockCountLocation.Location Then
            If GetLocationInfo() <> 0 Then
                SetFocusTextbox(txtTQ_Location, False)
                Exit Sub
            End If
        End If
        If txtTQ_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            Exit Sub
        End If
        If txtTQ_UOM.Text = "" Then
            Sound_Error()
            ErrorMsgBox("UOM must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_UOM, False)
            Exit Sub
        End If
        ' A blank or non-numeric quantity is rejected. The text that passes is the value shown in
        ' the posted line.
        If txtTQ_Qty.Text = "" Or Not IsValidNumeric(txtTQ_Qty.Text) Then
            Sound_Error()
            ErrorMsgBox("A valid Qty must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Qty, False)
            Exit Sub
        End If

        If m_ExerciseStarted Then
            lRecordNo = RF3_STKCOUNT_ADD_TRX()
        Else
            lRecordNo = RF3_STKCOUNT_UPDATE_QTY()
        End If
        ' Only a positive record number counts as posted. A zero or negative result leaves the
        ' fields filled, so the user can correct them and post again.
        If lRecordNo > 0 Then
            Sound_OK()
            ' The running serial becomes the row's first column, so the third line posted shows 3.
            m_ListviewSN = m_ListviewSN + 1
            LV = New ListViewItem(m_ListviewSN.ToString)
            ' The array holds 27 field values followed by the record number, so the record number
            ' ends up in SubItems(28). Changing this order moves every column after the change.
            For Each strValue As String In New String() {txtTQ_ItemNo.Text, txtTQ_Qty.Text, txtTQ_UOM.Text, txtTQ_Grade.Text, txtA1_BatchNo.Text, txtA1_LotNo.Text, _
                    txtA1_ExpiryDate.Text, txtA1_MfgDate.Text, txtA1_ItemSize.Text, txtA1_ItemColor.Text, txtA1_ItemClass.Text, txtA1_CountryOrigin.Text, _
                    txtA1_CustomLotNo.Text, txtA2_CatchWeight.Text, txtA2_ItemHeight.Text, txtA2_ItemWidth.Text, txtA2_ItemDepth.Text, txtA2_ItemWeight.Text, _
                    txtA2_PPQPacking.Text, txtA2_PPQQty.Text, txtA2_Supplier.Text, txtA2_Owner.Text, txtA3_UDF1.Text, txtA3_UDF2.Text, txtA3_UDF3.Text, _
                    txtA3_UDF4.Text, txtA3_UDF5.Text, lRecordNo.ToString}
                LV.SubItems.Add(strValue)
            Next
            ' Inserting at index 0 keeps the newest posting at the top of the list.
            lvwTQ_Listview.Items.Insert(0, LV)
            RefreshDetailPage()
            ClearFields_TQ()
        End If
    End Sub

    ''' <summary>
    ''' Removes the stock count line m_ListviewRecordNo. Returns the procedure's RETURN_VALUE (0 on
    ''' success) or -996 to -999 on a failed call.
    ''' </summary>
    Private Function RF3_STKCOUNT_REMOVE_TRX() As Integer
        Dim oResult As Integer = 0
        Dim oSQLCommand As New SqlCommand
        Dim oSQLRecordSet As SqlDataReader = Nothing
        Dim sSQLMessage As String = ""

        Call TestConnection(oSQLCommand)
        Call ShowWaitCursor()

        With oSQLCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_stkcount_remove_trx"
            .Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            ' m_ListviewRecordNo must already hold the record number of the line to remove when
            ' this method is called.
            .Parameters.Add(New SqlParameter("@record_no", m_ListviewRecordNo))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            Try
                ' If the execute call throws, the reader stays Nothing and the block that reads
                ' the results is skipped.
                oSQLRecordSet = .ExecuteReader
            Catch oSQLExcept As SqlClient.SqlException
                oResult = -996
                sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)
            Catch oExcept As Exception
                oResult = -997
                sSQLMessage = ExceptionMessage("Timeout Error", oExcept, oSQLCommand)
            End Try

            If oSQLRecordSet IsNot Nothing Then
                Try
                    ' The result set is consumed and the reader closed first, so the output
                    ' parameter and return value are filled when they are read below.
                    oSQLRecordSet.Read()
                    oSQLRecordSet.Close()
                    sSQLMessage = .Parameters("@sqlmsg").Value.ToString
                    ' CInt is used here, so a DBNull return value raises an exception and is
                    ' reported as -998.
                    oResult = CInt(.Parameters("RETURN_VALUE").Value)
                Catch oSQLExcept As SqlClient.SqlException
                    oResult = -999
                    sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)
                Catch oExcept As Exception
                    oResult = -998
                    sSQLMessage = ExceptionMessage("Visual Basic error", oExcept)
                End Try
            End If
        End With

        Call HideWaitCursor()
        ' The error is shown here, but the code is still returned, so the caller decides whether
        ' to keep the line.
        If oResult < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error : " & oResult.ToString & vbNewLine & vbNewLine & sSQLMessage, "Remove Trx")
        End If
        Return oResult
    End Function

End Class
