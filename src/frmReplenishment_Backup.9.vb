Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary.UserProfile
Imports WMS_RF3_ClassLibrary.SalesOrderHdr
Imports WMS_RF3_ClassLibrary.SalesOrderDetail
Imports WMS_RF3_ClassLibrary.ClientInfo

Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Tabpage SwitchTabPage codes"
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        SwitchTabPage(CType(TabControl1, TabControl).SelectedIndex, False)

    End Sub

    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        'SwitchTabPage to tab page.

        If InTargetTabPage <= 3 Then

            Select Case InTargetTabPage
                Case 0
                    MenuItem1.Text = ""
                    MenuItem2.Text = ""
                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = False

                Case 1, 2
                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ""
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = False

                Case 11 'TQ Pack Pallet
                    m_SelectedTrxTab = 11

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True
                    If cboTQ_PackPalletNo.Text = "" Then cboTQ_PackPalletNo.Focus()

                Case 15 'TQ Return Pallet
                    m_SelectedTrxTab = 15

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 13 'TQ Transfer By Sku
                    m_SelectedTrxTab = 13

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 12 'TQ Transfer By Pallet
                    m_SelectedTrxTab = 12

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 14
                    m_SelectedTrxTab = 12

                    MenuItem1.Text = ML_Text("Header")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 3, 4, 5, 6 'Pending Pick
                    MenuItem1.Text = ML_Text("Header")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 7, 8 'Task
                    MenuItem1.Text = ML_Text("Header")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 9 'Locker
                    MenuItem1.Text = ML_Text("Header")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 10 'Undo
                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 17 'Acknowledgement
                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True
            End Select

            ' The SelectedIndexChanged handler passes False because the control has already moved.
            ' In that case the previous page is not overwritten, so it still holds the page from
            ' before the last programmatic switch.
            If InSetSelectedIndexFlag = True Then
                m_PreviousTabControlPage = m_CurrentTabControlPage  'Get the previous tab page
                ' This assignment raises SelectedIndexChanged. The nested call sets the menu items
                ' again and stores the current page before this call reaches the read-back below.
                CType(TabControl1, TabControl).SelectedIndex = InTargetTabPage
            End If

            ' The current page is read back from the control rather than taken from
            ' InTargetTabPage. That keeps it equal to what the control actually shows.
            m_CurrentTabControlPage = CType(TabControl1, TabControl).SelectedIndex   'Get the current tab page
        Else
            ' Any target above 3 sends the tab control back to the previous page. Setting
            ' SelectedIndex here raises SelectedIndexChanged again, which re-enters this function
            ' with that previous index and flag False.
            CType(TabControl1, TabControl).SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage

        End If
    End Function

#End Region

    Private Sub btnH_Get_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Get.Click
        GetRecord()
    End Sub

    Private Sub btnH_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Clear.Click
        ClearAll()
        ' Focus goes to the work order number whichever pick mode is selected.
        SetFocusTextbox(txtH_WONo, False)

    End Sub

    Private Sub ClearAll()
        ClearHeaderPage()
        ClearDetailPage()

        ' In this file the visible list view and m_lvwD_ListviewPrivate are always cleared
        ' together, so they stay in step.
        lvwD_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()

        ClearTrxPage()

        cboTQ_PackPalletNo.Items.Clear()
        cboTQ_PackPalletNo.Text = ""

        ClearUndoPage()

        ' Clearing the printed list means pallets printed before the clear are no longer
        ' remembered.
        m_PackPalletPrintedList.Clear()
    End Sub

    Private Sub ClearUndoPage()
        txtU_PackPalletNo.Text = ""
        txtU_CartonNo.Text = ""
        txtU_CartonQty.Text = ""

    End Sub

#Region "Close SO"


    Private Sub btnH_CloseWO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_ClosePick.Click

        If rbH_PickBySO.Checked = True Then

            ' Either flag equal to "Y" routes the choice through the option popup. This routine
            ' closes nothing on that path. The sender's name is kept in m_LastActiveControlName
            ' before the popup opens.
            If m_ClientInfo.BackOrderFlag = "Y" Or m_SOHeader.BackOrderFlag = "Y" Then
                m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

                g_frmOption.PopupOption(Me, CType(sender, System.Windows.Forms.Control), "Close Now/Resume Later", "Close Sales Order", "Cancel")

                Exit Sub
            Else
                ' The sales order is closed directly only when neither the client nor the header
                ' allows back orders.
                CloseSO()
            End If
        Else
            ' Any mode other than pick by sales order is handled as a work order close.
            CloseWO()
        End If

    End Sub

#Region "BackOrder Sales Order"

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

        If txtH_Status.Text = "PICKED" Or txtH_Status.Text = "CLOSED" Or txtH_Status.Text = "CANCELLED" Then
            Sound_Error()
            ErrorMsgBox("Sales Order is already in " & txtH_Status.Text & " status.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Exit Sub
        End If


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

        ' Unlike closing, back ordering asks for no confirmation, even when lines are still
        ' waiting or picking.
        li_ret = RF3_PICK_BACKORDER_SO()

        ' A positive nonzero status leaves quietly, keeping the entered order on screen. Negative
        ' statuses have already been reported by the wrapper.
        If li_ret <> 0 Then
            Exit Sub
        End If

        If li_ret = 0 Then
            Sound_OK()
            InfoMsgBox("Sales Order " & txtH_SONo.Text & " set to Backorder.", Me.Text)
            ClearHeaderPage()
            lvwD_Listview.Items.Clear()
            m_lvwD_ListviewPrivate.Items.Clear()

            ClearDetailPage()
            ClearTrxPage()
            SetFocusTextbox(txtH_SONo, False)
        Else
        End If

    End Sub
#End Region

#Region "Close SO "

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

        ' The check compares the displayed header status text exactly, in upper case, so it only
        ' applies once a record has been loaded into the header.
        If txtH_Status.Text = "PICKED" Or txtH_Status.Text = "CLOSED" Or txtH_Status.Text = "CANCELLED" Then
            Sound_Error()
            ErrorMsgBox("Sales Order is already in " & txtH_Status.Text & " status.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Exit Sub
        End If


        m_SOHeader.GetSODetailLines()

        li_count = m_SOHeader.SODetailLines.Count

        lb_found = False
        ' The scan stops at the first line shown as WAITING or PICKING. With no detail lines,
        ' nothing is found and no warning appears.
        For i = 0 To li_count - 1
            lstr_showstatus = m_SOHeader.SODetailLines.Item(i).DisplayedStatus
            If lstr_showstatus = "WAITING" Or lstr_showstatus = "PICKING" Then
                lb_found = True
                Exit For
            End If
        Next

        ' A partly picked order needs two steps: a warning, then a Yes/No prompt. Any answer other
        ' than Yes leaves before the procedure is called.
        If lb_found Then
            Sound_Attention()
            WarningMsgBox("Warning! Sales Order " & txtH_SONo.Text & " is only partially picked!", "Warning!")
            If YesNoMsgBox("Do you still want to close the partially picked " & txtH_SONo.Text & " sales order?", "Close SO") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        li_ret = RF3_PICK_CLOSE_SO()

        ' A positive nonzero status also ends here. No message is shown and the pages are not
        ' cleared.
        If li_ret <> 0 Then
            Exit Sub
        End If

        If li_ret = 0 Then
            Sound_OK()
            InfoMsgBox("Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
            ClearHeaderPage()
            lvwD_Listview.Items.Clear()
            m_lvwD_ListviewPrivate.Items.Clear()

            ClearDetailPage()
            ClearTrxPage()
            SetFocusTextbox(txtH_SONo, False)
        Else
        End If
    End Sub
#End Region

#Region "Close WO"

    Private Sub CloseWO()
        Dim li_ret As Integer



        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        ' Work orders get no client-side status check. The procedure's status decides whether the
        ' order can close.
        If txtH_WONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Work Order No must be specified.", Me.Text)
            SetFocusTextbox(txtH_WONo, False)
            Exit Sub
        End If

        li_ret = RF3_PICK_CLOSE_PICK_ORDER()

        ' Minus one means the work order is uncompleted. The wrapper has already shown an error
        ' box for it, because it reports every negative status, so the operator sees that box
        ' before this prompt.
        If li_ret = -1 Then
            Sound_Attention()
            ' If the operator answers No, li_ret stays at minus one and the header and detail
            ' pages are left as they are. If the answer is Yes, the result of the second procedure
            ' decides the outcome.
            If YesNoMsgBox("Do you still want to close the uncompleted " & txtH_WONo.Text & " work order?", "Close WO") = MsgBoxResult.Yes Then
                li_ret = RF3_PICK_CLOSE_UNCOMPLETED_PICK_ORDER()
            End If
        End If

        ' On success every page is cleared and focus returns to the work order number, ready for
        ' the next order.
        If li_ret = 0 Then
            Sound_OK()
            InfoMsgBox("Work Order " & txtH_WONo.Text & " closed.", Me.Text)
            ClearHeaderPage()
            lvwD_Listview.Items.Clear()
            m_lvwD_ListviewPrivate.Items.Clear()

            ClearDetailPage()
            ClearTrxPage()
            SetFocusTextbox(txtH_WONo, False)
        Else
        End If

    End Sub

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

        ' These are the status conventions. Minus 888 means the procedure returned no row. Minus
        ' 999 means a SqlException was raised. Minus 998 means any other exception, which includes
        ' a DBNull sqlstatus that fails the Integer conversion.
        li_sqlstatus = -888
        lstr_errmsg = "No records found."

        Try
            lo_datareader = lo_connection.ExecuteReader()

            ' Only the first row is used. Its sqlstatus and sqlmsg are taken as the result, and
            ' any further rows are ignored.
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

        ' Both branches return the same value. A negative status only adds the error sound and
        ' box. Zero and positive statuses come back silently, so the caller decides what they
        ' mean.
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
    ''' This follows the same status contract as RF3_PICK_CLOSE_PICK_ORDER, keyed by sales order
    ''' number.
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
    ''' This follows the same status contract as RF3_PICK_CLOSE_PICK_ORDER, keyed by sales order
    ''' number.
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
    ''' This follows the same status contract as RF3_PICK_CLOSE_PICK_ORDER. It is called only after
    ''' the operator confirms closing an uncompleted work order.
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


        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        ' The name is stored before validation. A blank pallet number stops both the TIS and TSK
        ' branches. Only the TSK branch opens the pallet item popup, which fills the item number
        ' text box.
        Select Case m_LastActiveControlName
            Case "btnTIS_ViewPallet"
                If cboTIS_PackPalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTIS_PackPalletNo.Focus()
                    Exit Sub
                Else
                End If

            Case "btnTSK_ViewPallet"
                If cboTSK_PackPalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTSK_PackPalletNo.Focus()
                    Exit Sub
                Else
                    g_frmPopup.PopupPackPalletItemStandard(Me, CType(txtTSK_ItemNo, System.Windows.Forms.TextBox), txtH_Client.Text, cboTSK_PackPalletNo.Text)
                End If
        End Select

    End Sub

    Private Sub btnTHB_NewPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_NewPallet.Click, btnTSK_NewPallet.Click, btnTIS_NewPallet.Click
        NewPackPalletNo(sender)
    End Sub

    Private Sub NewPackPalletNo(ByRef sender As Object)

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Pallet No")
            'default the current tabcontrol back to client page
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0)
            txtH_Client.Focus()
            Exit Sub
        End If

        ' The new number is kept in m_CurrentPalletNo for every caller, including btnTQ_NewPallet,
        ' which falls to Case Else and fills no combo box.
        m_CurrentPalletNo = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")

        Select Case CType(sender, System.Windows.Forms.Button).Name
            Case "btnTIS_NewPallet"
                cboTIS_PackPalletNo.Text = m_CurrentPalletNo
                ' Focus moves to the first empty field, in this order: location, then pallet
                ' number, then item number while the panel is enabled.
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
                ' The order is the same as for the TIS tab, except that the last field is the SKU
                ' number.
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
    ''' InNoOfCopies defaults to one label. The same value is passed to both printing paths.
    ''' </summary>
    Private Sub PrintPackPalletLabel(ByVal InPackPalletNo As String, Optional ByVal InNoOfCopies As Integer = 1)
        ' With no label name set, nothing is printed on either path, including the printer that
        ' would not use the name. No message is shown.
        If m_PalletLabelName = "" Then
            'No labelname specified
            Exit Sub
        End If

        If g_ZebraNetbridgePrinting = True Then
            'Print to Zebra with Netbridge
            SP_RF3_PRINT_ZEBRA_DESPATCH_PALLET(InNoOfCopies, InPackPalletNo)
        Else
            'Print label to network printer
            SP_RF_PRINT_QUEUE(InNoOfCopies, m_PalletLabelName, InPackPalletNo, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        End If
    End Sub

End Class
