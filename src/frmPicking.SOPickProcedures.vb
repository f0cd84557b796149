' Provides the sales-order picking steps of the picking form: one routine checks the header and
' carton fields and posts a whole-carton pick, and three routines each wrap a stored procedure
' call. Each wrapper builds its parameters from the form's text fields and the user profile, runs
' the procedure, reads the @sqlstatus and @sqlmsg output parameters, and returns the status as an
' integer. A negative status marks a failure, and the wrapper has already sounded and shown the
' error by the time it returns. In the carton flow, 0 means one carton was picked and a positive
' value means the order was closed. Form fields and members such as m_CartonASNInfo, m_PickLine
' and m_TQ_Recnum carry the shared state between these routines.
Option Explicit On

Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary


Partial Public Class frmPicking
    Inherits CSForm

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure with an error sound, a
    ''' message and focus on the field to correct. Header failures also switch back to tab 0. It
    ''' returns False on any failed check or on a negative procedure status, and True otherwise.
    ''' </summary>
    Private Function PickItem_BELDAVIK() As Boolean
        Dim lErrNum_DI As Integer
        Dim lErrNum_PK As Integer
        Dim lvItem As ListViewItem

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Text)
            ' Saves the current page as the previous page before switching to the header tab.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_Client, False)
            Return False
        End If

        ' The radio button decides which order number is required: the sales order number when
        ' picking by SO, otherwise the work order number.
        If rbH_PickBySO.Checked Then
            If txtH_SONo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Sales Order No must be specified.", Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(0, True)
                SetFocusTextbox(txtH_SONo, False)
                Return False
            End If
        Else
            If txtH_WONo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Work Order No must be specified.", Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(0, True)
                SetFocusTextbox(txtH_WONo, False)
                Return False
            End If
        End If

        If cboTHB_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Packing (Shipping) Pallet No must be specified.", Text)
            ' This is a combo box, so it takes focus directly instead of going through
            ' SetFocusTextbox.
            cboTHB_PackPalletNo.Focus()
            Return False
        End If

        ' Carton No to be entered
        If txtTHB_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Text)
            SetFocusTextbox(txtTHB_CartonNo, False)
            Return False
        End If

        ' Only the exact status text "DATA ENTRY" is blocked; every other status passes on to the
        ' carton checks.
        If txtH_Status.Text = "DATA ENTRY" Then
            Sound_Error()
            ErrorMsgBox("Pick Order is still in DATA ENTRY status." & vbNewLine & vbNewLine & _
                        "Picking is only allowed on orders that have been released to the warehouse!", Text)
            SetFocusTextbox(txtTHB_CartonNo, False)
            Return False
        End If


        ' only call if carton has changed. otherwise it will zero off existing pick qty from carton.
        If Not m_CartonASNInfo.CartonNo = txtTHB_CartonNo.Text Then
            ' Any non-zero result counts as True here and is treated as a failure. 0 lets the pick
            ' continue with the carton fields it loaded.
            lErrNum_DI = GetCartonRecord_BELDAVIK()
            If lErrNum_DI Then
                ' Failed -> return error
                SetFocusTextbox(txtTHB_CartonNo, False)
                Return False
            End If
        End If
        ' Pick carton qty
        If Not txtTHB_SOGrade.Text = txtTHB_Grade.Text Then
            Sound_Error()
            ErrorMsgBox("Carton Grade do not match required Sales Order Grade.", Text)
            SetFocusTextbox(txtTHB_CartonNo, False)
            Return False
        End If

        If Not txtTHB_SOUOM.Text = txtTHB_UOM.Text Then
            Sound_Error()
            ErrorMsgBox("Carton UOM do not match required Sales Order UOM.", Text)
            SetFocusTextbox(txtTHB_CartonNo, False)
            Return False
        End If

        ' The whole carton is picked at once, so its quantity must not exceed the quantity still
        ' open on the order. Example: open 10 and carton 12 is rejected, while open 10 and carton
        ' 10 passes because equal values are allowed.
        If CDbl2(txtTHB_SOQtyOpen.Text) < CDbl2(txtTHB_Qty.Text) Then
            Sound_Error()
            ErrorMsgBox("Carton " & txtTHB_CartonNo.Text & " contains " & txtTHB_Qty.Text & " " & txtTHB_UOM.Text & " when only " & txtTHB_SOQtyOpen.Text & " " & txtTHB_SOUOM.Text & " are required." & vbNewLine & vbNewLine & _
                        "Please select another carton.", "Error!")
            SetFocusTextbox(txtTHB_CartonNo, False)
            Return False
        End If

        ' The status is negative on failure (already reported by the wrapper), 0 when one carton
        ' is picked, and positive when the order is closed.
        lErrNum_PK = RF3_PICK_PICK_SO_QTY_beldavik() ' Pick item
        ' Any non-negative status means the pick was posted. The form is marked dirty and a
        ' history row is added for the pick.
        If lErrNum_PK >= 0 Then
            m_tabDetail_Dirty = True

            lvItem = New ListViewItem
            With lvItem
                ' The row number is the count before insertion plus one, and the row goes in at
                ' index 0 so the newest pick is shown first. Example: with 3 rows, the new row is
                ' numbered 4 and appears at the top.
                .Text = lvwTH_Listview.Items.Count + 1
                .SubItems.Add(txtTHB_ItemNo.Text)   ' from RF interface itb.item_no
                .SubItems.Add("CTN")    ' from RF interface
                .SubItems.Add(txtTHB_CartonNo.Text)
                .SubItems.Add(txtTHB_Qty.Text)   ' from RF interface itb.qty_outstanding
                .SubItems.Add(txtH_SONo.Text)   ' from RF interface shb.so_no
                .SubItems.Add("")   ' no receipt no here
                .SubItems.Add(Date.Now.ToShortTimeString)
                .SubItems.Add(txtTHB_UOM.Text)
            End With
            lvwTH_Listview.Items.Insert(0, lvItem)
        End If

        ' A positive status ends the order. The form is cleared, the header tab is shown and focus
        ' goes to the sales order number so the next order can start.
        If lErrNum_PK > 0 Then
            Sound_PickCompleted()
            InfoMsgBox("All items picked." & vbNewLine & vbNewLine & vbNewLine & _
                        "Sales Order " & txtH_SONo.Text & " closed.", Text)

            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            ClearAll()  ' Return to first screen
            SetFocusTextbox(txtH_SONo, False)
            Return True
        End If

        If lErrNum_PK = 0 Then
            ' Clears only the transaction page so the next carton can be scanned for the same
            ' order.
            ClearTrxPage()  ' Finished only one pick line
        End If

        SetFocusTextbox(txtTHB_CartonNo, False)

        ' A negative status gives False even though focus has already moved back to the carton
        ' field.
        If lErrNum_PK < 0 Then
            PickItem_BELDAVIK = False
        Else
            PickItem_BELDAVIK = True
        End If
    End Function


    Private Function RF3_PICK_PICK_SO_QTY() As Integer
        Dim cmdQuery As New SqlCommand
        Dim cntReader As SqlDataReader = Nothing
        Dim lRtnValue As Integer
        Dim sSqlStatus As String
        Dim sSqlMsg As String

        TestConnection(cmdQuery)
        ShowWaitCursor()
        cmdQuery.CommandType = CommandType.StoredProcedure
        cmdQuery.CommandText = "rf3_pick_pick_so_qty"
        'Initialize Parameters
        cmdQuery.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        ' Status and message are output parameters with fixed sizes of 50 and 255 characters, and
        ' the procedure fills them in.
        cmdQuery.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmdQuery.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdQuery.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmdQuery.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdQuery.Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@line_no", m_PickLine.TaskActivityNo))
        cmdQuery.Parameters.Add(New SqlParameter("@pallet_no_to", cboTQ_PackPalletNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@pallet_no_from", txtTQ_PalletNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@warehouse_from", g_UserProfile.Warehouse))
        cmdQuery.Parameters.Add(New SqlParameter("@location_from", txtTQ_Location.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@pick_qty", txtTQ_Qty.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@pick_uom", txtTQ_UOM.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@rec_num", m_TQ_Recnum))
        cmdQuery.Parameters.Add(New SqlParameter("@receipt_no", ""))
        ' Return Value
        cmdQuery.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        ' The procedure's return code is captured here, but the function's result comes from
        ' @sqlstatus.
        cmdQuery.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            ' If execution fails, the status is set to -996 for a SqlException or -997 for any
            ' other exception. The jump to ReadDone skips reading the output parameters, which
            ' would not have been set.
            cntReader = cmdQuery.ExecuteReader()
        Catch sqlExcept As SqlException
            sSqlStatus = CStr(-996)
            sSqlMsg = ExceptionMessage("SQL Exception", sqlExcept, cmdQuery)
            GoTo ReadDone
        Catch ex As Exception
            sSqlStatus = CStr(-997)
            sSqlMsg = ExceptionMessage("Timeout Error", ex)
            GoTo ReadDone
        End Try
        Try

            ' The reader is read and closed first because SqlClient fills output and return
            ' parameters only after the reader is closed.
            cntReader.Read()
            cntReader.Close()

            ' Return Values
            sSqlStatus = cmdQuery.Parameters("@sqlstatus").Value.ToString
            sSqlMsg = cmdQuery.Parameters("@sqlmsg").Value.ToString
            lRtnValue = CInt(cmdQuery.Parameters("RETURN_VALUE").Value)

        Catch sqlExcept As SqlException
            ' Failures while reading results map to -999 for a SqlException and -998 for anything
            ' else, so these can be told apart from execution failures.
            sSqlStatus = CStr(-999)
            sSqlMsg = ExceptionMessage("SQL Exception", sqlExcept, cmdQuery)
        Catch ex As Exception
            sSqlStatus = CStr(-998)
            sSqlMsg = ExceptionMessage("Visual Basic error", ex)
        Finally
            ' This covers the case where an exception is raised before the explicit Close above
            ' runs.
            If cntReader IsNot Nothing Then cntReader.Close()
        End Try

ReadDone:
        HideWaitCursor()

        ' The status string is parsed as a number. Both branches return the same value, and a
        ' negative status only adds the sound and the message. Example: a status of "-5" shows
        ' "Error : -5" with the procedure's message and returns -5.
        If CDbl(sSqlStatus) < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sSqlStatus.ToString & vbNewLine & vbNewLine & sSqlMsg, Text)
            Return CInt(sSqlStatus)
        Else
            Return CInt(sSqlStatus)
        End If

    End Function
    ''' <summary>
    ''' Carton variant used by PickItem_BELDAVIK. It sends the carton number and the carton's whole
    ''' quantity instead of a source pallet, location and line number.
    ''' </summary>
    Private Function RF3_PICK_PICK_SO_QTY_beldavik() As Integer
        Dim cmdQuery As New SqlCommand
        Dim cntReader As SqlDataReader = Nothing
        Dim lRtnValue As Integer
        Dim sSqlStatus As String
        Dim sSqlMsg As String

        TestConnection(cmdQuery)
        ShowWaitCursor()
        cmdQuery.CommandType = CommandType.StoredProcedure
        ' Calls the carton-based procedure, which identifies the stock by carton number rather
        ' than by source pallet and location.
        cmdQuery.CommandText = "rf3_pick_pick_so_qty_carton_asn"
        'Initialize Parameters
        cmdQuery.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdQuery.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmdQuery.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdQuery.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmdQuery.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdQuery.Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@carton_no", txtTHB_CartonNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@pallet_no_to", cboTHB_PackPalletNo.Text))
        ' The despatch station comes from the user profile, so it is not entered on the form.
        cmdQuery.Parameters.Add(New SqlParameter("@despatch_station", g_UserProfile.DespatchStation))
        ' This quantity is the carton's full quantity, which PickItem_BELDAVIK has already checked
        ' against the open sales order quantity.
        cmdQuery.Parameters.Add(New SqlParameter("@pick_qty", txtTHB_Qty.Text))

        ' Return Value
        cmdQuery.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdQuery.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            cntReader = cmdQuery.ExecuteReader()
        Catch sqlExcept As SqlException
            ' Uses the same failure codes as the other wrappers: -996 and -997 on execution, and
            ' -999 and -998 while reading results.
            sSqlStatus = CStr(-996)
            sSqlMsg = ExceptionMessage("SQL Exception", sqlExcept, cmdQuery)
            GoTo ReadDone
        Catch ex As Exception
            sSqlStatus = CStr(-997)
            sSqlMsg = ExceptionMessage("Timeout Error", ex)
            GoTo ReadDone
        End Try
        Try

            cntReader.Read()
            cntReader.Close()

            ' Return Values
            sSqlStatus = cmdQuery.Parameters("@sqlstatus").Value.ToString
            sSqlMsg = cmdQuery.Parameters("@sqlmsg").Value.ToString
            lRtnValue = CInt(cmdQuery.Parameters("RETURN_VALUE").Value)

        Catch sqlExcept As SqlException
            sSqlStatus = CStr(-999)
            sSqlMsg = ExceptionMessage("SQL Exception", sqlExcept, cmdQuery)
        Catch ex As Exception
            sSqlStatus = CStr(-998)
            sSqlMsg = ExceptionMessage("Visual Basic error", ex)
        Finally
            If cntReader IsNot Nothing Then cntReader.Close()
        End Try

ReadDone:
        HideWaitCursor()

        ' As in the other wrappers, a negative status is reported here. The caller only decides
        ' what to do with each status value.
        If CDbl(sSqlStatus) < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sSqlStatus.ToString & vbNewLine & vbNewLine & sSqlMsg, Text)
            Return CInt(sSqlStatus)
        Else
            Return CInt(sSqlStatus)
        End If

    End Function

    Private Function RF3_PICK_PICK_SO_SKU() As Integer
        Dim cmdQuery As New SqlCommand
        Dim cntReader As SqlDataReader = Nothing
        Dim lRtnValue As Integer
        Dim sSqlStatus As String
        Dim sSqlMsg As String

        TestConnection(cmdQuery)
        ShowWaitCursor()
        cmdQuery.CommandType = CommandType.StoredProcedure
        cmdQuery.CommandText = "rf3_pick_pick_so_qty"
        'Initialize Parameters
        cmdQuery.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdQuery.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmdQuery.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdQuery.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmdQuery.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdQuery.Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@line_no", m_PickLine.TaskActivityNo))
        cmdQuery.Parameters.Add(New SqlParameter("@pallet_no_to", cboTQ_PackPalletNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@despatch_station", g_UserProfile.DespatchStation))
        cmdQuery.Parameters.Add(New SqlParameter("@pallet_no_from", txtTQ_PalletNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@warehouse_from", g_UserProfile.Warehouse))
        cmdQuery.Parameters.Add(New SqlParameter("@location_from", txtTQ_Location.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@pick_qty", txtTQ_Qty.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@pick_uom", txtTQ_UOM.Text))
        ' Return Value
        cmdQuery.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdQuery.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            cntReader = cmdQuery.ExecuteReader()
        Catch sqlExcept As SqlException
            sSqlStatus = CStr(-996)
            ' The failure code is also copied to lRtnValue, but the function still returns its
            ' value from sSqlStatus below.
            lRtnValue = sSqlStatus
            sSqlMsg = ExceptionMessage("SQL Exception", sqlExcept, cmdQuery)
            GoTo ReadDone
        Catch ex As Exception
            sSqlStatus = CStr(-997)
            lRtnValue = sSqlStatus
            sSqlMsg = ExceptionMessage("Timeout Error", ex)
            GoTo ReadDone
        End Try
        Try

            cntReader.Read()
            cntReader.Close()

            ' Return Values
            sSqlStatus = cmdQuery.Parameters("@sqlstatus").Value.ToString
            sSqlMsg = cmdQuery.Parameters("@sqlmsg").Value.ToString
            ' On success, lRtnValue is overwritten by the procedure's return code, and the status
            ' from @sqlstatus is still what decides the result.
            lRtnValue = CInt(cmdQuery.Parameters("RETURN_VALUE").Value)

        Catch sqlExcept As SqlException
            sSqlStatus = CStr(-999)
            lRtnValue = sSqlStatus
            sSqlMsg = ExceptionMessage("SQL Exception", sqlExcept, cmdQuery)
        Catch ex As Exception
            sSqlStatus = CStr(-998)
            lRtnValue = sSqlStatus
            sSqlMsg = ExceptionMessage("Visual Basic error", ex)
        Finally
            If cntReader IsNot Nothing Then cntReader.Close()
        End Try

ReadDone:
        HideWaitCursor()

        ' A negative status sounds the error and shows the message before returning. Zero and
        ' positive values are returned without any message.
        If CDbl(sSqlStatus) < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sSqlStatus.ToString & vbNewLine & vbNewLine & sSqlMsg, Text)
            Return CInt(sSqlStatus)
        Else
            Return CInt(sSqlStatus)
        End If

    End Function
End Class
