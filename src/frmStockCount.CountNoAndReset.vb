' Runs stock count actions for the form: bumping the count number for one location and pallet,
' resetting count quantities, jumping to the attribute tab pages, clearing the transaction
' quantity fields and checking a typed count quantity. The two database routines share one
' pattern: show the wait cursor, build a stored procedure command from form text, m_CountType and
' g_UserProfile, execute it, read the output and return values, then branch on RC. Any exception
' sets RC to a code from -996 to -999, so a negative RC is the only failure signal the message
' logic checks.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Stock Count Functions "
    ''' <summary>
    ''' Both fields are checked before the wait cursor is shown, so these early exits need no
    ''' HideWaitCursor; either failure sends the user to tab index 3. DisplayInfoMsg only decides
    ''' whether a success message is shown; errors are always reported.
    ''' </summary>
    Private Sub StockCount_IncrementCountNo(Optional ByVal DisplayInfoMsg As Boolean = False)
        If txtTQ_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location being stock counted must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Location, False)
            TabControl1.SelectedIndex = 3
            Exit Sub
        End If
        If cboTQ_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet being stock counted must be specified.", Me.Text)
            cboTQ_PalletNo.Focus()
            TabControl1.SelectedIndex = 3
            Exit Sub
        End If

        Call ShowWaitCursor()

        'create & configure command object
        Dim myCMD As New SqlCommand
        ' Starts as Nothing because the reader is used after the first Try; the second Try is only
        ' reached when ExecuteReader returned a reader.
        Dim myDR As SqlDataReader = Nothing
        Call TestConnection(myCMD)
        myCMD.CommandType = CommandType.StoredProcedure
        myCMD.CommandText = "rf3_stkcount_update_sku_increment_count_no"
        myCMD.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        myCMD.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        ' Output parameters carry an explicit type and size because there is no input value to
        ' infer them from.
        myCMD.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        myCMD.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        myCMD.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        myCMD.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        myCMD.Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))
        myCMD.Parameters.Add(New SqlParameter("@count_type", m_CountType))
        myCMD.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        myCMD.Parameters.Add(New SqlParameter("@location", txtTQ_Location.Text))
        myCMD.Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PalletNo.Text))
        ' The procedure's return value becomes RC, which alone decides success or failure below.
        myCMD.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        myCMD.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim sqlstatus As String
        Dim ErrorDesc As String
        Dim RC As Integer

        'execute command object
        Try
            ' On failure the code is stored as a string and converted back, so sqlstatus and RC
            ' hold the same number, for example "-996" and -996.
            myDR = myCMD.ExecuteReader()
        Catch sqlEx As SqlException
            sqlstatus = CStr(-996)
            RC = CInt(sqlstatus)
            ErrorDesc = ExceptionMessage("SQL Exception", sqlEx, myCMD)
            ' Jumping past the second Try matters: its Finally would otherwise call IsClosed on a
            ' reader that is still Nothing.
            GoTo SQLDataErr
        Catch ex As Exception
            sqlstatus = CStr(-997)
            RC = CInt(sqlstatus)
            ErrorDesc = ExceptionMessage("Timeout Error", ex)
            GoTo SQLDataErr
        End Try

        'get output parameter values
        Try
            ' The reader must be closed before the output and return parameters are read, since
            ' ADO.NET only fills them once the reader is closed.
            myDR.Read()
            myDR.Close()
            sqlstatus = myCMD.Parameters("@sqlstatus").Value.ToString
            ErrorDesc = myCMD.Parameters("@sqlmsg").Value.ToString
            ' Value is an Object converted implicitly; a DBNull return value throws here and is
            ' reported as -998.
            RC = myCMD.Parameters("RETURN_VALUE").Value
        Catch sqlEx As SqlException
            sqlstatus = CStr(-999)
            RC = CInt(sqlstatus)
            ErrorDesc = ExceptionMessage("SQL Exception", sqlEx, myCMD)
        Catch ex As Exception
            sqlstatus = CStr(-998)
            RC = CInt(sqlstatus)
            ErrorDesc = ExceptionMessage("Visual Basic error", ex)
        Finally
            ' Closes the reader when an exception was thrown before Close was reached.
            If Not myDR.IsClosed Then myDR.Close()
        End Try

SQLDataErr:
        'clean up resources
        Call HideWaitCursor()

        ' Only negative values fail, so zero and positive return values both count as success;
        ' sqlstatus itself is not checked.
        If RC < 0 Then
            'sqlstatus contains an SQL error code, so filter out RC = 0 because it is actually a SUCCESS
            Sound_Error()
            Call ErrorMsgBox("Error : " & RC.ToString & ControlChars.NewLine & ControlChars.NewLine & ErrorDesc, _
                             "Increment Count No")
        Else
            ' For example, pallet P1 at location A01 gives "COUNT_NO for Pallet P1 in Location A01
            ' incremented."
            If DisplayInfoMsg = True Then
                Sound_OK()
                InfoMsgBox("COUNT_NO for Pallet " & cboTQ_PalletNo.Text & " in Location " & txtTQ_Location.Text & " incremented.", Me.Text)
            End If
        End If
    End Sub

    Private Sub btnD_ResetCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_ResetCount.Click
        Call StockCount_ResetCount()
    End Sub

    ''' <summary>
    ''' Same command pattern as the increment, but only client, operator, count number and count
    ''' type are sent, with no location or pallet checks first.
    ''' </summary>
    Private Sub StockCount_ResetCount()
        Call ShowWaitCursor()

        'create & configure command object
        Dim myCMD As New SqlCommand
        Dim myDR As SqlDataReader = Nothing
        Call TestConnection(myCMD)
        myCMD.CommandType = CommandType.StoredProcedure
        myCMD.CommandText = "rf3_stkcount_update_reset"
        myCMD.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        myCMD.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        myCMD.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        myCMD.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        myCMD.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        myCMD.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        myCMD.Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))
        myCMD.Parameters.Add(New SqlParameter("@count_type", m_CountType))
        myCMD.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        myCMD.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Dim sqlstatus As String
        Dim RC As Integer
        Dim ErrorDesc As String

        'execute command object
        Try
            myDR = myCMD.ExecuteReader()
        Catch sqlEx As SqlException
            sqlstatus = CStr(-996)
            RC = CInt(sqlstatus)
            ErrorDesc = ExceptionMessage("SQL Exception", sqlEx, myCMD)
            ' As in the increment, this skips the output-reading block so its Finally never
            ' touches a reader that was never created.
            GoTo SQLDataErr
        Catch ex As Exception
            sqlstatus = CStr(-997)
            RC = CInt(sqlstatus)
            ErrorDesc = ExceptionMessage("Timeout Error", ex)
            GoTo SQLDataErr
        End Try

        'get output parameter values
        Try
            myDR.Read()
            myDR.Close()
            sqlstatus = myCMD.Parameters("@sqlstatus").Value.ToString
            ErrorDesc = myCMD.Parameters("@sqlmsg").Value.ToString
            ' Output values are read only after the reader is closed, as above.
            RC = myCMD.Parameters("RETURN_VALUE").Value
        Catch sqlEx As SqlException
            sqlstatus = CStr(-999)
            RC = CInt(sqlstatus)
            ErrorDesc = ExceptionMessage("SQL Exception", sqlEx, myCMD)
        Catch ex As Exception
            sqlstatus = CStr(-998)
            RC = CInt(sqlstatus)
            ErrorDesc = ExceptionMessage("Visual Basic error", ex)
        Finally
            If Not myDR.IsClosed Then myDR.Close()
        End Try

SQLDataErr:
        'clean up resources
        Call HideWaitCursor()

        ' Negative RC shows the error text from ExceptionMessage or @sqlmsg; anything else is
        ' treated as a completed reset.
        If RC < 0 Then
            'sqlstatus contains an SQL error code, so filter out RC = 0 because it is actually a SUCCESS
            Sound_Error()
            Call ErrorMsgBox("Error : " & RC.ToString & ControlChars.NewLine & ControlChars.NewLine & ErrorDesc, _
                             "Reset Count")
        Else
            ' The detail page is refreshed before the success sound and message so the reset
            ' quantities are already on screen.
            Call RefreshDetailPage()
            Sound_OK()
            InfoMsgBox("Count Qtys reset to ZERO for all Uncounted locations.", Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' The four attribute buttons open tab pages 6 to 9 in order.
    ''' </summary>
    Private Sub btnTC_Attr1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTC_Attr1.Click
        Call SwitchTabPage(6, True)
    End Sub

    Private Sub btnTC_Attr2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTC_Attr2.Click
        Call SwitchTabPage(7, True)
    End Sub

    Private Sub btnTC_Attr3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTC_Attr3.Click
        Call SwitchTabPage(8, True)
    End Sub

    Private Sub btnTC_Attr4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTC_Attr4.Click
        Call SwitchTabPage(9, True)
    End Sub

    ''' <summary>
    ''' ClearTrxQtyPage gets True only when no item number is entered; all four attribute pages are
    ''' always cleared. Focus then goes to the pallet box if it is empty, otherwise to the item
    ''' number.
    ''' </summary>
    Private Sub ClearFields_TQ()
        If txtTQ_ItemNo.Text = "" Then
            Call ClearTrxQtyPage(True)
        Else
            Call ClearTrxQtyPage(False)
        End If
        Call ClearAttr1Page()
        Call ClearAttr2Page()
        Call ClearAttr3Page()
        Call ClearAttr4Page()
        If cboTQ_PalletNo.Text = "" Then
            cboTQ_PalletNo.Focus()
        Else
            Call SetFocusTextbox(txtTQ_ItemNo, False)
        End If
    End Sub

    Private Sub txtT_Location_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_Location.KeyUp
    End Sub

    ''' <summary>
    ''' Quantity input is only processed when Enter is pressed.
    ''' </summary>
    Private Sub txtTC_CountQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTC_CountQty.KeyUp
        Dim DI_Code As Integer = 0
        Dim Original_String As String = ""

        If e.KeyCode = Keys.Enter Then
            ' ProcessText2 runs first, and the text is captured after it but before DI processing,
            ' so error messages quote the entry as it was before any Data Identifier handling.
            Call ProcessText2(txtTC_CountQty)
            Original_String = txtTC_CountQty.Text
            DI_Code = DI_ProcessQtyText(txtTC_CountQty, _
                               m_ClientInfo.DataIdentifier.DI_Qty, _
                               m_ClientInfo.DIEnabledFlag, _
                               m_ClientInfo.CustomisationCode)

            ' A DI_Code of -1 gets the message about the missing Data Identifier prefix and keeps
            ' the text; any other non-zero code gets the message about an invalid number and
            ' clears the field. In both cases focus returns to the box.
            If DI_Code <> 0 Then
                Sound_Error()
                If DI_Code = -1 Then
                    Call ErrorMsgBox("""" & Original_String & """ must start with " & _
                                     "Data Identifier """ & m_ClientInfo.DataIdentifier.DI_Qty & """!", _
                                     Me.Text)
                Else
                    Call ErrorMsgBox("""" & Original_String & """ does not contain a valid numeric value!", _
                                     Me.Text)
                    txtTC_CountQty.Text = ""
                End If
                Call SetFocusTextbox(txtTC_CountQty, False)
                Exit Sub
            End If

            If txtTC_CountQty.Text = "" Then Exit Sub

        End If
    End Sub

#End Region

End Class
