' Validates a pick entered on the RF picking form and posts it through a sales-order or work-order
' pick routine. It then logs the pick in the history list and moves the user to the next page. A
' second routine asks a stored procedure for stock that matches the current sales-order line and
' takes the first pallet in the user's warehouse as the suggested from location and pallet. A
' third reverses one picked row through another stored procedure and reports the outcome. The pick
' checks rely on m_ClientInfo, m_ProductInfo, m_SOHeader and m_PickLine already holding the
' current client, product, order and line.
Imports System.Data.SqlClient

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

    '##############################################################################################
    '##############################################################################################

#Region "Pick - Support Fnxs"

#Region "Pick - Pick Item"

    '##############################################################################################

    Private Function PickItem() As Boolean
        ' Return code from the pick routine: a positive value means the whole order is finished,
        ' zero means this line was picked, and a negative value means the pick failed.
        Dim intRetCode As Integer
        Dim decQtyPicked As Decimal
        Dim lvwItem As ListViewItem

        '------------------------------------------------------------
        'Checks
        '------------------------------------------------------------
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            ' Records the page the user was on before jumping back to header page 0 to fix the
            ' client.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_Client, False)
            Return False
        End If

        '07Nov2013 - PickAttr(i ) selection page.
        If Me.m_CheckAttrPage1 = True Then
            If Me.chkA1_Acknowledge.Visible And Me.chkA1_Acknowledge.Checked = False Then
                Me.SwitchTabPage(3, True)
                Exit Function
            End If
        End If
        If Me.m_CheckAttrPage2 = True Then
            If Me.chkA2_Acknowledge.Visible And Me.chkA2_Acknowledge.Checked = False Then
                Me.SwitchTabPage(4, True)
                Exit Function
            End If
        End If
        If Me.m_CheckAttrPage3 = True Then
            If Me.chkA3_Acknowledge.Visible And Me.chkA3_Acknowledge.Checked = False Then
                Me.SwitchTabPage(5, True)
                Exit Function
            End If
        End If
        If Me.m_CheckAttrPage4 = True Then
            If Me.chkA4_Acknowledge.Visible And Me.chkA4_Acknowledge.Checked = False Then
                Me.SwitchTabPage(6, True)
                Exit Function
            End If
        End If

        ' The header radio button picks the mode: SO mode needs an order number and status, while
        ' WO mode only needs a work order number.
        If rbH_PickBySO.Checked Then
            'Pick by SO
            If txtH_SONo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Sales Order No must be specified.", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(0, True)
                SetFocusTextbox(txtH_SONo, False)
                Return False
            End If

            ' The order must be WAITING or PICKING, so an order in any other status, such as
            ' CLOSED, is rejected here.
            If Not m_SOHeader.Status2 = "WAITING" And Not m_SOHeader.Status2 = "PICKING" Then
                Sound_Error()
                ErrorMsgBox("For Picking by SO, the Sales Order must be in WAITING or PICKING status.", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(0, True)
                SetFocusTextbox(txtH_SONo, False)
                Return False
            End If
        Else
            'Pick by WO
            If txtH_WONo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Work Order No must be specified.", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(0, True)
                SetFocusTextbox(txtH_WONo, False)
                Return False
            End If
        End If

        If cboTQ_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Packing (Shipping) Pallet No must be specified.", Me.Text)
            cboTQ_PackPalletNo.Focus()
            Return False
        End If

        If txtTQ_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            Return False
        End If

        ' In WO mode, if the client flag is "Y", a blank location takes the work order's suggested
        ' from location and also updates m_Location. Otherwise a blank location stops the pick.
        If txtTQ_Location.Text = "" Then
            If rbH_PickByWO.Checked And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                txtTQ_Location.Text = txtTQ_WOLocationFrom.Text
                m_Location = txtTQ_WOLocationFrom.Text
            Else
                Sound_Error()
                ErrorMsgBox("Location From must be specified.", Me.Text)
                SetFocusTextbox(txtTQ_Location, False)
                Return False
            End If
        End If

        ' Same fallback for the pallet, except no member field is updated, only the textbox.
        If txtTQ_PalletNo.Text = "" Then
            If rbH_PickByWO.Checked And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text
            Else
                Sound_Error()
                ErrorMsgBox("Pallet From must be specified.", Me.Text)
                SetFocusTextbox(txtTQ_PalletNo, False)
                Return False
            End If
        End If

        '##############################################################################################
        'Serial Track -- This product is not Serial Tracked if flag = O
        If m_ProductInfo.SerialNoFlag <> "O" Then
            'Picking Part
            'This product is either Partial/Conditional/Tracked
            If btnTQ_Serial.Visible Then
                ' Every product whose serial flag is not "O" takes this route while the serial
                ' button is visible. The user is sent to page 15 and False is returned, so the
                ' quantity pick below is never reached from here in that case.
                If Me.lvwTS_Listview.Items.Count = 0 Then
                    ' The offer to auto-load all remaining serials on the pallet is made only when
                    ' the serial grid is still empty and the flag is Y or T. A Yes answer is
                    ' stored in m_LoadAllSerialsFromPallet_Mode.
                    If InStr("YT", m_ProductInfo.SerialNoFlag) > 0 Then
                        If YesNoMsgBox("Do you want to automatically load all remaining serials on pallet " & txtTQ_PalletNo.Text & " into the ""Trx (Serial)"" grid?", "Serial Tracking Picking", 7) = MsgBoxResult.Yes Then
                            m_LoadAllSerialsFromPallet_Mode = 1
                        End If
                    End If
                End If
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(15, True)
                Return False
            End If
        End If

        '------------------------------------------------------------
        'Check for over-pick
        decQtyPicked = m_ProductInfo.CalcLowestUOMQty(txtTQ_UOM.Text, Val(txtTQ_Qty.Text))

        ' The entered quantity is converted to the product's lowest UOM before it is compared with
        ' the open quantity. For example, 2 cases of 12 give 24, which is more than an open
        ' quantity of 20. That is blocked only when the client's over-pick flag is "N". The open
        ' quantity is read from txtTQ_WOQtyOpen in both SO and WO mode.
        If decQtyPicked > Val(txtTQ_WOQtyOpen.Text) Then
            If m_ClientInfo.PickingAllowOverPickFlag = "N" Then
                Sound_Error()
                ErrorMsgBox("Pick qty (" & txtTQ_Qty.Text & " " & txtTQ_UOM.Text & ") is greater than open qty (" & txtTQ_WOQtyOpen.Text & " " & lblTQ_WOUOM.Text & ")." & vbCrLf & vbCrLf & _
                            "Overpicking is not allowed for client " & txtH_Client.Text & "!", Me.Text)
                SetFocusTextbox(txtTQ_Qty, False)
                Return False
            End If
        End If
        '##############################################################################################

        If rbH_PickBySO.Checked Then
            ' Only the WO call is wrapped in a Try, and an exception there shows a message and
            ' returns False without touching the history list.
            intRetCode = RF3_PICK_PICK_SO_QTY()
        Else
            Try
                intRetCode = RF3_PICK_PICK_WO_QTY()
            Catch ex As SqlException
                Sound_Beep3()
                ErrorMsgBox("SQL Exception error from frmPicking.PickItem when calling RF3_PICK_PICK_WO_QTY" & vbCrLf & vbCrLf & ex.Message, "SQL EXCEPTION ERROR")
                Return False
            Catch ex As Exception
                Sound_Beep3()
                ErrorMsgBox("General Exception error from frmPicking.PickItem when calling RF3_PICK_PICK_WO_QTY" & vbCrLf & vbCrLf & ex.Message, "EXCEPTION ERROR")
                Return False
            End Try
        End If

        ' Any non-negative result is logged. The new row goes to the top of the history list and
        ' is numbered one past the current count, so the latest pick carries the highest number.
        ' The two blank subitems keep the later columns in their positions.
        If intRetCode >= 0 Then
            btnTQ_ViewPallet.ForeColor = Color.Red
            m_tabDetail_Dirty = True

            lvwItem = New ListViewItem
            With lvwItem
                .Text = CStr(lvwTH_Listview.Items.Count + 1)
                .SubItems.Add(txtTQ_ItemNo.Text)
                .SubItems.Add("")
                .SubItems.Add("")
                .SubItems.Add(txtTQ_Qty.Text)
                .SubItems.Add(txtH_SONo.Text)
                .SubItems.Add(txtH_WONo.Text)
                .SubItems.Add(DateTime.Now.ToShortTimeString)
                .SubItems.Add(txtTQ_UOM.Text)
            End With
            lvwTH_Listview.Items.Insert(0, lvwItem)
        End If

        ' Order complete: after the message, the form goes back to the header page and is cleared,
        ' and focus moves to the order number field that matches the current mode.
        If intRetCode > 0 Then
            Sound_PickCompleted()
            If rbH_PickBySO.Checked Then
                InfoMsgBox("All items for Sales Order picked." & vbCrLf & vbCrLf & vbCrLf & _
                            "Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
            Else
                InfoMsgBox("All items for Pick Order picked." & vbCrLf & vbCrLf & vbCrLf & _
                           "Pick Order " & txtH_WONo.Text & " completed.", Me.Text)
            End If

            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            ClearAll()

            If rbH_PickBySO.Checked Then
                SetFocusTextbox(txtH_SONo, False)
            Else
                SetFocusTextbox(txtH_WONo, False)
            End If
            Return True
        ElseIf intRetCode = 0 Then
            ' Line picked: the optional "Picked OK" summary is shown only when the client flag is
            ' "Y". Then the transaction page is cleared, the next pick line is loaded, and page 2
            ' is shown.
            Sound_OK()
            If m_ClientInfo.PickingDisplayPickedOKMsgFlag = "Y" Then
                InfoMsgBox("Picked OK" & vbCrLf & vbCrLf & _
                            "Item : " & txtTQ_ItemNo.Text & vbCrLf & txtTQ_ItemDescription.Text & vbCrLf & vbCrLf & _
                            "Qty  : " & txtTQ_Qty.Text & " " & txtTQ_UOM.Text & vbCrLf & vbCrLf & _
                            "From : " & txtTQ_PalletNo.Text & vbCrLf & _
                            "Loc  : " & txtTQ_Location.Text & vbCrLf, Me.Text)
            End If

            ClearTrxPage()
            GetNextPickLine()
            SwitchTabPage(2, True)
            Return True
        ElseIf intRetCode < 0 Then
            Return False
        Else
            Return True
        End If
    End Function

#End Region

    '##############################################################################################

    Private Sub GetSOLineMatchingPallet()
        ' Fills the suggested from location and pallet for the current SO line, but only in SO
        ' mode, with an order number and a line number of 1 or more, and while no from location or
        ' pallet has been set yet.
        Dim cmdTemp As SqlCommand
        Dim intReturnValue As Integer
        Dim drTemp As SqlDataReader
        Dim intRecCount As Integer
        Dim strWarehouse As String
        Dim strMsg As String

        'Only find line if pick by SO
        If Not rbH_PickBySO.Checked Then Exit Sub

        'Only find line if SO no & line no have been specified
        If txtH_SONo.Text = "" Or m_PickLine.TaskActivityNo < 1 Then Exit Sub

        'If forced from/to pallet, no need to find.
        If txtTQ_WOLocationFrom.Text <> "" Then Exit Sub
        ' A non-empty from location or pallet means a source is already set, so no lookup is made
        ' and the existing values stay.
        If txtTQ_WOPalletFrom.Text <> "" Then Exit Sub

        ' m_TQ_Warehouse doubles as the found flag, and it is set again only when a row from the
        ' user's warehouse is read.
        m_TQ_Warehouse = ""

        cmdTemp = New SqlCommand
        drTemp = Nothing

        TestConnection(cmdTemp)

        cmdTemp.CommandType = CommandType.StoredProcedure
        cmdTemp.CommandText = "rf3_pick_find_so_line_matching_pallet"

        cmdTemp.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdTemp.Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))

        cmdTemp.Parameters.Add(New SqlParameter("@line_no", m_PickLine.TaskActivityNo))

        ' Besides the status and message outputs, the return value parameter carries the
        ' procedure's result code, which later selects the error message.
        cmdTemp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmdTemp.Parameters("@sqlstatus").Direction = ParameterDirection.Output

        cmdTemp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmdTemp.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        cmdTemp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTemp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        intRecCount = 0

        ' If the reader cannot be opened, drTemp stays Nothing, so the read block is skipped. The
        ' code -996 or -997 and its message are kept, but neither code matches a case in the
        ' Select below, so no message box follows. The -997 branch is labelled "Timeout Error" for
        ' every non-SQL exception.
        Try
            drTemp = cmdTemp.ExecuteReader
        Catch ex As SqlException
            intReturnValue = -996
            strMsg = ExceptionMessage("SQL Exception", ex, cmdTemp)
        Catch ex As Exception
            intReturnValue = -997
            strMsg = ExceptionMessage("Timeout Error", ex, cmdTemp)
        End Try

        If drTemp IsNot Nothing Then
            Try
                ' Rows are counted until the first one in the user's warehouse, and reading stops
                ' there. For example, with three rows where the second matches, intRecCount ends
                ' at 2 and the second row's location and pallet are used.
                While drTemp.Read
                    intRecCount += 1

                    strWarehouse = drTemp.Item("warehouse").ToString

                    If strWarehouse = g_UserProfile.Warehouse Then
                        'found the pallet that matches the warehouse user is currently in

                        'from location
                        txtTQ_WOLocationFrom.Text = drTemp.Item("location").ToString

                        'from pallet
                        txtTQ_WOPalletFrom.Text = drTemp.Item("pallet_no").ToString

                        m_TQ_Warehouse = strWarehouse
                        ' rec_num is converted with CLng, so a null value would raise an error
                        ' inside this Try and land in the -998 branch.
                        m_TQ_Recnum = CLng(drTemp.Item("rec_num"))

                        txtTQ_ItemDescription.Text = m_PickLine.ItemNo & " - " & m_PickLine.ItemDescription
                        txtTQ_ItemDescription.Tag = m_PickLine.ItemNo

                        txtTQ_Grade.Text = m_PickLine.Grade

                        Exit While
                    End If
                End While

                ' The reader is closed before the return value and @sqlmsg are read, because a
                ' SqlCommand's output and return parameters are filled only once its reader is
                ' closed.
                drTemp.Close()

                intReturnValue = CInt(cmdTemp.Parameters("RETURN_VALUE").Value)
                strMsg = Convert.ToString(cmdTemp.Parameters("@sqlmsg").Value)
            Catch ex As SqlException
                intReturnValue = -999
                strMsg = ExceptionMessage("SQL Exception", ex, cmdTemp)
            Catch ex As Exception
                intReturnValue = -998
                strMsg = ExceptionMessage("Visual Basic error", ex)
            Finally
                drTemp.Close()
            End Try
        End If

        '------------------------------------------------------------
        If m_TQ_Warehouse = "" Then
            'did not find a pallet with the warehouse user is currently in...
            If intRecCount > 0 Then
                ' Rows came back, but none was in the user's warehouse, so the message names the
                ' warehouse the user is in.
                Sound_Error()
                ErrorMsgBox("There are matching stocks for Sales Order line (" & txtH_SONo.Text & "," & m_PickLine.TaskActivityNo & "), but these pallets are not in the warehouse (" & g_UserProfile.Warehouse & ") you are currently in.", Me.Text)
            Else
                'zero shows the line was found, but has no matching product that can be picked by the code below
                Select Case intReturnValue
                    ' With no rows, only codes -1 and 4 show the procedure's own message, while -2
                    ' and -3 show fixed text. Any other code, zero included, shows nothing and
                    ' leaves the from fields blank.
                    Case -1, 4
                        Sound_Error()
                        ErrorMsgBox(strMsg, Me.Text)
                    Case -2
                        Sound_Error()
                        ErrorMsgBox("This sales detail line has been released for picking by Work Order, and can no longer be picked by Sales Order.", Me.Text)
                    Case -3
                        Sound_Error()
                        ErrorMsgBox("There is no inventory to match the line item in Sales Order line (" & txtH_SONo.Text & "," & m_PickLine.TaskActivityNo & ").", Me.Text)
                End Select
            End If
        Else
            ' The zone shown is read back from m_TempLocation after its warehouse and location
            ' have been set, in that order.
            m_TempLocation.Warehouse = m_TQ_Warehouse
            m_TempLocation.Location = txtTQ_WOLocationFrom.Text
            txtTQ_WOZoneFrom.Text = m_TempLocation.Zone
        End If
    End Sub

    ''' <summary>
    ''' Reverses one picked row by its row id through rf3_pick_unpick_dd_qty, tells the user the
    ''' outcome, and returns the procedure's code, with -999 or -998 when the call itself fails.
    ''' </summary>
    Private Function RF3_PICK_UNPICK_DD_QTY(ByVal InDDRowID As Long) As Integer
        Dim cmdCheck As SqlCommand
        Dim strMsg As String
        Dim strSqlStatus As String
        Dim intReturnCode As Integer

        cmdCheck = New SqlCommand
        TestConnection(cmdCheck)
        ShowWaitCursor()

        cmdCheck.CommandType = CommandType.StoredProcedure
        cmdCheck.CommandText = "rf3_pick_unpick_dd_qty"

        cmdCheck.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdCheck.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        cmdCheck.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmdCheck.Parameters("@sqlstatus").Direction = ParameterDirection.InputOutput
        ' @sqlstatus is sent in as 1 or 0 according to the client's debug flag and is read back as
        ' text after the call.
        cmdCheck.Parameters("@sqlstatus").Value = IIf(m_ClientInfo.DebugEnabledFlag, 1, 0)

        cmdCheck.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmdCheck.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        cmdCheck.Parameters.Add(New SqlParameter("@dd_row_id", SqlDbType.BigInt))
        cmdCheck.Parameters("@dd_row_id").Value = InDDRowID
        cmdCheck.Parameters("@dd_row_id").Direction = ParameterDirection.Input

        cmdCheck.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdCheck.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            cmdCheck.ExecuteNonQuery()

            strSqlStatus = cmdCheck.Parameters("@sqlstatus").Value.ToString
            strMsg = cmdCheck.Parameters("@sqlmsg").Value.ToString

            intReturnCode = CInt(cmdCheck.Parameters("RETURN_VALUE").Value)
        Catch ex As SqlException
            ' Both catch branches set the status text and the return code to the same negative
            ' value, so the check below always treats an exception as a failure.
            strSqlStatus = CStr(-999)
            intReturnCode = CInt(strSqlStatus)
            strMsg = ExceptionMessage("SQL Exception", ex, cmdCheck)
        Catch ex As Exception
            strSqlStatus = CStr(-998)
            intReturnCode = CInt(strSqlStatus)
            strMsg = ExceptionMessage("Visual Basic error", ex)
        End Try

        ' Every exception is caught above, so this line always runs and the wait cursor is never
        ' left showing.
        HideWaitCursor()

        ' Only a negative code counts as failure, and the message includes the numeric code. Zero
        ' or any positive value is reported as a completed unpick.
        If intReturnCode < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & intReturnCode.ToString & vbCrLf & vbCrLf & strMsg, "Unpick Item")
        Else
            'unpick OK
            Sound_OK()
            InfoMsgBox("Unpick completed!", "Unpick Item")
        End If

        Return intReturnCode

    End Function

#End Region
End Class
