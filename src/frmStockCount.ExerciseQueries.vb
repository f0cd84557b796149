' Looks up the active stock count exercise for the entered client, counts its transactions, stops
' an exercise, and handles carton, serial and pallet actions on the transaction pages. Pressing
' Enter in the client box clears the data pages and starts the lookup. The lookup stores the
' exercise number, blind flag and count number in form state, then calls the transaction count.
' The count sets m_STSTOCKCOUNT_NoOfTrxs and the More button's state. Each database routine
' returns a negative code on failure and plays the error sound with a message box before
' returning.
Imports WMS_RF3_ClassLibrary
Imports System.Data
Imports System.Data.SqlClient
Imports NetworkPrintingHelper

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Transaction counts above this hide and disable the More button; a count of exactly 1000
    ''' still shows it.
    ''' </summary>
    Const OPTIMISATION_THRESHOLD As Integer = 1000

    ''' <summary>
    ''' Returns a negative code from a caught exception or from the procedure's return value.
    ''' Returns -996 when the exercise has no transactions, and otherwise the procedure's
    ''' non-negative return value.
    ''' </summary>
    Private Function RF3_STKCOUNT_GET_STOCKCOUNT_NO() As Integer

        Dim oSQLCommand As New SqlCommand
        Dim oSQLDataReader As SqlDataReader = Nothing

        Dim strError As String
        Dim intError As Integer

        TestConnection(oSQLCommand)

        txtN_StockCountNo.Text = ""
        m_BlindCountFlag = ""
        ' Clears the previous exercise first, so a failed or empty lookup leaves no stale number,
        ' blind flag or count number; -1 marks no count found.
        m_CountNo = -1


        ShowWaitCursor()

        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLCommand.CommandText = "rf3_stkcount_get_stockcount_no"

        oSQLCommand.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        oSQLCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        oSQLCommand.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        oSQLCommand.Parameters.Add(New SqlParameter("@count_type", m_CountType))
        ' The exercise values come from the result set columns, not from this output parameter; of
        ' the outputs, only @sqlmsg and the return value are read.
        oSQLCommand.Parameters.Add(New SqlParameter("@stockcount_no", SqlDbType.VarChar, 50))
        oSQLCommand.Parameters("@stockcount_no").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        oSQLCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSQLCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSQLCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try

            ' If ExecuteReader throws, the reader stays Nothing, the block below is skipped and
            ' the catch's code and message are reported.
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

                ' Only the first row is used; Exit While ignores any further rows.
                While oSQLDataReader.Read()
                    txtN_StockCountNo.Text = oSQLDataReader("stockcount_no").ToString()
                    m_BlindCountFlag = oSQLDataReader("blind_count_flag").ToString()
                    m_CountNo = CInt(oSQLDataReader("count_no"))
                    Exit While
                End While

                ' Output parameters and the return value are only filled once the reader is
                ' closed, so the close has to come before they are read.
                oSQLDataReader.Close()

                strError = oSQLCommand.Parameters("@sqlmsg").Value.ToString()
                intError = CInt2(oSQLCommand.Parameters("RETURN_VALUE").Value)

            Catch ex As SqlException

                intError = -999
                strError = ExceptionMessage("SQL Exception", ex, oSQLCommand)

            Catch ex As Exception

                intError = -998
                strError = ExceptionMessage("Visual Basic error", ex)

            Finally
                ' Closes the reader when an exception skipped the close above.
                If Not oSQLDataReader.IsClosed Then oSQLDataReader.Close()
            End Try

        End If

        HideWaitCursor()

        If intError < 0 Then

            Sound_Error()
            ErrorMsgBox("Error : " & intError.ToString & vbNewLine & vbNewLine & _
                        strError, Me.Text)
            Return intError

        End If

        ' An empty exercise number with a non-negative code means no active exercise; this returns
        ' that non-negative code, not an error.
        If (txtN_StockCountNo.Text = "") Then

            Sound_Error()
            InfoMsgBox("There is currently no active " & m_CountType & " exercise for client " & _
                       txtN_Client.Text & ".", Me.Text)
            Return intError

        End If


        ' Check for no trxs
        RF3_STKCOUNT_GET_STOCKCOUNT_TRXS_COUNT()


        ' The count routine's return value is ignored. When it fails, its count stays 0, so this
        ' message follows the count routine's own error box.
        If m_STSTOCKCOUNT_NoOfTrxs = 0 Then

            Sound_Error()
            ErrorMsgBox("No Stock Count Trxs were created for client " & txtN_Client.Text & _
                            " and Stock Count No " & txtN_StockCountNo.Text & ".", Me.Text)
            Return -996

        End If
        ' A blind count hides columns 3 and 15 by giving them zero width; any other flag value,
        ' including empty, shows them at 100. The count routine has already applied these widths
        ' and refreshed the detail page, so on this path both happen twice.
        If m_BlindCountFlag = "Y" Then
            lvwD_Listview.Columns(3).Width = 0
            lvwD_Listview.Columns(15).Width = 0
        Else
            lvwD_Listview.Columns(3).Width = 100
            lvwD_Listview.Columns(15).Width = 100
        End If
        RefreshDetailPage()

        Return intError

    End Function
    ''' <summary>
    ''' The procedure's return value is the number of transactions itself, not a status; on success
    ''' intError is 0.
    ''' </summary>
    Private Function RF3_STKCOUNT_GET_STOCKCOUNT_TRXS_COUNT() As Integer

        Dim oSQLCommand As New SqlCommand
        Dim oSQLDataReader As SqlDataReader = Nothing

        Dim strError As String
        Dim intError As Integer

        TestConnection(oSQLCommand)

        ShowWaitCursor()

        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLCommand.CommandText = "rf3_stkcount_get_stockcount_trxs_count"

        oSQLCommand.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        oSQLCommand.Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))

        oSQLCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSQLCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' Set here because the success path never assigns a message.
        strError = ""

        Dim No_Of_Trxs As Integer = 0

        Try

            oSQLCommand.ExecuteNonQuery()
            No_Of_Trxs = CInt2(oSQLCommand.Parameters("RETURN_VALUE").Value)

            intError = 0

        Catch ex As SqlException

            intError = -999
            strError = ExceptionMessage("SQL Exception", ex, oSQLCommand)

        Catch ex As Exception

            intError = -998
            strError = ExceptionMessage("Visual Basic error", ex)

        End Try

        HideWaitCursor()

        ' Stored even after an exception, as 0, since No_Of_Trxs keeps its initial value.
        m_STSTOCKCOUNT_NoOfTrxs = No_Of_Trxs

        ' For example, 1500 transactions hide and disable More, while 1000 keeps it visible and
        ' enabled.
        If m_STSTOCKCOUNT_NoOfTrxs > OPTIMISATION_THRESHOLD Then
            btnD_More.Visible = False
            btnD_More.Enabled = False
        Else
            btnD_More.Visible = True
            btnD_More.Enabled = True
        End If

        If intError < 0 Then

            Sound_Error()
            ErrorMsgBox("Error : " & intError.ToString & vbNewLine & vbNewLine & _
                        strError, Me.Text)
            Return intError

        End If

        If (txtN_StockCountNo.Text = "") Then

            Sound_Error()
            InfoMsgBox("There is currently no active " & m_CountType & " exercise for client " & _
                       txtN_Client.Text & ".", Me.Text)
            Return intError

        End If

        If m_BlindCountFlag = "Y" Then
            lvwD_Listview.Columns(3).Width = 0
            lvwD_Listview.Columns(15).Width = 0
        Else
            lvwD_Listview.Columns(3).Width = 100
            lvwD_Listview.Columns(15).Width = 100
        End If
        RefreshDetailPage()

        Return intError

    End Function

    Private Function RF3_STKCOUNT_RECORDING_STOP_EXERCISE() As Integer

        Dim oSQLCommand As New SqlCommand
        Dim oSQLDataReader As SqlDataReader = Nothing

        Dim strError As String
        Dim intError As Integer

        TestConnection(oSQLCommand)

        ShowWaitCursor()

        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLCommand.CommandText = "rf3_stkcount_recording_stop_exercise"

        oSQLCommand.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        oSQLCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        oSQLCommand.Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockCountNo.Text))
        oSQLCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        oSQLCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output

        oSQLCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSQLCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSQLCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try

            oSQLCommand.ExecuteNonQuery()

            strError = oSQLCommand.Parameters("@sqlmsg").Value.ToString()
            intError = CInt2(oSQLCommand.Parameters("RETURN_VALUE").Value)

        Catch ex As Exception

            ' The single catch maps every exception, SQL or not, to -999 with the exception's
            ' message.
            intError = -999
            strError = "SQL Server error: " & ex.Message

        End Try

        HideWaitCursor()

        If intError < 0 Then

            Sound_Error()
            ErrorMsgBox("Error : " & intError.ToString & vbNewLine & vbNewLine & _
                        strError, Me.Text)
            Return intError

        End If

        ' A non-negative code is passed back without any message.
        Return intError

    End Function

    ''' <summary>
    ''' Takes the carton off the list only; the Remove button runs btnT_Remove_Click1, which also
    ''' takes it off the count.
    ''' </summary>
    Private Sub btnT_Remove_Click(ByVal sender As Object, ByVal e As EventArgs)
        RemoveItem()
    End Sub
    ''' <summary>
    ''' Drops the typed carton from the dropdown list if it is there and sets the carton count box
    ''' to the number left, so removing one of 3 cartons shows 2. The entry fields are cleared even
    ''' when the carton was not in the list.
    ''' </summary>
    Private Sub RemoveItem()

        If cboT_CartonNo.Text <> "" Then
            'if already exists in list then delete
            If cboT_CartonNo.Items.Contains(cboT_CartonNo.Text) Then
                cboT_CartonNo.Items.Remove(cboT_CartonNo.Text)
                txtT_CartonCount.Text = cboT_CartonNo.Items.Count.ToString
            End If

            cboT_CartonNo.Text = ""
            ' Clearing the selection as well as the text stops the combo from showing the
            ' previously selected item again.
            cboT_CartonNo.SelectedIndex = -1
            txtT_CartonQty.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' A carton number takes precedence; a serial is only removed when the carton box is empty, and
    ''' nothing happens when both are empty.
    ''' </summary>
    Private Sub btnT_Remove_Click1(ByVal sender As Object, ByVal e As EventArgs) Handles btnT_Remove.Click
        If cboT_CartonNo.Text <> "" Then
            RemoveCarton()
        Else
            If cboT_SerialNo.Text <> "" Then
                RemoveSerial()
            End If
        End If

    End Sub

    Private Sub txtN_Client_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtN_Client.KeyUp

        ' Bold is turned off on every key release, not only on Enter.
        BoldOff(txtN_Client)

        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtN_Client)

            Process_txtClient_KeyUp_Event(txtN_Client, txtN_Client, m_ClientInfo, Me)
            ' The data pages are cleared before the exercise lookup, so nothing from the previous
            ' client remains if no exercise is found.
            ClearTrxQtyPage(True)
            ClearAttr1Page()
            ClearAttr2Page()
            ClearAttr3Page()
            ClearAttr4Page()
            ' The lookup reads txtN_Client.Text after the client processing above has run on it.
            RF3_STKCOUNT_GET_STOCKCOUNT_NO()
        End If

    End Sub

    Private Sub btnTA_ViewPallet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTQ_ViewPallet.Click

        Dim Sender_name As Button
        Sender_name = CType(sender, Button)
        ' The button name is recorded before validation, so it is kept even when the pallet check
        ' fails.
        m_LastActiveControlName = Sender_name.Name

        ' Check if PalletNo code is missing
        If cboTQ_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboTQ_PalletNo.Focus()
            Exit Sub
        End If

        g_frmPopup.PopupPalletItemStockCount(Me, txtTQ_ItemNo, txtN_Client.Text, txtN_StockCountNo.Text, cboTQ_PalletNo.Text)

    End Sub

    Private Sub btnTA_NewPallet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTQ_NewPallet.Click

        ' Check if client code is missing
        Dim PalletCode As String
        ' Without a client, the form switches to the first tab and focuses the client box, and no
        ' pallet number is requested.
        If txtN_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", Me.Text)
            SwitchTabPage(0, True)
            SetFocusTextbox(txtN_Client, False)
        Else
            PalletCode = SP_RF3_GET_NEW_PALLET_NO(txtN_Client.Text, "")
            ' The new pallet number goes at the top of the list and is selected; earlier entries
            ' stay below it.
            cboTQ_PalletNo.Items.Insert(0, PalletCode)
            cboTQ_PalletNo.SelectedIndex = 0
            ' Focus moves to the first empty field in the order item, grade, UOM, and falls back
            ' to quantity when all three are filled.
            If txtTQ_ItemNo.Text = "" Then
                SetFocusTextbox(txtTQ_ItemNo, False)
            ElseIf txtTQ_Grade.Text = "" Then
                SetFocusTextbox(txtTQ_Grade, False)
            ElseIf txtTQ_UOM.Text = "" Then
                SetFocusTextbox(txtTQ_UOM, False)
            Else
                SetFocusTextbox(txtTQ_Qty, False)
            End If
        End If

    End Sub

End Class
