Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary

''' <summary>
''' Reverses a transaction with the undo procedures the screens use: a pallet check-in
''' (rf3_receipt_undo_checkin_pallet), a serial check-in (rf3_receipt_undo_checkin_serial) or one
''' picked despatch detail row (rf3_pick_unpick_dd_qty). Offered to users of access level 40 and up.
''' </summary>
Public Class frmReverseTrx

    ''' <summary>
    ''' Set by btnClient_Click to the button's Name just before the client popup opens, and read by
    ''' the Activated handler to tell that the form is regaining focus from that popup.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    ''' <summary>
    ''' Shared with the client validation helpers on load, Enter and activation, and read by
    ''' RF3_PICK_UNPICK_DD_QTY for its debug flag.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    ''' <summary>
    ''' The name is cleared before the popup result is processed, so later activations of the form
    ''' skip this step until the client button is pressed again.
    ''' </summary>
    Private Sub frmReverseTrx_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_LastActiveControlName = "btnClient" Then
            m_LastActiveControlName = ""
            Process_frm_Activated_btnClient(txtClient, txtReceiptNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub frmReverseTrx_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmReverseTrx_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    ''' <summary>
    ''' ShowTrxType runs after client validation, so its choice of focus sees whatever client text
    ''' is there by then.
    ''' </summary>
    Private Sub frmReverseTrx_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtReceiptNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTrxNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        ShowTrxType()
        ML_InitCaptions(Me)
    End Sub

#End Region

    ''' <summary>
    ''' The label text set here is reused as the noun in ReverseTrx's error, confirmation and status
    ''' messages. Pallet is the fallback when neither serial nor unpick is checked, matching the
    ''' final Else in ReverseTrx. Focus goes to the first empty required field, skipping the receipt
    ''' when it is disabled.
    ''' </summary>
    Private Sub ShowTrxType()
        If rbUndoSerial.Checked Then
            lblTrxNo.Text = "Serial No"
        ElseIf rbUnpick.Checked Then
            lblTrxNo.Text = "DD Row ID"
        Else
            lblTrxNo.Text = "Pallet No"
        End If
        ' Unpicking needs no receipt.
        txtReceiptNo.Enabled = Not rbUnpick.Checked
        txtStatusMessage.Text = ""
        If txtClient.Text = "" Then
            SetFocusTextbox(txtClient, False)
        ElseIf txtReceiptNo.Enabled And txtReceiptNo.Text = "" Then
            SetFocusTextbox(txtReceiptNo, False)
        Else
            SetFocusTextbox(txtTrxNo, False)
        End If
    End Sub

    Private Sub ReverseTrx()
        Dim SQLStatus As Integer = -888
        Dim SQLMsg As String = "No records found."

        If txtClient.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtClient, False)
            Exit Sub
        End If
        If txtReceiptNo.Enabled And txtReceiptNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Receipt No must be specified.", Me.Text)
            SetFocusTextbox(txtReceiptNo, False)
            Exit Sub
        End If
        ' For unpick the number must also be numeric, because it is passed through CLng below. A
        ' value such as "12A" is rejected with the same message as an empty field.
        If txtTrxNo.Text = "" Or (rbUnpick.Checked And Not IsNumeric(txtTrxNo.Text)) Then
            Sound_Error()
            ErrorMsgBox(lblTrxNo.Text & " must be specified.", Me.Text)
            SetFocusTextbox(txtTrxNo, False)
            Exit Sub
        End If
        ' Any answer other than Yes leaves without calling the database.
        If YesNoMsgBox("Reverse " & lblTrxNo.Text & " " & txtTrxNo.Text & "?", Me.Text) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Branch order matches ShowTrxType: unpick first, then serial, else pallet.
        If rbUnpick.Checked Then
            SQLStatus = RF3_PICK_UNPICK_DD_QTY(CLng(txtTrxNo.Text), SQLMsg)
        ElseIf rbUndoSerial.Checked Then
            SQLStatus = RF3_RECEIPT_UNDO("rf3_receipt_undo_checkin_serial", "@serial_no", SQLMsg)
        Else
            SQLStatus = RF3_RECEIPT_UNDO("rf3_receipt_undo_checkin_pallet", "@pallet_no", SQLMsg)
        End If

        ' Only a negative status counts as failure; zero or positive is treated as success and the
        ' procedure's message is appended to the status text.
        If SQLStatus < 0 Then
            Sound_Error()
            txtStatusMessage.Text = "Error : " & SQLStatus.ToString & vbNewLine & SQLMsg
            ErrorMsgBox("Error : " & SQLStatus.ToString & vbNewLine & vbNewLine & SQLMsg, Me.Text)
            SetFocusTextbox(txtTrxNo, False)
            Exit Sub
        End If
        Sound_Beep()
        txtStatusMessage.Text = lblTrxNo.Text & " " & txtTrxNo.Text & " reversed." & vbNewLine & SQLMsg
        ' Only the number is cleared, keeping client and receipt so the next item from the same
        ' receipt can be scanned straight away.
        txtTrxNo.Text = ""
        SetFocusTextbox(txtTrxNo, False)
    End Sub

    ''' <summary>
    ''' Runs one of the receipt undo procedures, which answer with a row of sqlstatus and sqlmsg.
    ''' </summary>
    Private Function RF3_RECEIPT_UNDO(ByVal InProcedure As String, ByVal InNoParameter As String, ByRef OutSQLMsg As String) As Integer
        ' The caller chooses both the procedure and the name of the key parameter, so one routine
        ' serves pallet and serial undo. All four values are sent as they stand in the text boxes
        ' or profile.
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader = Nothing
        Dim SQLStatus As Integer = -888

        OutSQLMsg = "No records found."
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = InProcedure
        cmd.Parameters.Add(New SqlParameter("@client", txtClient.Text))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", txtReceiptNo.Text))
        cmd.Parameters.Add(New SqlParameter(InNoParameter, txtTrxNo.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        Try
            reader = cmd.ExecuteReader()
            ' Only the first row is read. If the procedure returns no row, the result stays -888
            ' with "No records found.", which ReverseTrx reports as an error because it is
            ' negative.
            While reader.Read()
                SQLStatus = CInt(reader.Item("sqlstatus"))
                OutSQLMsg = reader.Item("sqlmsg").ToString
                Exit While
            End While
            reader.Close()
        Catch ex As SqlException
            ' Both exception codes are negative, so ReverseTrx shows them as failures together
            ' with the formatted exception text.
            SQLStatus = -999
            OutSQLMsg = ExceptionMessage("SQL Exception", ex, cmd)
        Catch ex As Exception
            SQLStatus = -998
            OutSQLMsg = ExceptionMessage("Visual Basic error", ex, cmd)
        End Try
        ' Reached on success and after either catch, so the wait cursor is hidden in every case
        ' handled above.
        HideWaitCursor()
        Return SQLStatus
    End Function

    ''' <summary>
    ''' Puts one picked despatch detail row back, as the view of a pack pallet does in Picking.
    ''' </summary>
    Private Function RF3_PICK_UNPICK_DD_QTY(ByVal InDDRowID As Long, ByRef OutSQLMsg As String) As Integer
        ' Unlike the receipt undo, this procedure reports through its return value and an output
        ' message rather than a result row.
        Dim cmd As New SqlCommand
        Dim ReturnCode As Integer

        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_pick_unpick_dd_qty"
        cmd.Parameters.Add(New SqlParameter("@client", txtClient.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.InputOutput
        ' @sqlstatus is sent in as 1 when the client's debug flag is set, otherwise 0, and is
        ' declared as text of length 50.
        cmd.Parameters("@sqlstatus").Value = IIf(m_ClientInfo.DebugEnabledFlag, 1, 0)
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@dd_row_id", SqlDbType.BigInt))
        cmd.Parameters("@dd_row_id").Value = InDDRowID
        cmd.Parameters("@dd_row_id").Direction = ParameterDirection.Input
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Try
            cmd.ExecuteNonQuery()
            ' A null @sqlmsg becomes an empty string through ToString, so the status text then
            ' shows no extra message.
            OutSQLMsg = cmd.Parameters("@sqlmsg").Value.ToString
            ReturnCode = CInt(cmd.Parameters("RETURN_VALUE").Value)
        Catch ex As SqlException
            ReturnCode = -999
            OutSQLMsg = ExceptionMessage("SQL Exception", ex, cmd)
        Catch ex As Exception
            ReturnCode = -998
            OutSQLMsg = ExceptionMessage("Visual Basic error", ex, cmd)
        End Try
        HideWaitCursor()
        Return ReturnCode
    End Function

    ''' <summary>
    ''' The client is never cleared here; ShowTrxType afterwards resets the status message and moves
    ''' focus to the first empty field.
    ''' </summary>
    Private Sub ClearAll()
        ' The first Clear empties the number, the next one the receipt too.
        If txtTrxNo.Text = "" Then
            txtReceiptNo.Text = ""
        End If
        txtTrxNo.Text = ""
        ShowTrxType()
    End Sub

#Region "Control Events"

    Private Sub rbTrx_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbUndoPallet.CheckedChanged, rbUndoSerial.CheckedChanged, rbUnpick.CheckedChanged
        ' CheckedChanged fires for the button losing its check as well as the one gaining it; the
        ' filter makes ShowTrxType run once per switch.
        If CType(sender, RadioButton).Checked Then
            ShowTrxType()
        End If
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtReceiptNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        BoldOff(txtClient)
        ' ProcessText2 runs before the client is validated, so validation works on the processed
        ' text.
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtReceiptNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtReceiptNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReceiptNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtReceiptNo)
            SetFocusTextbox(txtTrxNo, False)
        End If
    End Sub

    ''' <summary>
    ''' Enter here runs the full reversal, the same as the Reverse button, MenuItem2 and PanelB;
    ''' MenuItem1 and PanelA clear instead.
    ''' </summary>
    Private Sub txtTrxNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTrxNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtTrxNo)
            ReverseTrx()
        End If
    End Sub

    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click
        ReverseTrx()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearAll()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ReverseTrx()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        ReverseTrx()
    End Sub

#End Region

End Class
