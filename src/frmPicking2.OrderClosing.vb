' Handles the picking form's page navigation, its header and order item events, closing or
' backordering a sales order or work order, and assigning pack pallet numbers. Button and list
' events check the header text boxes, then call stored procedure wrappers that return the status
' from the first result row. A negative status means failure, and the wrapper has already shown it
' to the user. On success the callers clear the header, both order item lists and the detail and
' transaction pages, so the next order starts empty. Shared form state includes the current and
' previous tab indexes, m_LastActiveControlName for popups, the hidden full item list
' m_lvwD_ListviewPrivate kept in step with lvwOI_Listview, and m_CurrentPalletNo.
Imports System.Data.SqlClient

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Result of the checks that return a code; the failures are the negative codes.
    ''' </summary>
    Private Enum m_eFuncError As Integer
        NO_ERROR = 0
    End Enum

#Region "Tabpage SwitchTabPage codes"
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The user's click has already changed SelectedIndex, so False tells SwitchTabPage not to
        ' set it again and leaves m_PreviousTabControlPage as it was.
        SwitchTabPage(TabControl1.SelectedIndex, False)
    End Sub

    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        ' This function builds the menu according to the tab page displayed:
        ' "<- Prev" and "Next ->" step through the pages.

        ' Pages after Undo are not used: revert back to the previous tab page.
        If InTargetTabPage > TAB_UNDO Then
            ' Changing SelectedIndex raises SelectedIndexChanged, which runs SwitchTabPage again
            ' for the restored page and rebuilds the menu for it. The function value is never
            ' assigned, so every caller receives 0.
            TabControl1.SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage
            Exit Function
        End If

        MenuItem1.Text = ML_Text("<- Prev")
        MenuItem2.Text = ML_Text("Next ->")
        ' Prev is off only on the header page and Next is off only on Undo; on TAB_HEADER, for
        ' example, only Next is active.
        MenuItem1.Enabled = (InTargetTabPage > TAB_HEADER)
        MenuItem2.Enabled = (InTargetTabPage < TAB_UNDO)

        ' The transaction pages remember which one the lines are picked on.
        Select Case InTargetTabPage
            Case TAB_TRX_QTY, TAB_TRX_SKU, TAB_TRX_SERIAL, TAB_TRX_ITEM_SERIAL, TAB_TRX_CARTON
                ' Non-transaction pages leave m_SelectedTrxTab as it was, so it keeps the last
                ' transaction page the user visited.
                m_SelectedTrxTab = InTargetTabPage
        End Select

        If InSetSelectedIndexFlag Then
            ' Only caller-driven switches record the page being left as the previous page. Setting
            ' SelectedIndex below raises SelectedIndexChanged, which re-enters with the flag False
            ' and so does not overwrite that record.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If

        ' This reads the control instead of InTargetTabPage, so it holds the page actually shown
        ' after any nested event.
        m_CurrentTabControlPage = TabControl1.SelectedIndex

    End Function

    ''' <summary>
    ''' Step forward one page by index. Undo is the last page.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' For example, from page 2 this calls SwitchTabPage(3, True); on Undo the click does
        ' nothing.
        If TabControl1.SelectedIndex < TAB_UNDO Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabControl1.SelectedIndex + 1, True)
        End If
    End Sub
#End Region

#Region "Header and order items"
    Private Sub btnH_Get_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Get.Click
        GetRecord()
    End Sub

    Private Sub btnH_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Clear.Click
        ClearAll()
        ' After the reset, focus goes to the order number box of whichever picking mode is active.
        If rbH_PickBySO.Checked Then
            SetFocusTextbox(txtH_SONo, False)
        Else
            SetFocusTextbox(txtH_WONo, False)
        End If
    End Sub

    Private Sub btnOI_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOI_Refresh.Click
        RefreshDetailPage()
    End Sub

    ''' <summary>
    ''' Picking by SO uses the SO number, picking by WO the pick order number; the other one is
    ''' cleared and locked.
    ''' </summary>
    Private Sub rbH_PickBySO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbH_PickBySO.CheckedChanged, rbH_PickByWO.CheckedChanged
        ' Both radio buttons raise this handler, so one change of mode usually runs it twice, each
        ' time applying the state from rbH_PickBySO. The disabled box is emptied so no number from
        ' the other mode stays behind.
        If rbH_PickBySO.Checked Then
            txtH_SONo.Enabled = True
            btnH_SONo.Enabled = True
            txtH_WONo.Enabled = False
            txtH_WONo.Text = ""
            btnH_WONo.Enabled = False
        Else
            txtH_SONo.Enabled = False
            txtH_SONo.Text = ""
            btnH_SONo.Enabled = False
            txtH_WONo.Enabled = True
            btnH_WONo.Enabled = True
        End If

        'Remember last mode...
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PICK_BY_SO_MODE", CStr(IIf(rbH_PickBySO.Checked, "TRUE", "FALSE")))
    End Sub

    ''' <summary>
    ''' Shows the chosen order item (its pages and Item Details) and proposes it to Select
    ''' (activating the row), which takes it from m_PickLinePrivate as the current pick line; the
    ''' row is found in the full list by its task/activity (or SO line) number.
    ''' </summary>
    Private Sub lvwOI_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwOI_Listview.SelectedIndexChanged
        ' Clearing the selection also raises this event; with nothing selected there is no key to
        ' look up.
        If lvwOI_Listview.SelectedIndices.Count = 0 Then Exit Sub

        ' The key comes from the first selected row and must equal the hidden full list's text
        ' exactly; the first matching row wins.
        Dim sKey As String = lvwOI_Listview.Items(lvwOI_Listview.SelectedIndices(0)).SubItems(D_LV_TASK_ACTIVITY_NO).Text
        For i As Integer = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
            If m_lvwD_ListviewPrivate.Items(i).SubItems(D_LV_TASK_ACTIVITY_NO).Text = sKey Then
                ' GetPickLineByPointer leaves row i in m_PickLine. It is moved to
                ' m_PickLinePrivate, and m_PickLine is reset to a fresh object so the shared field
                ' does not keep this line.
                GetPickLineByPointer(i)
                m_PickLinePrivate = m_PickLine
                m_PickLine = New clsPickLine
                ' The item lookup uses the header client and this line's item number before the
                ' Item Details list is filled.
                m_PickLinePrivateItemInfo.Client = txtH_Client.Text
                m_PickLinePrivateItemInfo.ItemNo = m_PickLinePrivate.ItemNo
                Populate_lvwID_Listview()
                Exit For
            End If
        Next
    End Sub

    Private Sub cboTQ_PackPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTQ_PackPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' ProcessText2 runs before the blank check, so an Enter that leaves the box empty
            ' keeps the last packed pallet and the focus where they are.
            ProcessText2(cboTQ_PackPalletNo)
            If cboTQ_PackPalletNo.Text = "" Then Exit Sub
            m_LastPackedPallet = cboTQ_PackPalletNo.Text
            SetFocusTextbox(txtTQ_ItemNo, False)
        End If
    End Sub
#End Region


    Private Sub ClearAll()
        ' Beyond the pages, this also empties the pallet choices and forgets which pack pallets
        ' were printed.
        ClearHeaderPage()
        ClearDetailPage()

        ' The visible order item list and m_lvwD_ListviewPrivate are always cleared
        ' together, so they stay in step.
        lvwOI_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()

        ClearTrxPage()

        cboTQ_PackPalletNo.Items.Clear()
        cboTQ_PackPalletNo.Text = ""

        ClearUndoPage()

        m_PackPalletPrintedList.Clear()
    End Sub

    Private Sub ClearUndoPage()
        txtU_PackPalletNo.Text = ""
        txtU_CartonNo.Text = ""
        txtU_CartonQty.Text = ""

    End Sub

    Private Sub RefreshDetailPage()
        ' Details are reloaded according to the picking mode. In SO mode, one client customisation
        ' code selects its own detail procedure.
        ClearDetailPage()
        If rbH_PickBySO.Checked Then
            If m_ClientInfo.CustomisationCode = "BELDAVIK" Then
                RF3_PICK_GET_SO_DETAIL_beldavik()
            Else
                RF3_PICK_GET_SO_DETAIL()
            End If
        Else
            RF3_PICK_GET_PICK_ORDER()
        End If
    End Sub

#Region "Close SO"


    Private Sub btnH_CloseWO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_ClosePick.Click

        ' In WO mode there is no backorder choice; the work order goes straight to CloseWO.
        If rbH_PickBySO.Checked = True Then

            ' VB's Or evaluates both sides, so m_SOHeader must be set even when the client flag
            ' alone is "Y". The option popup is shown and the click ends here;
            ' m_LastActiveControlName records which button raised it.
            If m_ClientInfo.BackOrderFlag = "Y" Or m_SOHeader.BackOrderFlag = "Y" Then
                m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

                g_frmOption.PopupOption(Me, CType(sender, System.Windows.Forms.Control), "Close Now/Resume Later", "Close Sales Order", "Cancel")

                Exit Sub
            Else
                CloseSO()
            End If
        Else
            CloseWO()
        End If

    End Sub

#Region "BackOrder Sales Order"

    ''' <summary>
    ''' Runs the same three header checks as CloseSO, then asks the server to backorder the order.
    ''' No confirmation is asked about partially picked lines.
    ''' </summary>
    Private Sub BackOrderSO()
        Dim li_ret As Integer
        Dim lstr_showstatus As String
        Dim i As Integer
        Dim li_count As Integer
        Dim lb_found As Boolean

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        If txtH_SONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Sales Order No must be specified.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Exit Sub
        End If

        ' These are exact text matches against the status box, so only these upper-case values
        ' block the action.
        If txtH_Status.Text = "PICKED" Or txtH_Status.Text = "CLOSED" Or txtH_Status.Text = "CANCELLED" Then
            Sound_Error()
            ErrorMsgBox("Sales Order is already in " & txtH_Status.Text & " status.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Exit Sub
        End If


        ' The detail lines are reloaded from the header object before their statuses are scanned.
        m_SOHeader.GetSODetailLines()

        li_count = m_SOHeader.SODetailLines.Count

        lb_found = False
        For i = 0 To li_count - 1
            lstr_showstatus = m_SOHeader.SODetailLines.Item(i).DisplayedStatus
            If lstr_showstatus = "WAITING" Or lstr_showstatus = "PICKING" Then
                lb_found = True
                Exit For
            End If
        Next

        li_ret = RF3_PICK_BACKORDER_SO()

        ' Negative codes were already reported by the wrapper; a positive code also stops here,
        ' but without any message.
        If li_ret <> 0 Then
            Exit Sub
        End If

        If li_ret = 0 Then
            Sound_OK()
            InfoMsgBox("Sales Order " & txtH_SONo.Text & " set to Backorder.", Me.Text)
            ' Only the header, order item, detail and transaction pages are reset here; the pallet
            ' choices and the Undo page keep their values.
            ClearHeaderPage()
            lvwOI_Listview.Items.Clear()
            m_lvwD_ListviewPrivate.Items.Clear()

            ClearDetailPage()
            ClearTrxPage()
            SetFocusTextbox(txtH_SONo, False)
        Else
        End If

    End Sub
#End Region

#Region "Close SO "

    ''' <summary>
    ''' Checks the client, the SO number and the status, warns if any line is still unpicked, then
    ''' closes the order on the server and resets the pages.
    ''' </summary>
    Private Sub CloseSO()
        Dim li_ret As Integer
        Dim lstr_showstatus As String
        Dim i As Integer
        Dim li_count As Integer
        Dim lb_found As Boolean

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        If txtH_SONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Sales Order No must be specified.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Exit Sub
        End If

        If txtH_Status.Text = "PICKED" Or txtH_Status.Text = "CLOSED" Or txtH_Status.Text = "CANCELLED" Then
            Sound_Error()
            ErrorMsgBox("Sales Order is already in " & txtH_Status.Text & " status.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Exit Sub
        End If


        m_SOHeader.GetSODetailLines()

        li_count = m_SOHeader.SODetailLines.Count

        lb_found = False
        ' The scan stops at the first WAITING or PICKING line; for lines PICKED then PICKING, it
        ' sets the flag at index 1.
        For i = 0 To li_count - 1
            lstr_showstatus = m_SOHeader.SODetailLines.Item(i).DisplayedStatus
            If lstr_showstatus = "WAITING" Or lstr_showstatus = "PICKING" Then
                lb_found = True
                Exit For
            End If
        Next

        ' Any answer other than Yes abandons the close before the server is called.
        If lb_found Then
            Sound_Attention()
            WarningMsgBox("Warning! Sales Order " & txtH_SONo.Text & " is only partially picked!", "Warning!")
            If YesNoMsgBox("Do you still want to close the partially picked " & txtH_SONo.Text & " sales order?", "Close SO") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        li_ret = RF3_PICK_CLOSE_SO()

        If li_ret <> 0 Then
            Exit Sub
        End If

        If li_ret = 0 Then
            Sound_OK()
            InfoMsgBox("Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
            ClearHeaderPage()
            lvwOI_Listview.Items.Clear()
            m_lvwD_ListviewPrivate.Items.Clear()

            ClearDetailPage()
            ClearTrxPage()
            SetFocusTextbox(txtH_SONo, False)
        Else
        End If
    End Sub
#End Region

#Region "Close WO"

    ''' <summary>
    ''' Only the client and the WO number are checked here; whether the work order may close is
    ''' decided by the server status.
    ''' </summary>
    Private Sub CloseWO()
        Dim li_ret As Integer



        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        If txtH_WONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Work Order No must be specified.", Me.Text)
            SetFocusTextbox(txtH_WONo, False)
            Exit Sub
        End If

        li_ret = RF3_PICK_CLOSE_PICK_ORDER()

        ' A status of -1 has already appeared as an error message, since it is below zero. The
        ' user may then force the close through the uncompleted-order procedure. Answering No
        ' leaves li_ret at -1, so nothing is cleared.
        If li_ret = -1 Then
            Sound_Attention()
            If YesNoMsgBox("Do you still want to close the uncompleted " & txtH_WONo.Text & " work order?", "Close WO") = MsgBoxResult.Yes Then
                li_ret = RF3_PICK_CLOSE_UNCOMPLETED_PICK_ORDER()
            End If
        End If

        ' A 0 from either the normal close or the forced close resets the pages.
        If li_ret = 0 Then
            Sound_OK()
            InfoMsgBox("Work Order " & txtH_WONo.Text & " closed.", Me.Text)
            ClearHeaderPage()
            lvwOI_Listview.Items.Clear()
            m_lvwD_ListviewPrivate.Items.Clear()

            ClearDetailPage()
            ClearTrxPage()
            SetFocusTextbox(txtH_WONo, False)
        Else
        End If

    End Sub

    ''' <summary>
    ''' Returns the sqlstatus of the first row of rf3_pick_close_pick_order. It returns -888 when no
    ''' row comes back, -999 on a SqlException and -998 on any other exception. A negative result is
    ''' also shown in an error box with the matching message, and zero or positive is returned
    ''' silently.
    ''' </summary>
    Private Function RF3_PICK_CLOSE_PICK_ORDER() As Integer
        Dim lo_connection As New SqlClient.SqlCommand

        Dim lo_datareader As SqlClient.SqlDataReader = Nothing

        Dim li_sqlstatus As Integer
        Dim lstr_errmsg As String

        TestConnection(lo_connection)

        ShowWaitCursor()

        lo_connection.CommandType = CommandType.StoredProcedure
        lo_connection.CommandText = "rf3_pick_close_pick_order"

        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@wo_no", txtH_WONo.Text))

        ' These defaults remain if the reader returns no rows, which produces the "No records
        ' found." error.
        li_sqlstatus = -888
        lstr_errmsg = "No records found."

        Try
            lo_datareader = lo_connection.ExecuteReader()

            While lo_datareader.Read()
                ' A DBNull or missing sqlstatus column throws inside the Try, so it comes back as
                ' -998.
                li_sqlstatus = CType(lo_datareader.Item("sqlstatus"), Integer)
                lstr_errmsg = lo_datareader.Item("sqlmsg").ToString()
                ' Only the first row is read; any later rows are ignored.
                Exit While
            End While

            lo_datareader.Close()

        Catch sql_err As SqlException
            li_sqlstatus = -999
            lstr_errmsg = ExceptionMessage("SQL Server error", sql_err)
        Catch ex As Exception
            li_sqlstatus = -998
            lstr_errmsg = ExceptionMessage("Visual Basic error", ex)
        End Try

        ' The cursor is restored after the Try block, so it is hidden whether or not an exception
        ' was caught.
        HideWaitCursor()

        If li_sqlstatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & li_sqlstatus.ToString() & vbCrLf & vbCrLf & lstr_errmsg, Me.Text)
            Return li_sqlstatus
        Else
            Return li_sqlstatus
        End If
    End Function

#End Region

    ''' <summary>
    ''' Follows the same status contract as RF3_PICK_CLOSE_PICK_ORDER, but calls
    ''' rf3_pick_backorder_so with the client, the operator and the SO number.
    ''' </summary>
    Private Function RF3_PICK_BACKORDER_SO() As Integer
        Dim lo_connection As New SqlClient.SqlCommand

        Dim lo_datareader As SqlClient.SqlDataReader = Nothing

        Dim li_sqlstatus As Integer
        Dim lstr_errmsg As String

        TestConnection(lo_connection)

        ShowWaitCursor()

        lo_connection.CommandType = CommandType.StoredProcedure
        lo_connection.CommandText = "rf3_pick_backorder_so"

        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@so_no", txtH_SONo.Text))

        li_sqlstatus = -888
        lstr_errmsg = "No records found."

        Try
            lo_datareader = lo_connection.ExecuteReader()

            While lo_datareader.Read()
                li_sqlstatus = CType(lo_datareader.Item("sqlstatus"), Integer)
                lstr_errmsg = lo_datareader.Item("sqlmsg").ToString()
                Exit While
            End While

            lo_datareader.Close()

        Catch sql_err As SqlException
            li_sqlstatus = -999
            lstr_errmsg = ExceptionMessage("SQL Server error", sql_err)
        Catch ex As Exception
            li_sqlstatus = -998
            lstr_errmsg = ExceptionMessage("Visual Basic error", ex)
        End Try

        HideWaitCursor()

        If li_sqlstatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & li_sqlstatus.ToString() & vbCrLf & vbCrLf & lstr_errmsg, Me.Text)
            Return li_sqlstatus
        Else
            Return li_sqlstatus
        End If
    End Function

    ''' <summary>
    ''' Follows the same status contract, calling rf3_pick_close_so with the client, the operator
    ''' and the SO number.
    ''' </summary>
    Private Function RF3_PICK_CLOSE_SO() As Integer
        Dim lo_connection As New SqlClient.SqlCommand

        Dim lo_datareader As SqlClient.SqlDataReader = Nothing

        Dim li_sqlstatus As Integer
        Dim lstr_errmsg As String

        TestConnection(lo_connection)

        ShowWaitCursor()

        lo_connection.CommandType = CommandType.StoredProcedure
        lo_connection.CommandText = "rf3_pick_close_so"

        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@so_no", txtH_SONo.Text))

        li_sqlstatus = -888
        lstr_errmsg = "No records found."

        Try
            lo_datareader = lo_connection.ExecuteReader()

            While lo_datareader.Read()
                li_sqlstatus = CType(lo_datareader.Item("sqlstatus"), Integer)
                lstr_errmsg = lo_datareader.Item("sqlmsg").ToString()
                Exit While
            End While

            lo_datareader.Close()

        Catch sql_err As SqlException
            li_sqlstatus = -999
            lstr_errmsg = ExceptionMessage("SQL Server error", sql_err)
        Catch ex As Exception
            li_sqlstatus = -998
            lstr_errmsg = ExceptionMessage("Visual Basic error", ex)
        End Try

        HideWaitCursor()

        If li_sqlstatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & li_sqlstatus.ToString() & vbCrLf & vbCrLf & lstr_errmsg, Me.Text)
            Return li_sqlstatus
        Else
            Return li_sqlstatus
        End If
    End Function

    ''' <summary>
    ''' Follows the same status contract. CloseWO calls it only after the normal close returned -1
    ''' and the user confirmed.
    ''' </summary>
    Private Function RF3_PICK_CLOSE_UNCOMPLETED_PICK_ORDER() As Integer
        Dim lo_connection As New SqlClient.SqlCommand

        Dim lo_datareader As SqlClient.SqlDataReader = Nothing

        Dim li_sqlstatus As Integer
        Dim lstr_errmsg As String

        TestConnection(lo_connection)

        ShowWaitCursor()

        lo_connection.CommandType = CommandType.StoredProcedure
        lo_connection.CommandText = "rf3_pick_close_uncompleted_pick_order"

        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        lo_connection.Parameters.Add(New SqlClient.SqlParameter("@wo_no", txtH_WONo.Text))

        li_sqlstatus = -888
        lstr_errmsg = "No records found."

        Try
            lo_datareader = lo_connection.ExecuteReader()

            While lo_datareader.Read()
                li_sqlstatus = CType(lo_datareader.Item("sqlstatus"), Integer)
                lstr_errmsg = lo_datareader.Item("sqlmsg").ToString()
                Exit While
            End While

            lo_datareader.Close()

        Catch sql_err As SqlException
            li_sqlstatus = -999
            lstr_errmsg = ExceptionMessage("SQL Server error", sql_err)
        Catch ex As Exception
            li_sqlstatus = -998
            lstr_errmsg = ExceptionMessage("Visual Basic error", ex)
        End Try

        HideWaitCursor()

        If li_sqlstatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & li_sqlstatus.ToString() & vbCrLf & vbCrLf & lstr_errmsg, Me.Text)
            Return li_sqlstatus
        Else
            Return li_sqlstatus
        End If
    End Function

#End Region

#Region "Transfer Pallet to Pallet"

    Private Sub btnTHB_ViewPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_ViewPallet.Click, btnTSK_ViewPallet.Click, btnTIS_ViewPallet.Click


        ' The name is stored before validation, so it changes even when the pallet number turns
        ' out to be blank.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        ' The name is stored before validation. A blank pallet number stops each branch; otherwise
        ' the pallet item popup opens for that tab.
        Select Case m_LastActiveControlName
            Case "btnTIS_ViewPallet"
                If cboTIS_PackPalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTIS_PackPalletNo.Focus()
                    Exit Sub
                Else
                    ' The popup is given that tab's item number box as its target control.
                    g_frmPopup.PopupPackPalletItemStandard(Me, CType(txtTIS_ItemNo, System.Windows.Forms.TextBox), txtH_Client.Text, cboTIS_PackPalletNo.Text)
                End If

            Case "btnTSK_ViewPallet"
                If cboTSK_PackPalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTSK_PackPalletNo.Focus()
                    Exit Sub
                Else
                    g_frmPopup.PopupPackPalletItemStandard(Me, txtTSK_ItemNo, txtH_Client.Text, cboTSK_PackPalletNo.Text)
                End If

            Case "btnTQ_ViewPallet"
                If cboTQ_PackPalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTQ_PackPalletNo.Focus()
                    Exit Sub
                Else
                    g_frmPopup.PopupPackPalletItemStandard(Me, txtTQ_ItemNo, txtH_Client.Text, cboTQ_PackPalletNo.Text)
                End If
        End Select

    End Sub

    Private Sub btnTHB_NewPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_NewPallet.Click, btnTSK_NewPallet.Click, btnTIS_NewPallet.Click
        NewPackPalletNo(sender)
    End Sub

    ''' <summary>
    ''' The sender must be a Button; any other object fails the cast below with
    ''' InvalidCastException.
    ''' </summary>
    Private Sub NewPackPalletNo(ByRef sender As Object)

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Pallet No")
            'default the current tabcontrol back to client page
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TAB_HEADER)
            txtH_Client.Focus()
            Exit Sub
        End If

        ' The new number is kept in m_CurrentPalletNo for every caller.
        m_CurrentPalletNo = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")

        Select Case CType(sender, System.Windows.Forms.Button).Name
            Case "btnTQ_NewPallet"
                ' The quantity tab only receives the number; its focus is left unchanged.
                cboTQ_PackPalletNo.Text = m_CurrentPalletNo

            Case "btnTIS_NewPallet"
                cboTIS_PackPalletNo.Text = m_CurrentPalletNo
                ' Focus goes to the first empty field: location, then source pallet. If both are
                ' filled, it goes to item entry when the panel is enabled, otherwise back to the
                ' pallet number. For example, a filled location and an empty pallet focus the
                ' pallet box.
                If txtTIS_Location.Text = "" Then
                    SetFocusTextBox(txtTIS_Location, False)
                ElseIf txtTIS_PalletNo.Text = "" Then
                    SetFocusTextBox(txtTIS_PalletNo, False)
                ElseIf Panel_TIS.Enabled = True Then
                    SetFocusTextBox(txtTIS_ItemNo, False)
                Else
                    SetFocusTextBox(txtTIS_PalletNo, False)
                End If

            Case "btnTSK_NewPallet"
                cboTSK_PackPalletNo.Text = m_CurrentPalletNo
                If txtTSK_Location.Text = "" Then
                    SetFocusTextBox(txtTSK_Location, False)
                ElseIf txtTSK_PalletNo.Text = "" Then
                    SetFocusTextBox(txtTSK_PalletNo, False)
                ElseIf Panel_TSK.Enabled = True Then
                    SetFocusTextBox(txtTSK_SkuNo, False)
                Else
                    SetFocusTextBox(txtTSK_PalletNo, False)
                End If

            Case Else

        End Select

    End Sub


#End Region



    ''' <summary>
    ''' Tests whether row InPtr of the full list matches the scan; an invalid InPtr throws. With no
    ''' SKU, only the item number is compared with InItemNo. With a SKU, InSkuNo itself is not
    ''' compared; the row's item must equal m_SkuInfo.ItemNo.
    ''' </summary>
    Private Function MatchLvwDSkuItem(ByVal InPtr As Integer, ByVal InItemNo As String, _
                                       ByVal InSkuNo As String) As Boolean
        Dim TestLviStkItem As ListViewItem

        TestLviStkItem = m_lvwD_ListviewPrivate.Items(InPtr)

        If InSkuNo = "" Then
            If TestLviStkItem.SubItems(D_LV_ITEM_NO).Text <> InItemNo Then
                Return False
            Else
                Return True
            End If
        Else
            If TestLviStkItem.SubItems(D_LV_ITEM_NO).Text <> m_SkuInfo.ItemNo Then
                Return False
            Else
                ' Size, then color, then class are each compared only when the product flag is "Y"
                ' and the row value is not blank. For example, with the size flag on, a blank row
                ' size is ignored, while row "M" against SKU "L" gives False.
                If m_ProductInfo.ItemSizeFlag = "Y" And _
                    TestLviStkItem.SubItems(D_LV_ITEM_SIZE).Text <> "" And _
                    TestLviStkItem.SubItems(D_LV_ITEM_SIZE).Text <> m_SkuInfo.ItemSize Then
                    Return False
                Else
                    If m_ProductInfo.ItemColorFlag = "Y" And _
                        TestLviStkItem.SubItems(D_LV_ITEM_COLOR).Text <> "" And _
                        TestLviStkItem.SubItems(D_LV_ITEM_COLOR).Text <> m_SkuInfo.ItemColor Then
                        Return False
                    Else
                        If m_ProductInfo.ItemClassFlag = "Y" And _
                            TestLviStkItem.SubItems(D_LV_ITEM_CLASS).Text <> "" And _
                            TestLviStkItem.SubItems(D_LV_ITEM_CLASS).Text <> m_SkuInfo.ItemClass Then
                            Return False
                        Else
                            Return True
                        End If
                    End If
                End If
            End If
        End If

    End Function

    Private Sub btnH_SONo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_SONo.Click
        ' The name is saved before the open-SO lookup opens for the header client, and the chosen
        ' number is written into txtH_SONo.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenSOs(Me, txtH_SONo, txtH_Client.Text, "", False)
    End Sub

End Class
