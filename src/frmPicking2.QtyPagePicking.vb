' Runs the quantity step of picking against a sales order (SO) or work order (WO). PickItem is
' called when Enter is pressed in the quantity box. It checks the header, acknowledgement and
' transaction fields in a fixed order and sends the user to the page that needs attention. When
' the checks pass, it records the pick through a stored-procedure routine, logs it in the history
' list, and chooses the next page from the sign of the result. GetSOLineMatchingPallet fills the
' WO from-location, pallet and zone with stock in the user's warehouse. GetPickLineByItem finds
' the first detail row for an item that still has quantity outstanding. The form fields and m_
' members serve as state shared between these steps.
Option Explicit On
Option Compare Binary

Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Pick - Global Variables"

    ' Page Switching

#End Region

#Region "Pick - Handlers"

    ''' <summary>
    ''' Resets the transaction page. Focus then goes to the item number if a packing pallet is still
    ''' chosen, otherwise to the pallet combo, so the pallet is always entered before the item.
    ''' </summary>
    Private Sub btnTQ_Clear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTQ_Clear.Click
        ClearTrxPage()

        If cboTQ_PackPalletNo.Text <> "" Then
            modUI.SetFocusTextbox(txtTQ_ItemNo, False)
        Else
            cboTQ_PackPalletNo.Focus()
        End If
    End Sub

    Private Sub txtTQ_Qty_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Qty.KeyUp
        ' Only Enter triggers a pick. A non-numeric quantity gives an error sound and moves focus
        ' off the box, and an empty box is ignored without a message.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
            If txtTQ_Qty.IsValidNumeric = False Then
                modSound.Sound_Error()
                Me.Focus()
                Exit Sub
            End If

            If txtTQ_Qty.Text = "" Then
                Exit Sub
            End If

            PickItem()
        End If
    End Sub

    ''' <summary>
    ''' Returns False when a check fails or the pick routine returns a negative code. It returns
    ''' True after a normal or completing pick. Checks run in this order: header, acknowledgements,
    ''' order number and status, pallet, item, location, pallet from, serials.
    ''' </summary>
    Private Function PickItem() As Boolean
        Dim intmsgresult As Integer
        Dim lvwItem As ListViewItem

        If txtH_Client.Text = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Client must be specified.", Me.Text)

            ' Saves the current page before jumping to the header page (page 0), so the page the
            ' user came from stays recorded.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            modUI.SetFocusTextbox(txtH_Client, False)
            Return False
        End If

        ' Check acknowledgement - Pallet Type
        If chkA1_Acknowledge.Visible = True And chkA1_Acknowledge.Checked = False Then
            ' A visible, unchecked acknowledgement blocks the pick and opens its page (5 to 8). No
            ' error message is shown here and the previous page is not saved.
            SwitchTabPage(5, True)
            Return False
        End If

        ' Check acknowledgement - Warehouse
        If chkA2_Acknowledge.Visible = True And chkA2_Acknowledge.Checked = False Then
            SwitchTabPage(6, True)
            Return False
        End If

        ' Check acknowledgement - Zone
        If chkA3_Acknowledge.Visible = True And chkA3_Acknowledge.Checked = False Then
            SwitchTabPage(7, True)
            Return False
        End If

        ' Check acknowledgement - Location
        If chkA4_Acknowledge.Visible = True And chkA4_Acknowledge.Checked = False Then
            SwitchTabPage(8, True)
            Return False
        End If

        ' Check that order no is specified
        If rbH_PickBySO.Checked = True Then
            If txtH_SONo.Text = "" Then
                modSound.Sound_Error()
                modUI.ErrorMsgBox("Sales Order No must be specified.", Me.Text)

                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(0, True)
                modUI.SetFocusTextbox(txtH_SONo, False)
                Return False
            End If

            ' Check that Sales Order is in WAITING or PICKING status
            If m_SOHeader.Status2 <> "WAITING" And m_SOHeader.Status2 <> "PICKING" Then
                ' Both status comparisons are evaluated because And does not short-circuit. The
                ' pick continues only when Status2 is exactly WAITING or PICKING, since Option
                ' Compare Binary makes the match case-sensitive.
                modSound.Sound_Error()
                modUI.ErrorMsgBox("For Picking by SO, the Sales Order must be in WAITING or PICKING status.", Me.Text)

                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(0, True)
                modUI.SetFocusTextbox(txtH_SONo, False)
                Return False
            End If
        Else
            If txtH_WONo.Text = "" Then
                modSound.Sound_Error()
                modUI.ErrorMsgBox("Work Order No must be specified.", Me.Text)

                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(0, True)
                modUI.SetFocusTextbox(txtH_WONo, False)
                Return False
            End If
        End If

        ' Check that packing pallet no is specified
        If cboTQ_PackPalletNo.Text = "" Then
            ' Unlike the header errors, these transaction-field errors keep the user on the
            ' current page and only move focus.
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Packing (Shipping) Pallet No must be specified.", Me.Text)

            cboTQ_PackPalletNo.Focus()
            Return False
        End If

        ' Check that item no is specified
        If txtTQ_ItemNo.Text = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Item No must be specified.", Me.Text)

            modUI.SetFocusTextbox(txtTQ_ItemNo, False)
            Return False
        End If

        If txtTQ_Location.Text = "" Then
            ' A blank location is accepted only when picking by WO and the client flag is Y.
            ' m_Location must be set as well as the text box, because the WO pick routine sends
            ' m_Location rather than the box text as the from-location.
            If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                txtTQ_Location.Text = txtTQ_WOLocationFrom.Text
                m_Location = txtTQ_WOLocationFrom.Text
            Else
                ' Check that from location is specified
                modSound.Sound_Error()
                modUI.ErrorMsgBox("Location From must be specified.", Me.Text)

                modUI.SetFocusTextbox(txtTQ_Location, False)
                Return False
            End If
        End If

        If txtTQ_PalletNo.Text = "" Then
            ' The pallet follows the same rule as the location, defaulting to the WO pallet from.
            ' No separate variable is needed because the WO routine reads the box directly.
            If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text
            Else
                ' Check that from pallet is specified
                modSound.Sound_Error()
                modUI.ErrorMsgBox("Pallet From must be specified.", Me.Text)

                modUI.SetFocusTextbox(txtTQ_PalletNo, False)
                Return False
            End If
        End If

        ' Check that serials are collected
        If m_ProductInfo.SerialNoFlag <> "O" Then
            ' Products whose SerialNoFlag is not O, with the serial button visible, are sent to
            ' the serial page (13) before anything is picked. Exit Function then returns the
            ' default False.
            If btnTQ_Serial.Visible = True Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(13, True)
                Exit Function
            End If
        End If

        ' We can now pick
        If rbH_PickBySO.Checked = True Then
            ' Result convention: a negative value is an error, 0 is a normal pick, and a positive
            ' value means the whole order is now finished.
            intmsgresult = RF3_PICK_PICK_SO_QTY()
        Else
            intmsgresult = RF3_PICK_PICK_WO_QTY()
        End If

        ' Add pick into Listview
        If intmsgresult >= 0 Then
            ' Marks the detail list as stale, so the next GetPickLineByItem call refreshes it
            ' before searching.
            m_tabDetail_Dirty = True

            lvwItem = New ListViewItem()
            With lvwItem
                ' The row number is the count before insertion plus one, and the row is inserted
                ' at index 0, so the newest pick is on top. For example, with 3 rows the new row
                ' is numbered 4 and shown first. The two blank subitems fill columns this page
                ' does not supply.
                .Text = CStr(lvwTH_Listview.Items.Count + 1)
                .SubItems.Add(txtTQ_ItemNo.Text)
                .SubItems.Add("")
                .SubItems.Add("")
                .SubItems.Add(txtTQ_Qty.Text)
                .SubItems.Add(txtH_SONo.Text)
                .SubItems.Add(txtH_WONo.Text)
                .SubItems.Add(Date.Now.ToShortTimeString)
                .SubItems.Add(txtTQ_UOM.Text)
            End With
            lvwTH_Listview.Items.Insert(0, lvwItem)
        End If

        ' A positive result means every line of the order is picked. The form is cleared and the
        ' user is returned to the header with focus on the order number, ready for the next order.
        If intmsgresult > 0 Then

            ' Special Case - completed sales order
            modSound.Sound_PickCompleted()

            If rbH_PickBySO.Checked = True Then
                modUI.InfoMsgBox("All items for Sales Order picked." & vbNewLine & vbNewLine & _
                                 vbNewLine & _
                                 "Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
            Else
                modUI.InfoMsgBox("All items for Pick Order picked." & vbNewLine & vbNewLine & _
                                 vbNewLine & _
                                 "Pick Order " & txtH_WONo.Text & " completed.", Me.Text)
            End If

            ' The page is saved and switched before ClearAll, and focus is set afterwards so it
            ' lands on the cleared header field.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            ClearAll()

            If rbH_PickBySO.Checked = True Then
                modUI.SetFocusTextbox(txtH_SONo, False)
            Else
                modUI.SetFocusTextbox(txtH_WONo, False)
            End If

            Return True
        ElseIf intmsgresult = 0 Then

            ' Normal completion
            modSound.Sound_OK()
            modUI.InfoMsgBox("Picked OK" & vbNewLine & _
                             vbNewLine & _
                             "Item : " & txtTQ_ItemNo.Text & vbNewLine & _
                             txtTQ_ItemDescription.Text & vbNewLine & vbNewLine & _
                             "Qty  : " & txtTQ_Qty.Text & " " & txtTQ_UOM.Text & vbNewLine & vbNewLine & _
                             "From : " & txtTQ_PalletNo.Text & vbNewLine & _
                             "Loc  : " & txtTQ_Location.Text & vbNewLine, Me.Text)

            ' Prepare for next pick line
            ClearTrxPage()
            ' The page is cleared before the next line is loaded, so the values of the line just
            ' picked are not carried into the next one. Page 3 then shows the new line.
            GetNextPickLine()

            ' Continue to pick next line
            SwitchTabPage(3, True)
            Return True
        Else
            ' For negative codes from the WO routine, the error has already been shown there, so
            ' this only reports failure to the caller.
            If intmsgresult < 0 Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Runs only for pick by SO, with an SO number, a line number of at least 1, and blank WO
    ''' location and pallet from. It reads the matching stock rows and takes the first one in the
    ''' user's warehouse.
    ''' </summary>
    Private Sub GetSOLineMatchingPallet()
        Dim objCommand As SqlCommand
        Dim objDataReader As SqlDataReader
        Dim intReturnCode As Integer
        Dim intMatchCount As Integer
        Dim strReturnMessage As String
        Dim strPassedWarehouse As String
        Dim sysExcept As Exception
        Dim sqlExcept As SqlException

        ' Only applicable in Pick By SO
        If rbH_PickBySO.Checked = False Then
            Exit Sub
        End If

        ' Should have a valid SO Line > 0
        If txtH_SONo.Text = "" Or m_PickLine.TaskActivityNo < 1 Then
            Exit Sub
        End If

        ' Exit if Work Order Location from is specified
        If txtTQ_WOLocationFrom.Text <> "" Or txtTQ_WOPalletFrom.Text <> "" Then
            Exit Sub
        End If

        ' Cleared here and used as the found flag at CleanUp. A non-empty value means a row in the
        ' user's warehouse was taken.
        m_TQ_Warehouse = ""

        objCommand = New SqlCommand
        objDataReader = Nothing
        modSQL2K.TestConnection(objCommand)
        objCommand.CommandType = CommandType.StoredProcedure

        objCommand.CommandText = "rf3_pick_find_so_line_matching_pallet"
        objCommand.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        objCommand.Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))
        objCommand.Parameters.Add(New SqlParameter("@line_no", m_PickLine.TaskActivityNo))
        objCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        objCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        objCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        objCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        objCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        objCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' Counts rows read, so CleanUp can tell stock held in another warehouse apart from no
        ' stock at all.
        intMatchCount = 0

        ' Execute Data Reader
        Try
            objDataReader = objCommand.ExecuteReader
        Catch sqlExcept
            ' The codes -996 and -997 mark failure to execute. GoTo skips reading, so the match
            ' count stays 0 and the code reaches the message selection.
            intReturnCode = -996
            strReturnMessage = modUI.ExceptionMessage("SQL Exception", sqlExcept, objCommand)
            GoTo CleanUp
        Catch sysExcept
            intReturnCode = -997
            strReturnMessage = modUI.ExceptionMessage("Timeout Error", sysExcept, objCommand)
            GoTo CleanUp
        End Try

        Try
            ' Stops at the first row whose warehouse equals the user's. Rows in other warehouses
            ' are only counted.
            Do While objDataReader.Read
                intMatchCount = intMatchCount + 1

                strPassedWarehouse = objDataReader.Item("warehouse").ToString
                If strPassedWarehouse = g_UserProfile.Warehouse Then
                    txtTQ_WOLocationFrom.Text = objDataReader.Item("location").ToString
                    txtTQ_WOPalletFrom.Text = objDataReader.Item("pallet_no").ToString
                    m_TQ_Warehouse = strPassedWarehouse
                    Exit Do
                End If
            Loop
            ' The reader is closed before the return value and @sqlmsg are read, because ADO.NET
            ' fills output and return parameters only once the reader is closed.
            objDataReader.Close()

            ' Get the return values
            intReturnCode = objCommand.Parameters("RETURN_VALUE").Value
            strReturnMessage = objCommand.Parameters("@sqlmsg").Value
        Catch sqlExcept
            intReturnCode = -999
            strReturnMessage = modUI.ExceptionMessage("SQL Exception", sqlExcept, objCommand)
        Catch sysExcept
            intReturnCode = -998
            strReturnMessage = modUI.ExceptionMessage("Visual Basic error", sysExcept)
        End Try

CleanUp:
        ' If rows were found but none were in the user's warehouse, a warehouse message is shown
        ' whatever the return code. Otherwise codes -1 and 4 show the procedure's message, -2 and
        ' -3 show fixed texts, and any other code shows nothing.
        If m_TQ_Warehouse = "" Then
            If intMatchCount > 0 Then
                modSound.Sound_Error()
                modUI.ErrorMsgBox("There are matching stocks for Sales Order line (" & txtH_SONo.Text & "," & CStr(m_PickLine.TaskActivityNo) & "), but these pallets are not in the warehouse (" & g_UserProfile.Warehouse & ") you are currently in.", Me.Text)
            Else
                Select Case intReturnCode
                    Case Is = -1
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox(strReturnMessage, Me.Text)

                    Case Is = -2
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("This sales detail line has been released for picking by Work Order, and can no longer be picked by Sales Order.", Me.Text)

                    Case Is = 4
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox(strReturnMessage, Me.Text)

                    Case Is = -3
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("There is no inventory to match the line item in Sales Order line (" & txtH_SONo.Text & "," & CStr(m_PickLine.TaskActivityNo) & ").", Me.Text)
                End Select
            End If
        Else
            ' Replace the From Location text box with the Zone now
            m_TempLocation.Warehouse = m_TQ_Warehouse
            ' The zone is read from m_TempLocation after its warehouse and location are set to the
            ' matched row, and is then shown in the WO zone-from box.
            m_TempLocation.Location = txtTQ_WOLocationFrom.Text
            txtTQ_WOZoneFrom.Text = m_TempLocation.Zone
        End If
    End Sub

    ''' <summary>
    ''' Sends one WO pick using the current pick line's task, activity and despatch station, the
    ''' packing pallet as the destination, the from pallet, m_Location, the item, the quantity text,
    ''' the UOM, the grade, and the lot and batch numbers from the acknowledgement page. It returns
    ''' the procedure's return value, or -996 to -999 on exceptions.
    ''' </summary>
    Private Function RF3_PICK_PICK_WO_QTY() As Integer
        Dim objCommand As New SqlCommand
        Dim objDataReader As SqlDataReader = Nothing
        Dim intReturnCode As Integer
        Dim strReturnMessage As String
        Dim strSQLStatus As String
        Dim sysExcept As Exception
        Dim sqlExcept As SqlException

        modSQL2K.TestConnection(objCommand)

        ' The wait cursor is shown here and hidden at CleanUp, which every path reaches, including
        ' the GoTo jumps after a failed execute.
        modUI.ShowWaitCursor()

        objCommand.CommandType = CommandType.StoredProcedure

        objCommand.CommandText = "rf3_pick_pick_wo_qty"
        objCommand.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        objCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        objCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        objCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        objCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        objCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        objCommand.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))
        objCommand.Parameters.Add(New SqlParameter("@task_no", m_PickLine.TaskNo))
        objCommand.Parameters.Add(New SqlParameter("@activity_no", m_PickLine.ActivityNo))
        objCommand.Parameters.Add(New SqlParameter("@pallet_no_to", cboTQ_PackPalletNo.Text))
        objCommand.Parameters.Add(New SqlParameter("@despatch_station", m_PickLine.DespatchStation))
        objCommand.Parameters.Add(New SqlParameter("@pallet_no_from", txtTQ_PalletNo.Text))
        objCommand.Parameters.Add(New SqlParameter("@location_from", m_Location))
        objCommand.Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
        objCommand.Parameters.Add(New SqlParameter("@pick_qty", txtTQ_Qty.Text))
        objCommand.Parameters.Add(New SqlParameter("@pick_uom", txtTQ_UOM.Text))
        objCommand.Parameters.Add(New SqlParameter("@grade", txtTQ_Grade.Text))
        objCommand.Parameters.Add(New SqlParameter("@lot_no", txtA1_LotNo.Text))
        objCommand.Parameters.Add(New SqlParameter("@batch_no", txtA1_BatchNo.Text))
        objCommand.Parameters.Add(New SqlParameter("@custom_lot_no", txtA1_CustomLotNo.Text))
        objCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        objCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' Execute Data Reader
        Try
            objDataReader = objCommand.ExecuteReader
        Catch sqlExcept
            ' The exception code is also stored in strSQLStatus, so the error box shows it. For
            ' example, an SQL exception on execute displays "Error : -996".
            strSQLStatus = CStr(-996)
            intReturnCode = CInt(strSQLStatus)
            strReturnMessage = modUI.ExceptionMessage("SQL Exception", sqlExcept, objCommand)
            GoTo CleanUp
        Catch sysExcept
            strSQLStatus = CStr(-997)
            intReturnCode = CInt(strSQLStatus)
            strReturnMessage = modUI.ExceptionMessage("Timeout Error", sysExcept, objCommand)
            GoTo CleanUp
        End Try

        Try
            ' Any row returned is read once and ignored. Closing the reader is what makes
            ' @sqlstatus, @sqlmsg and the return value available.
            objDataReader.Read()
            objDataReader.Close()

            ' Get the return values
            strSQLStatus = objCommand.Parameters("@sqlstatus").Value.ToString
            strReturnMessage = objCommand.Parameters("@sqlmsg").Value.ToString
            intReturnCode = objCommand.Parameters("RETURN_VALUE").Value
        Catch sqlExcept
            strSQLStatus = CStr(-999)
            intReturnCode = CInt(strSQLStatus)
            strReturnMessage = modUI.ExceptionMessage("SQL Exception", sqlExcept, objCommand)
        Catch sysExcept
            strSQLStatus = CStr(-998)
            intReturnCode = CInt(strSQLStatus)
            strReturnMessage = modUI.ExceptionMessage("Visual Basic error", sysExcept)
        End Try

CleanUp:

        modUI.HideWaitCursor()

        ' Both branches return the same code. A negative code only adds the error sound and a
        ' message showing the status and the procedure's message.
        If intReturnCode < 0 Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Error : " & strSQLStatus.ToString & vbNewLine & vbNewLine & _
                              strReturnMessage, Me.Text)

            Return intReturnCode
        Else
            Return intReturnCode
        End If
    End Function

    ''' <summary>
    ''' Returns -1 when the detail list is empty, -2 when no row for the item has quantity left, and
    ''' otherwise the index of the first such row, which it loads through GetPickLineByPointer. Item
    ''' numbers are compared exactly, so an alias never matches.
    ''' </summary>
    Private Function GetPickLineByItem(ByVal InItemNo As String) As Integer
        Dim intRow As Integer
        Dim intReturnRow As Integer
        Dim dblPickQty As Double
        Dim dblNewTotalPickQty As Double
        Dim strItemNo As String

        ' The list is refreshed when PickItem has marked it dirty, so the quantities reflect picks
        ' just made.
        If m_tabDetail_Dirty = True Then
            RefreshDetailPage()
        End If

        If m_lvwD_ListviewPrivate.Items.Count = 0 Then Return -1

        intReturnRow = -1
        For intRow = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
            ' Check Item No (Not Alias)
            strItemNo = m_lvwD_ListviewPrivate.Items(intRow).SubItems(1).Text

            If strItemNo <> InItemNo Then
                ' Wrong Item
            Else
                ' Correct Item
                ' Get Qty Picked
                dblNewTotalPickQty = CDbl2(m_lvwD_ListviewPrivate.Items(intRow).SubItems(2).Text)
                ' Remaining quantity is column 2 minus column 3. For example, 10 and 4 give 6, so
                ' the row is chosen, while 10 and 10 give 0, so the row is skipped.
                dblPickQty = CDbl2(m_lvwD_ListviewPrivate.Items(intRow).SubItems(3).Text)

                ' Check Qty
                If dblNewTotalPickQty - dblPickQty <= 0 Then
                    ' No pick required
                Else
                    ' Found line to pick
                    intReturnRow = intRow
                    Exit For
                End If
            End If
        Next intRow

        If intReturnRow < 0 Then
            ' Stock not found
            Return -2
        Else
            ' The chosen row is loaded as the current pick line before its index is returned, so
            ' callers can rely on m_PickLine matching that row.
            GetPickLineByPointer(intReturnRow)
            Return intReturnRow
        End If
    End Function

#End Region

End Class
