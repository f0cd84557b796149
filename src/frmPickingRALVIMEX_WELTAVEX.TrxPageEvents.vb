' Drives a tabbed picking screen: page changes, item and serial, carton or pallet scans on the
' pick page, and the buttons of the pick, unpack and detail pages. Every page change goes through
' one handler, which validates the header when leaving page 0, sets the two menu items and the
' focus for the new page, and stores the new index in CurrentTabControlPage for the next change.
' Scans either pick at once or only look up a carton or pallet count, depending on the auto-pick
' boxes. The procedure wrappers each run one stored procedure with values from the header fields
' and write the results straight into form controls.
Partial Public Class frmPickingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Event"
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' CurrentTabControlPage still holds the page being left, so this check runs only on a
        ' forward move off the header page. A blank status field means no work order status has
        ' been loaded yet.
        If CurrentTabControlPage = 0 And TabControl1.SelectedIndex > 0 Then ' Move out from Header page
            'Header Detail
            If txtH_Client.Text <> "" And txtH_WONo.Text <> "" And txtH_Status.Text = "" Then GetWORecord() 'Validate Header
        End If
        ' The last page cannot stay selected: choosing it puts the selection back on the page
        ' being left. With six pages, choosing index 5 returns to the previous index.
        If TabControl1.SelectedIndex = TabControl1.TabPages.Count - 1 Then TabControl1.SelectedIndex = CurrentTabControlPage
        Select Case TabControl1.SelectedIndex
            Case 0 'Header
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
            Case 1 'Detail
                ' The detail list is refreshed only when marked dirty, and only when there is a
                ' client and work order to refresh from.
                If btabDetail_Dirty = True Then
                    If txtH_Client.Text <> "" And txtH_WONo.Text <> "" Then D_Refresh()
                End If
                If lvwD_Listview.Items.Count > 4 Then D_Expand()
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False
            Case 2 'PICK
                'Clear
                MenuItem1.Text = ""
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = False
                MenuItem2.Enabled = True
                'Set Focus
                If cboT_PackPalletNo.Text = "" Then
                    cboT_PackPalletNo.Focus()
                Else
                    If txtT_ItemNo.Text = "" Then
                        SetFocusTextbox(txtT_ItemNo, False)
                    Else
                        If rbT_SerialNo.Checked = True Then
                            SetFocusTextbox(txtT_SerialNo, False)
                        ElseIf rbT_CartonNo.Checked = True Then
                            SetFocusTextbox(txtT_CartonNo, False)
                        ElseIf rbT_PalletNo.Checked = True Then
                            SetFocusTextbox(txtT_PalletNo, False)
                        End If
                    End If
                End If
            Case 3 'Package
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False
            Case 4 'UNPACK
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False

                ' The unpack page takes over the current packing pallet and opens only the scan
                ' field that matches the pick page's mode. The other fields are made read-only and
                ' yellow, and their stale values are cleared.
                txtU_PackPalletNo.Text = cboT_PackPalletNo.Text
                If rbT_SerialNo.Checked = True Then
                    txtU_SerialNo.BackColor = Color.White
                    txtU_CartonNo.BackColor = WMS_Yellow
                    txtU_PalletNo.BackColor = WMS_Yellow

                    txtU_SerialNo.ReadOnly = False
                    txtU_CartonNo.ReadOnly = True
                    txtU_PalletNo.ReadOnly = True

                    txtU_CartonNo.Text = ""
                    txtU_CartonQty.Text = ""
                    txtU_PalletNo.Text = ""
                    txtU_PalletQty.Text = ""

                    SetFocusTextbox(txtU_SerialNo, False)
                ElseIf rbT_CartonNo.Checked = True Then
                    txtU_SerialNo.BackColor = WMS_Yellow
                    txtU_CartonNo.BackColor = Color.White
                    txtU_PalletNo.BackColor = WMS_Yellow

                    txtU_SerialNo.ReadOnly = True
                    txtU_CartonNo.ReadOnly = False
                    txtU_PalletNo.ReadOnly = True

                    ' In carton mode the carton quantity is not cleared, unlike the pallet fields.
                    txtU_SerialNo.Text = ""
                    txtU_PalletNo.Text = ""
                    txtU_PalletQty.Text = ""

                    SetFocusTextbox(txtU_CartonNo, False)
                Else
                    txtU_SerialNo.BackColor = WMS_Yellow
                    txtU_CartonNo.BackColor = WMS_Yellow
                    txtU_PalletNo.BackColor = Color.White

                    txtU_SerialNo.ReadOnly = True
                    txtU_CartonNo.ReadOnly = True
                    txtU_PalletNo.ReadOnly = False

                    txtU_SerialNo.Text = ""
                    txtU_CartonNo.Text = ""
                    txtU_CartonQty.Text = ""

                    SetFocusTextbox(txtU_PalletNo, False)
                End If
            Case 5 'Confirm button
        End Select
        CurrentTabControlPage = TabControl1.SelectedIndex
    End Sub


    ''' <summary>
    ''' One handler serves all three scan boxes and dispatches on the control's Name, so renaming
    ''' one of these text boxes silently stops its Enter handling.
    ''' </summary>
    Private Sub txtT_CartonNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_SerialNo.KeyUp, txtT_CartonNo.KeyUp, txtT_PalletNo.KeyUp
        Dim strScanValue As String = CType(sender, TextBox).Text
        Dim ctlName As String = CType(sender, TextBox).Name.ToString
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Select Case True
                Case ctlName = "txtT_SerialNo"
                    'Pick item
                    PickItem()
                Case ctlName = "txtT_CartonNo"
                    'Pick item
                    If chkT_CartonAutoPick.Checked = True Then
                        PickItem()
                    Else
                        txtT_CartonQty.Text = SP_RF3_QUERY_CARTON_SERIAL_COUNT(txtH_Client.Text, txtT_CartonNo.Text)
                    End If
                Case ctlName = "txtT_PalletNo"
                    'Pick item
                    If chkT_PalletAutoPick.Checked = True Then
                        PickItem()
                    Else
                        txtT_PalletQty.Text = SP_RF3_QUERY_PALLET_SERIAL_COUNT(txtH_Client.Text, txtT_PalletNo.Text)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' btnD_Select_Click also calls this handler, passing a made-up Enter key.
    ''' </summary>
    Private Sub txtT_ItemNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_ItemNo.KeyUp
        Dim strScanValue As String = CType(sender, TextBox).Text
        Dim ctlName As String = CType(sender, TextBox).Name.ToString
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then

            'Get WO item qty
            RF3_PICK_GET_PICK_ORDER_ITEM_QTY()
            If CDbl2(txtT_WOQtyOpen.Text) = 0 Then
                Sound_Error()
                ErrorMsgBox("There is no open qty for item " + txtT_ItemNo.Text + "!", Me.Text)
                Exit Sub
            End If

            ' Reached only when the item has open quantity, so focus moves on to the serial,
            ' carton or pallet step.
            SetRadiobuttonTextboxFocus()
        End If
    End Sub
#End Region

#Region "Procedures"
    ''' <summary>
    ''' Only the first returned row is used; if there is none, txtH_Status keeps its previous value.
    ''' A query error is shown to the user, and the reader is closed and the wait cursor hidden
    ''' either way.
    ''' </summary>
    Private Sub RF_GET_WO()
        ' Purpose : Get WO header status
        Dim cmd As New SqlClient.SqlCommand
        Dim rs As SqlClient.SqlDataReader = Nothing
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf_get_wo"
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@wo_no", txtH_WONo.Text))
        Try
            rs = cmd.ExecuteReader()
            Do While rs.Read
                txtH_Status.Text = rs("status").ToString
                Exit Do
            Loop
        Catch ex As Exception
            ErrorMsgBox(ex.Message, Me.Text)
        End Try
        If rs IsNot Nothing Then rs.Close()
        HideWaitCursor()
    End Sub
    Private Sub RF3_PICK_GET_PICK_ORDER_ITEM_QTY()
        ' Purpose : to get open qty and uom of the order item
        Dim cmd As New SqlClient.SqlCommand
        Dim rs As SqlClient.SqlDataReader = Nothing
        Dim strItemNo As String
        Dim errNumber As Integer
        Dim strErrMsg As String
        strErrMsg = ""
        strItemNo = ""
        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_pick_get_pick_order_item_qty"
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@wo_no", txtH_WONo.Text))
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@item_no", txtT_ItemNo.Text))
        errNumber = 0
        ' Blanked before the query so that a previous item's quantity and unit never remain on
        ' screen.
        txtT_WOQtyOpen.Text = ""
        lblT_WOUOM.Text = ""
        Try
            rs = cmd.ExecuteReader()
            ' Only the first row is read. If there is no row, the open quantity and UOM stay
            ' blank.
            Do While rs.Read
                txtT_WOQtyOpen.Text = rs("qty_open").ToString
                lblT_WOUOM.Text = rs("uom").ToString
                Exit Do
            Loop
        Catch ex As Exception
            ErrorMsgBox(ex.Message, Me.Text)
        End Try
        If rs IsNot Nothing Then rs.Close()
        HideWaitCursor()
    End Sub
    ''' <summary>
    ''' Fills the packing pallet drop-down with one entry per returned row.
    ''' </summary>
    Private Sub RF3_PICK_GET_PACKING_PALLET()
        ' Purpose : to get packing pallet list
        Dim cmd As New SqlClient.SqlCommand
        Dim rs As SqlClient.SqlDataReader = Nothing

        TestConnection(cmd)
        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_pick_get_packing_pallet"
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@wo_no", txtH_WONo.Text))
        cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mode", ""))
        ' The list is cleared first so it shows only this work order's pallets. If the read fails
        ' partway, the rows added so far stay in the list.
        cboT_PackPalletNo.Items.Clear()
        Try
            rs = cmd.ExecuteReader()
            Do While rs.Read
                cboT_PackPalletNo.Items.Add(rs("pallet_no").ToString)
            Loop
        Catch ex As Exception
            ErrorMsgBox(ex.Message, Me.Text)
        End Try
        If rs IsNot Nothing Then rs.Close()
        HideWaitCursor()
    End Sub

#End Region

#Region "Button"
    Private Sub btnT_Pick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Pick.Click
        PickItem()
    End Sub

    Private Sub btnT_NewPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_NewPallet.Click
        ' A client is needed to allocate a pallet number, so the user is sent back to the header
        ' page.
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Pallet No")
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_Client)
            Exit Sub
        End If
        cboT_PackPalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")
        ' A fresh pallet starts with zero packed quantity, and focus moves to item entry.
        txtT_PackPalletQty.Text = "0"
        SetFocusTextbox(txtT_ItemNo)
    End Sub

    ''' <summary>
    ''' Closes the work order; one not fully picked (-1, whose error box the call has shown) is
    ''' closed as uncompleted once the user confirms.
    ''' </summary>
    Private Sub btnT_CloseWO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_CloseWO.Click
        Dim nResult As Integer = RF3_PICK_CLOSE_PICK_ORDER()
        If nResult = -1 Then
            If YesNoMsgBox("Do you still want to close the uncompleted " & txtH_WONo.Text & " work order?", "Close WO") = MsgBoxResult.Yes Then
                nResult = RF3_PICK_CLOSE_UNCOMPLETED_PICK_ORDER()
            End If
        End If
        ' A result of zero or more means either the first close worked or the uncompleted close
        ' worked. If the user answers No, nResult stays -1 and the form is left as it is, as it is
        ' for any other negative result.
        If nResult >= 0 Then
            Sound_OK()
            InfoMsgBox("Work Order " & txtH_WONo.Text & " closed.", Me.Text)
            ClearAll()
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_WONo)
        End If
    End Sub

    Private Sub btnT_Reprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Reprint.Click
        ' A label can only be printed for a named packing pallet.
        If cboT_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Packing (Shipping) Pallet No must be specified.", "Error!")
            cboT_PackPalletNo.Focus()
            Exit Sub
        End If
        PrintPackPalletLabel(cboT_PackPalletNo.Text, PackPalletPrintCopies)
    End Sub

    Private Sub btnU_UnPick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnU_UnPick.Click
        RF3_PICK_UNPICK_SERIAL()
    End Sub

    ''' <summary>
    ''' Takes the item of the detail line shown to the pick page, as if it were scanned there.
    ''' </summary>
    Private Sub btnD_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Select.Click
        If txtD_ItemNo.Text = "" Then Exit Sub
        ' Changing the page runs the page-change handler first, so its focus choice still sees the
        ' old item text.
        TabControl1.SelectedIndex = 2
        txtT_ItemNo.Text = txtD_ItemNo.Text
        ' Calling the Enter handler directly runs the same open-quantity check and focus move as a
        ' scan.
        txtT_ItemNo_KeyUp(txtT_ItemNo, New KeyEventArgs(Keys.Enter))
    End Sub

    Private Sub btnCartonDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCartonDetails.Click
        ' Does the same lookup as pressing Enter in the carton box with auto-pick off.
        txtT_CartonQty.Text = SP_RF3_QUERY_CARTON_SERIAL_COUNT(txtH_Client.Text, txtT_CartonNo.Text)
    End Sub

    Private Sub btnPalletDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPalletDetails.Click
        ' Does the same lookup as pressing Enter in the pallet box with auto-pick off.
        txtT_PalletQty.Text = SP_RF3_QUERY_PALLET_SERIAL_COUNT(txtH_Client.Text, txtT_PalletNo.Text)
    End Sub
#End Region

End Class
