Option Explicit On

Imports System.Data.SqlClient

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns -1 when an enabled attribute box of the second attribute page is still blank.
    ''' </summary>
    Private Function CheckFocusTabAttribute2() As Integer
        For Each oTextbox As TextBox In New TextBox() {txtA2_CatchWeight, txtA2_ItemHeight, txtA2_ItemWidth, txtA2_ItemDepth, txtA2_ItemWeight, txtA2_PPQPacking, txtA2_PPQQty, txtA2_Supplier, txtA2_Owner}
            If oTextbox.Enabled = True And oTextbox.Text = "" Then Return -1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Records the counted qty of the item on the Qty page (rf3_stkcount_update_qty creates or
    ''' updates the count line) and reloads the detail list.
    ''' </summary>
    Private Sub StockCountQty_Update()
        If txtTQ_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location being stock counted must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Location, False)
            Exit Sub
        End If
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
        If txtTQ_Qty.Text = "" Or Not IsValidNumeric(txtTQ_Qty.Text) Then
            Sound_Error()
            ErrorMsgBox("A valid Qty must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Qty, False)
            Exit Sub
        End If

        If RF3_STKCOUNT_UPDATE_QTY() > 0 Then
            Sound_OK()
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
            .Parameters.Add(New SqlParameter("@record_no", m_ListviewRecordNo))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            Try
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
                    oSQLRecordSet.Read()
                    oSQLRecordSet.Close()
                    sSQLMessage = .Parameters("@sqlmsg").Value.ToString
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
        If oResult < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error : " & oResult.ToString & vbNewLine & vbNewLine & sSQLMessage, "Remove Trx")
        End If
        Return oResult
    End Function

End Class
