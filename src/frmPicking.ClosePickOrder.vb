' Handles the closing actions of the picking form's header page: closing or backordering a sales
' order, and closing a work order by confirming all of its pick tasks. The button handler checks
' the header fields, then either runs CloseSO directly or opens an option popup and records the
' pending action in m_LastActiveControlName. CloseSO, BackOrderSO and CloseWO each repeat the
' client and order checks and then call one stored-procedure wrapper. Each wrapper returns the
' first sqlstatus row as an integer and shows its own error box on negative codes. On success the
' caller clears the header, detail and transaction pages and the pick lists.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class frmPicking
	Inherits WMS_RF3_ControlLibrary.CSForm
	
	''' <summary>Subitem index of the SD UDF3 column in each pick task row.</summary>
	Private Const D_LV_SD_UDF3 As Integer = 50
	''' <summary>
	''' Subitem index of the serial-number flag in each pick task row; CloseWO reads it to find
	''' serialised products before confirming all tasks.
	''' </summary>
	Private Const D_LV_SERIAL_NO_FLAG As Integer = 59
	
	''' <summary>
	''' Resets every page of the form: header, detail, both pick task lists, transaction, both pack
	''' pallet combos, undo fields, and the list of pack pallets already printed.
	''' </summary>
	Private Sub ClearAll()
		ClearHeaderPage()
		ClearDetailPage()
		lvwD_Listview.Items.Clear()
		m_lvwD_ListviewPrivate.Items.Clear()
		ClearTrxPage()
		
        ' Items, text and selection are each reset so that no typed or previously selected pallet
        ' number survives on either combo.
        cboTHB_PackPalletNo.Items.Clear()
        cboTHB_PackPalletNo.Text = ""
        cboTHB_PackPalletNo.SelectedIndex = -1
		
        cboTQ_PackPalletNo.Items.Clear()
        cboTQ_PackPalletNo.Text = ""
        cboTQ_PackPalletNo.SelectedIndex = -1
		
		ClearUndoPage()
		
		m_PackPalletPrintedList.Clear()
		
	End Sub
	
	''' <summary>
	''' Blanks only the three undo entry fields; it does not touch the lists or the other pages.
	''' </summary>
	Private Sub ClearUndoPage()
        txtU_PackPalletNo.Text = ""
		txtU_CartonNo.Text = ""
		txtU_CartonQty.Text = ""
	End Sub
	
	''' <summary>
	''' Entry point for the Close Pick button, whether the form is picking by sales order or by work
	''' order. Validation failures beep, show a message and move focus back to the empty field.
	''' Valid input either closes the order directly or defers to the option popup.
	''' </summary>
	Private Sub btnH_CloseWO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_ClosePick.Click
        Dim cTextbox As TextBox
		
        ' Client is checked first in both modes, so an empty client is reported even when the
        ' order number is also blank.
        If txtH_Client.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Client must be specified.", Me.Text)
            cTextbox = txtH_Client
            Call SetFocusTextbox(cTextbox, False)
            txtH_Client = cTextbox
        ElseIf rbH_PickBySO.Checked Then
            If txtH_SONo.Text = "" Then
                Call Sound_Error()
                Call ErrorMsgBox("Sales Order No must be specified.", Me.Text)
                cTextbox = txtH_SONo
                Call SetFocusTextbox(cTextbox, False)
                txtH_SONo = cTextbox
            Else
                ' If either the client or this sales order allows backorders, the user must choose
                ' between closing now and resuming later, so the order is not closed here.
                ' Otherwise CloseSO runs at once. The Or evaluates both flags.
                If m_ClientInfo.BackOrderFlag = "Y" Or m_SOHeader.BackOrderFlag = "Y" Then
                    ' The button name plus a suffix tells which close action opened the popup, for
                    ' example the button name followed by _CLOSE_SO.
                    m_LastActiveControlName = CType(sender, Button).Name & "_CLOSE_SO"
                    Call g_frmOption.PopupOption(Me, CType(sender, Control), "Close Now/Resume Later", "Close Sales Order", "Cancel")
                Else
                    Call CloseSO()
                End If
            End If
        Else
            If txtH_WONo.Text = "" Then
                Call Sound_Error()
                Call ErrorMsgBox("Work Order No must be specified.", Me.Text)
                cTextbox = txtH_WONo
                Call SetFocusTextbox(cTextbox, False)
                txtH_WONo = cTextbox
            Else
                ' Every valid work order close goes through the popup, tagged with the _CLOSE_WO
                ' suffix; CloseWO is not called from this handler.
                m_LastActiveControlName = CType(sender, Button).Name & "_CLOSE_WO"
                '--------- Mar 16 2009 ---------
                'Aim        : Close WO and confirm ALL without picking any qty
                'Start
                If g_UserProfile.UserAccessLevel >= 50 Then
                    ' Users at access level 50 or higher get the zero-quantity confirmation as the
                    ' second choice. Below that level the second label is empty, leaving only
                    ' Required Qtys and Cancel.
                    Call g_frmOption.PopupOption(Me, CType(sender, Control), "Confirm ALL with Required Qtys", "Confirm ALL with ZERO Qtys", "Cancel")
                Else
                    Call g_frmOption.PopupOption(Me, CType(sender, Control), "Confirm ALL with Required Qtys", "", "Cancel")
                End If
                'End
                '--------- Mar 16 2009 ---------
            End If
        End If
		
	End Sub
	
	''' <summary>
	''' Sets the current sales order to backorder through rf3_pick_backorder_so, after the same
	''' client, order number and status checks that CloseSO makes. A nonzero status leaves the form
	''' unchanged. Zero clears all pages and lists and puts focus back on the SO number.
	''' </summary>
	Private Sub BackOrderSO()
		Dim iReturnCode As Integer
		Dim i_ctr As Integer
        Dim i_SODetailLinesCount As Integer
        Dim SOStatus As String
		Dim outstanding_flag As Boolean
        Dim cTextbox As TextBox
		
        If txtH_Client.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Client must be specified.", Me.Text)
            cTextbox = txtH_Client
            Call SetFocusTextbox(cTextbox, False)
            txtH_Client = cTextbox
        ElseIf txtH_SONo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Sales Order No must be specified.", Me.Text)
            cTextbox = txtH_SONo
            Call SetFocusTextbox(cTextbox, False)
            txtH_SONo = cTextbox
        ElseIf txtH_Status.Text = "PICKED" Or txtH_Status.Text = "CLOSED" Or txtH_Status.Text = "CANCELLED" Then
            Call Sound_Error()
            Call ErrorMsgBox("Sales Order is already in " & txtH_Status.Text & " status.", Me.Text)
            cTextbox = txtH_SONo
            Call SetFocusTextbox(cTextbox, False)
            txtH_SONo = cTextbox
        Else
            ' Detail lines are refetched before scanning, so the scan sees the lines as stored
            ' now. The loop stops at the first line shown as WAITING or PICKING.
            Call m_SOHeader.GetSODetailLines()
            i_SODetailLinesCount = m_SOHeader.SODetailLines.Count
            outstanding_flag = False
            For i_ctr = 0 To i_SODetailLinesCount - 1
                SOStatus = m_SOHeader.SODetailLines.Item(i_ctr).DisplayedStatus
                If SOStatus = "WAITING" Or SOStatus = "PICKING" Then
                    outstanding_flag = True
                    Exit For
                End If
            Next

            ' Negative codes have already been reported to the user inside RF3_PICK_BACKORDER_SO;
            ' positive codes return here with no message.
            iReturnCode = RF3_PICK_BACKORDER_SO()

            If iReturnCode <> 0 Then
                Exit Sub
            ElseIf iReturnCode = 0 Then
                Call Sound_OK()
                Call InfoMsgBox("Sales Order " & txtH_SONo.Text & " set to Backorder.", Me.Text)
                Call ClearHeaderPage()
                lvwD_Listview.Items.Clear()
                m_lvwD_ListviewPrivate.Items.Clear()
                Call ClearDetailPage()
                Call ClearTrxPage()
                Call SetFocusTextbox(txtH_SONo, False)
            Else
                '-do nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes the current sales order through rf3_pick_close_so after validating the header. If any
    ''' detail line is still WAITING or PICKING, the user is warned and must confirm before the
    ''' close goes ahead.
    ''' </summary>
    Private Sub CloseSO()
        Dim i_RetCode As Integer
        Dim i_ctr As Integer
        Dim i_SODetailLinesCount As Integer
        Dim SOStatus As String
        Dim outstanding_flag As Boolean
        Dim cTextbox As TextBox

        If txtH_Client.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Client must be specified.", Me.Text)
            cTextbox = txtH_Client
            Call SetFocusTextbox(cTextbox, False)
            txtH_Client = cTextbox
        ElseIf txtH_SONo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Sales Order No must be specified.", Me.Text)
            cTextbox = txtH_SONo
            Call SetFocusTextbox(cTextbox, False)
            txtH_SONo = cTextbox
        ElseIf txtH_Status.Text = "PICKED" Or txtH_Status.Text = "CLOSED" Or txtH_Status.Text = "CANCELLED" Then
            Call Sound_Error()
            Call ErrorMsgBox("Sales Order is already in " & txtH_Status.Text & " status.", Me.Text)
            cTextbox = txtH_SONo
            Call SetFocusTextbox(cTextbox, False)
            txtH_SONo = cTextbox
        Else
            ' The order is only flagged as partially picked when a line is still waiting or
            ' picking. For example, three lines shown PICKED, WAITING, PICKED set the flag at the
            ' second line and end the scan.
            Call m_SOHeader.GetSODetailLines()
            i_SODetailLinesCount = m_SOHeader.SODetailLines.Count
            outstanding_flag = False
            For i_ctr = 0 To i_SODetailLinesCount - 1
                SOStatus = m_SOHeader.SODetailLines.Item(i_ctr).DisplayedStatus
                If SOStatus = "WAITING" Or SOStatus = "PICKING" Then
                    outstanding_flag = True
                    Exit For
                End If
            Next

            If outstanding_flag = True Then
                Call Sound_Attention()
                Call WarningMsgBox("Warning! Sales Order " & txtH_SONo.Text & " is only partially picked!", "Warning!")
                ' Any answer other than Yes abandons the close with nothing sent to the database.
                If YesNoMsgBox("Do you still want to close the partially picked " & txtH_SONo.Text & " sales order?", "Close SO", 1) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            i_RetCode = RF3_PICK_CLOSE_SO()

            ' Any nonzero status, negative or positive, ends here without clearing the form, so
            ' the user can retry with the same entries.
            If i_RetCode <> 0 Then
                Exit Sub
            ElseIf i_RetCode = 0 Then
                Call Sound_OK()
                Call InfoMsgBox("Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
                Call ClearHeaderPage()
                lvwD_Listview.Items.Clear()
                m_lvwD_ListviewPrivate.Items.Clear()
                Call ClearDetailPage()
                Call ClearTrxPage()
                Call SetFocusTextbox(txtH_SONo, False)
            Else
                '-do nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes the current work order by confirming all of its pending pick tasks, using the method
    ''' held in m_ClosePick_ConfirmMethod: 0 for zero quantities, any other value for required
    ''' quantities. Serialised products block the required-quantity method.
    ''' </summary>
    Private Sub CloseWO()
        Dim i_RetCode As Integer
        Dim s_product_code As String
        Dim o_lvwD_Item As ListViewItem
        Dim cTextbox As TextBox


        If txtH_Client.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Client must be specified.", Me.Text)
            cTextbox = txtH_Client
            Call SetFocusTextbox(cTextbox, False)
            txtH_Client = cTextbox
        ElseIf txtH_WONo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Work Order No must be specified.", Me.Text)
            cTextbox = txtH_WONo
            Call SetFocusTextbox(cTextbox, False)
            txtH_WONo = cTextbox
        Else
            ' Reloads the pick order so that the private list reflects the tasks now pending; an
            ' empty list means there is nothing to confirm.
            Call RF3_PICK_GET_PICK_ORDER()
            If m_lvwD_ListviewPrivate.Items.Count = 0 Then
                Call Sound_Error()
                Call ErrorMsgBox("There are no pending pick tasks in Work Order " & txtH_WONo.Text & ".", Me.Text)
                cTextbox = txtH_WONo
                Call SetFocusTextbox(cTextbox, False)
                txtH_WONo = cTextbox
                Exit Sub
            End If
            s_product_code = ""
            ' Finds the first task whose serial flag is anything other than "N", blank included,
            ' and keeps its product code from subitem 1. For example, flags N, N, Y stop at the
            ' third row.
            For Each o_lvwD_Item In m_lvwD_ListviewPrivate.Items
                If o_lvwD_Item.SubItems(D_LV_SERIAL_NO_FLAG).Text <> "N" Then
                    s_product_code = o_lvwD_Item.SubItems(1).Text
                    Exit For
                End If
            Next

            If s_product_code <> "" Then
                ' Only method 1 is blocked for serialised products. The zero-quantity method 0
                ' goes ahead even when serialised tasks are present.
                If m_ClosePick_ConfirmMethod = 1 Then
                    Call Sound_Error()
                    Call ErrorMsgBox("Confirm ALL with Required Qtys is not allowed on Work Order " & txtH_WONo.Text & _
                    " as there is a serialised product " & s_product_code & " in the pick list.", Me.Text)
                    cTextbox = txtH_WONo
                    Call SetFocusTextbox(cTextbox, False)
                    txtH_WONo = cTextbox
                    Exit Sub
                End If
            End If

            ' Method 0 calls works_order_zero_confirm; any other value calls confirm_works_order.
            If m_ClosePick_ConfirmMethod = 0 Then
                i_RetCode = RF3_PICK_CLOSE_PICK_ORDER_ZERO_PICK()
            Else
                'Confirm ALL with Required Qtys
                i_RetCode = RF3_PICK_CLOSE_PICK_ORDER_CONFIRM_ALL()
            End If

            ' Only negative codes exit early here. A positive status matches neither branch, so
            ' the form is not cleared and no message is shown.
            If i_RetCode < 0 Then
                Exit Sub
            ElseIf i_RetCode = 0 Then
                Call Sound_OK()
                Call InfoMsgBox("Work Order " & txtH_WONo.Text & " closed.", Me.Text)
                Call ClearHeaderPage()
                lvwD_Listview.Items.Clear()
                m_lvwD_ListviewPrivate.Items.Clear()
                Call ClearDetailPage()
                Call ClearTrxPage()
                Call SetFocusTextbox(txtH_WONo, False)
            Else
                '-do nothing
            End If
        End If

    End Sub

    '--------- Mar 18 2009 ---------
    'Aim        : Close WO and confirm ALL without picking any qty
    'Start
    Private Function RF3_PICK_CLOSE_PICK_ORDER_CONFIRM_ALL()
        ' Runs confirm_works_order for the work order in the header as the current user. It has no
        ' declared return type, so under Option Strict Off it returns an Object holding the
        ' integer status, which callers convert back to Integer.
        Dim o_SQLCmd As New SqlCommand
        Dim o_SQLDataReader As SqlDataReader = Nothing
        ' -888 stays as the result when the procedure returns no rows, and the message then reads
        ' "No records found.", so an empty result is reported as an error.
        Dim i_SQLStatus As Integer = -888
        Dim s_SQLMsg As String = "No records found."

        ' TestConnection receives the command before any properties are set, and the wait cursor
        ' is shown after it and hidden once reading is finished. Both catch blocks below keep
        ' execution flowing to HideWaitCursor.
        Call TestConnection(o_SQLCmd)
        Call ShowWaitCursor()

        o_SQLCmd.CommandType = CommandType.StoredProcedure
        o_SQLCmd.CommandText = "confirm_works_order"

        o_SQLCmd.Parameters.Add(New SqlParameter("@works_order", txtH_WONo.Text))
        o_SQLCmd.Parameters.Add(New SqlParameter("@maker", g_UserProfile.UserID))
        o_SQLCmd.Parameters.Add(New SqlParameter("@rtn_msg", "Y"))

        ' A failure while executing gives -996 for SqlException and -997 for any other exception.
        ' The reader then stays Nothing, so the read step is skipped and that code is returned.
        Try
            o_SQLDataReader = o_SQLCmd.ExecuteReader
        Catch ex As SqlException
            i_SQLStatus = -996
            s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
        Catch ex As Exception
            i_SQLStatus = -997
            s_SQLMsg = ExceptionMessage("Timeout Error", ex, o_SQLCmd)
        End Try

        If o_SQLDataReader IsNot Nothing Then
            Try
                ' Only the first row is used; Exit While stops after it and the reader is closed.
                ' A failing read or CInt conversion sets -999 or -998 instead.
                While o_SQLDataReader.Read
                    i_SQLStatus = CInt(o_SQLDataReader("sqlstatus"))
                    If i_SQLStatus = 0 Then
                        s_SQLMsg = o_SQLDataReader("sqlmsg").ToString
                    Else
                        s_SQLMsg = o_SQLDataReader("sqlmsg").ToString & o_SQLDataReader("sqlmsg2").ToString
                    End If
                    Exit While
                End While
                o_SQLDataReader.Close()
            Catch ex As SqlException
                i_SQLStatus = -999
                s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
            Catch ex As Exception
                i_SQLStatus = -998
                s_SQLMsg = ExceptionMessage("Visual Basic error", ex)
            End Try
        End If

        Call HideWaitCursor()

        ' The status is assigned to the result before the error box, so callers see the same code
        ' that is shown to the user.
        RF3_PICK_CLOSE_PICK_ORDER_CONFIRM_ALL = i_SQLStatus

        ' Only negative statuses are reported here. Zero and positive values return silently and
        ' the caller decides what to do.
        If i_SQLStatus < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error : " & i_SQLStatus.ToString & vbNewLine & vbNewLine & s_SQLMsg, Me.Text)
            Exit Function
        Else
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Same flow as the required-quantity wrapper, but it calls works_order_zero_confirm, which
    ''' confirms all tasks with zero quantities. It also returns an Object holding the status, with
    ''' the same -888, -996, -997, -998 and -999 codes.
    ''' </summary>
    Private Function RF3_PICK_CLOSE_PICK_ORDER_ZERO_PICK()
        Dim o_SQLCmd As New SqlCommand
        Dim o_SQLDataReader As SqlDataReader = Nothing
        Dim i_SQLStatus As Integer = -888
        Dim s_SQLMsg As String = "No records found."

        Call TestConnection(o_SQLCmd)
        Call ShowWaitCursor()

        o_SQLCmd.CommandType = CommandType.StoredProcedure
        o_SQLCmd.CommandText = "works_order_zero_confirm"

        o_SQLCmd.Parameters.Add(New SqlParameter("@works_order", txtH_WONo.Text))
        o_SQLCmd.Parameters.Add(New SqlParameter("@maker", g_UserProfile.UserID))
        o_SQLCmd.Parameters.Add(New SqlParameter("@rtn_msg", "Y"))


        Try
            o_SQLDataReader = o_SQLCmd.ExecuteReader
        Catch ex As SqlException
            i_SQLStatus = -996
            s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
        Catch ex As Exception
            i_SQLStatus = -997
            s_SQLMsg = ExceptionMessage("Timeout Error", ex, o_SQLCmd)
        End Try

        If o_SQLDataReader IsNot Nothing Then
            Try
                While o_SQLDataReader.Read
                    i_SQLStatus = CInt(o_SQLDataReader("sqlstatus"))
                    If i_SQLStatus = 0 Then
                        s_SQLMsg = o_SQLDataReader("sqlmsg").ToString
                    Else
                        s_SQLMsg = o_SQLDataReader("sqlmsg").ToString & o_SQLDataReader("sqlmsg2").ToString
                    End If
                    Exit While
                End While
                o_SQLDataReader.Close()
            Catch ex As SqlException
                i_SQLStatus = -999
                s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
            Catch ex As Exception
                i_SQLStatus = -998
                s_SQLMsg = ExceptionMessage("Visual Basic error", ex)
            End Try
        End If

        Call HideWaitCursor()

        RF3_PICK_CLOSE_PICK_ORDER_ZERO_PICK = i_SQLStatus

        If i_SQLStatus < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error : " & i_SQLStatus.ToString & vbNewLine & vbNewLine & s_SQLMsg, Me.Text)
            Exit Function
        Else
            Exit Function
        End If

    End Function

    '--------- Mar 18 2009 ---------
    'End

    Private Function RF3_PICK_CLOSE_PICK_ORDER_obsolete() As Integer
        ' Older work order close through rf3_pick_close_pick_order, keyed by client, operator and
        ' work order number. A nonzero status reports only sqlmsg.
        Dim o_SQLCmd As New SqlCommand
        Dim o_SQLDataReader As SqlDataReader = Nothing
        Dim i_SQLStatus As Integer = -888
        Dim s_SQLMsg As String = "No records found."

        Call TestConnection(o_SQLCmd)
        Call ShowWaitCursor()

        o_SQLCmd.CommandType = CommandType.StoredProcedure
        o_SQLCmd.CommandText = "rf3_pick_close_pick_order"

        o_SQLCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        o_SQLCmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        o_SQLCmd.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))

        Try
            o_SQLDataReader = o_SQLCmd.ExecuteReader
        Catch ex As SqlException
            i_SQLStatus = -996
            s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
        Catch ex As Exception
            i_SQLStatus = -997
            s_SQLMsg = ExceptionMessage("Timeout Error", ex, o_SQLCmd)
        End Try

        If o_SQLDataReader IsNot Nothing Then
            Try
                While o_SQLDataReader.Read
                    i_SQLStatus = CInt(o_SQLDataReader("sqlstatus"))
                    s_SQLMsg = o_SQLDataReader("sqlmsg").ToString
                    Exit While
                End While
                o_SQLDataReader.Close()
            Catch ex As SqlException
                i_SQLStatus = -999
                s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
            Catch ex As Exception
                i_SQLStatus = -998
                s_SQLMsg = ExceptionMessage("Visual Basic error", ex)
            End Try
        End If

        Call HideWaitCursor()

        RF3_PICK_CLOSE_PICK_ORDER_obsolete = i_SQLStatus

        If i_SQLStatus < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error : " & i_SQLStatus.ToString & vbNewLine & vbNewLine & s_SQLMsg, Me.Text)
            Exit Function
        Else
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Sends the client, operator and SO number from the header to rf3_pick_backorder_so and
    ''' returns its first sqlstatus. The local codes are the same as in the other wrappers: -888 for
    ''' no rows, -996 and -997 for execution errors, -999 and -998 for read errors.
    ''' </summary>
    Private Function RF3_PICK_BACKORDER_SO() As Integer
        Dim o_SQLCmd As New SqlCommand
        Dim o_SQLDataReader As SqlDataReader = Nothing
        Dim i_SQLStatus As Integer = -888
        Dim s_SQLMsg As String = "No records found."

        Call TestConnection(o_SQLCmd)
        Call ShowWaitCursor()

        o_SQLCmd.CommandType = CommandType.StoredProcedure
        o_SQLCmd.CommandText = "rf3_pick_backorder_so"

        o_SQLCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        o_SQLCmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        o_SQLCmd.Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))

        Try
            o_SQLDataReader = o_SQLCmd.ExecuteReader
        Catch ex As SqlException
            i_SQLStatus = -996
            s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
        Catch ex As Exception
            i_SQLStatus = -997
            s_SQLMsg = ExceptionMessage("Timeout Error", ex, o_SQLCmd)
        End Try

        If o_SQLDataReader IsNot Nothing Then
            Try
                While o_SQLDataReader.Read
                    i_SQLStatus = CInt(o_SQLDataReader("sqlstatus"))
                    ' A single message column is read here, whatever the status; sqlmsg2 is not
                    ' used by this procedure's wrapper.
                    s_SQLMsg = o_SQLDataReader("sqlmsg").ToString
                    Exit While
                End While
                o_SQLDataReader.Close()
            Catch ex As SqlException
                i_SQLStatus = -999
                s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
            Catch ex As Exception
                i_SQLStatus = -998
                s_SQLMsg = ExceptionMessage("Visual Basic error", ex)
            End Try
        End If

        Call HideWaitCursor()

        RF3_PICK_BACKORDER_SO = i_SQLStatus

        If i_SQLStatus < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error : " & i_SQLStatus.ToString & vbNewLine & vbNewLine & s_SQLMsg, Me.Text)
            Exit Function
        Else
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Calls rf3_pick_close_so with the client, operator and SO number from the header and returns
    ''' the first row's sqlstatus. Negative codes show an error box before returning, and CloseSO
    ''' treats any nonzero code as a failed close.
    ''' </summary>
    Private Function RF3_PICK_CLOSE_SO() As Integer
        Dim o_SQLCmd As New SqlCommand
        Dim o_SQLDataReader As SqlDataReader = Nothing
        Dim i_SQLStatus As Integer = -888
        Dim s_SQLMsg As String = "No records found."

        Call TestConnection(o_SQLCmd)
        Call ShowWaitCursor()

        o_SQLCmd.CommandType = CommandType.StoredProcedure
        o_SQLCmd.CommandText = "rf3_pick_close_so"

        o_SQLCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        o_SQLCmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        o_SQLCmd.Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))

        Try
            o_SQLDataReader = o_SQLCmd.ExecuteReader
        Catch ex As SqlException
            i_SQLStatus = -996
            s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
        Catch ex As Exception
            i_SQLStatus = -997
            s_SQLMsg = ExceptionMessage("Timeout Error", ex, o_SQLCmd)
        End Try

        If o_SQLDataReader IsNot Nothing Then
            Try
                While o_SQLDataReader.Read
                    i_SQLStatus = CInt(o_SQLDataReader("sqlstatus"))
                    s_SQLMsg = o_SQLDataReader("sqlmsg").ToString
                    Exit While
                End While
                o_SQLDataReader.Close()
            Catch ex As SqlException
                i_SQLStatus = -999
                s_SQLMsg = ExceptionMessage("SQL Exception", ex, o_SQLCmd)
            Catch ex As Exception
                i_SQLStatus = -998
                s_SQLMsg = ExceptionMessage("Visual Basic error", ex)
            End Try
        End If

        Call HideWaitCursor()

        ' The integer result is set before the message, so a caller receives for example -996
        ' after the user has already seen "Error : -996" and the exception text.
        RF3_PICK_CLOSE_SO = i_SQLStatus

        If i_SQLStatus < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error : " & i_SQLStatus.ToString & vbNewLine & vbNewLine & s_SQLMsg, Me.Text)
            Exit Function
        Else
            Exit Function
        End If

    End Function

End Class
