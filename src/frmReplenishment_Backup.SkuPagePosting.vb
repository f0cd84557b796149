' Posts picks and validates the pick-from location and pallet for the replenishment form.
' PickSO_SKU and PickWO_SKU go through the task list lvwTSK_Listview and call one stored procedure
' per row. For each posted row they move the quantity between two columns of the matching
' m_lvwD_ListviewPrivate row and then drop the row, so failed rows stay for another try. The Enter
' handlers of the location and pallet boxes resolve the typed location into m_PickupLocation and
' m_Location, which the pick functions send as @location_from, so a location must be entered and
' accepted before picking. The acknowledgement checkboxes route between tab pages, and the two TIS
' buttons open pallet lookup popups.
Option Strict Off
Option Explicit On

Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

#End Region



    '******************************************************************************************************************************
    'Pick the entered quantity for matching SOs and SKUs from the listview
    '******************************************************************************************************************************
    Private Function PickSO_SKU() As Int32

        ' Posts each task row as an SO pick and returns 0 when every row was posted, or -1 when
        ' any row is still in the list because its call returned a negative code. The command and
        ' its parameters are built once and only the line, SKU and quantity change inside the
        ' loop, so client, SO, pallets and location are the same for every row. An empty task list
        ' returns 0 without calling the procedure.
        Dim iCmd As New SqlClient.SqlCommand
        Dim I As Int32 = -1
        Dim lvwItem As ListViewItem
        Dim dblSKU_QTY_TO_PICK As Double
        Dim lngLineIndex As Int32
        Dim dblSKU_QTY As Double
        Dim lngLineNo As Int32
        Dim rdrData As SqlClient.SqlDataReader = Nothing
        Dim lngReturnCode As Int32
        Dim strMessage As String
        Dim strSQLStatus As String
        Dim strSKU As String = ""

        'Make sure the connection to SQL2K database is open
        Call TestConnection(iCmd)
        Call ShowWaitCursor()
        'Start building the Command object
        With iCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_pick_so_sku"
            .Parameters.Add(New SqlClient.SqlParameter("@client", Me.txtH_Client.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@so_no", Me.txtH_SONo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@line_no", ""))
            .Parameters.Add(New SqlClient.SqlParameter("@pallet_no_to", Me.cboTQ_PackPalletNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@despatch_station", g_UserProfile.DespatchStation))
            .Parameters.Add(New SqlClient.SqlParameter("@pallet_no_from", Me.txtTSK_PalletNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@warehouse_from", g_UserProfile.Warehouse))
            ' m_Location holds the name resolved by the location Enter handler
            ' (m_PickupLocation.Location), not the raw text of the location box.
            .Parameters.Add(New SqlClient.SqlParameter("@location_from", m_Location))
            .Parameters.Add(New SqlClient.SqlParameter("@sku_no", ""))
            .Parameters.Add(New SqlClient.SqlParameter("@sku_qty", ""))
            .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End With


        ' Per task row, column 1 is the SKU, column 2 the quantity to pick, column 3 the amount
        ' applied to the detail line on success, and column 10 the index of the owning row in
        ' m_lvwD_ListviewPrivate.
        For Each lvwItem In Me.lvwTSK_Listview.Items
            'Increment our Listview looping counter
            I = I + 1
            'Extract the ListView item variables
            strSKU = lvwItem.SubItems(1).Text
            ' Val reads leading numeric text and gives 0 for blank or non-numeric text, so an
            ' empty quantity is posted as 0 rather than raising an error.
            dblSKU_QTY_TO_PICK = Val(lvwItem.SubItems(2).Text)
            dblSKU_QTY = Val(lvwItem.SubItems(3).Text)
            lngLineIndex = Val(lvwItem.SubItems(10).Text)
            ' Column 32 of the detail row supplies @line_no; an index in column 10 outside the
            ' detail list raises here, outside the Try, and ends the whole function.
            lngLineNo = Val(m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(32).Text)

            '------ SET THE VARIABLES ----------------------------
            iCmd.Parameters("@line_no").Value = lngLineNo
            iCmd.Parameters("@sku_no").Value = strSKU
            iCmd.Parameters("@sku_qty").Value = dblSKU_QTY_TO_PICK
            '------ END SETTING VARIABLES ----------------------------

            '------ EXECUTE THE STORED PROCEDURE ---------------------
            Try
                'Execute the Stored procedure, if results the Execute method call will
                'automatically create a ReadOnly/FwdOnly recordset (SqlDataReader) for us
                'to consume
                rdrData = iCmd.ExecuteReader    'SqlClient.SqlDataReader
                ' The reader is read and closed before the output parameters are taken, because
                ' SqlClient fills output and return values only once the reader is closed.
                rdrData.Read()
                rdrData.Close()
                'Get the SQL return variables
                strSQLStatus = iCmd.Parameters("@sqlstatus").Value.ToString
                strMessage = iCmd.Parameters("@sqlmsg").Value.ToString
                'Get the stored procedure return value from the SqlCommand object
                lngReturnCode = CInt(iCmd.Parameters("RETURN_VALUE").Value)

            Catch SQLexcept As SqlClient.SqlException
                'Trap SQL Server errors
                strSQLStatus = CStr(-999)
                ' A caught error becomes a negative return code (-999 for SQL Server, -998 for
                ' anything else), so the row is left unposted and stays in the list; no message is
                ' shown here.
                strMessage = ExceptionMessage("SQL Server error", SQLexcept)
                lngReturnCode = -999
            Catch Excpt As Exception
                'Trap all other errors
                strSQLStatus = CStr(-998)
                strMessage = ExceptionMessage("Visual Basic error", Excpt)
                lngReturnCode = -998
            Finally
                ' Closes the reader when an exception came between ExecuteReader and Close, so the
                ' connection is free for the next row's call.
                If rdrData IsNot Nothing AndAlso Not rdrData.IsClosed Then rdrData.Close()
            End Try

            'Process the returned value
            If lngReturnCode >= 0 Then
                ' On success the detail row's column 4 drops and its column 3 rises by the task
                ' row's column-3 value, with Option Strict Off turning the Double back into text.
                ' Example: column 4 "12", column 3 "3" and a task value of 5 give "7" and "8".
                m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(4).Text = Val(m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(4).Text) - dblSKU_QTY
                m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(3).Text = Val(m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(3).Text) + dblSKU_QTY
                With lvwItem
                    ' Blanking Text and the first two subitems is the mark the removal loop below
                    ' looks for.
                    .Text = "" 'Show the item as picked
                    .SubItems(1).Text = "" 'Show the item as picked
                    .SubItems(2).Text = "" 'Show the item as picked
                End With
            End If

        Next
        '------ END EXECUTING THE STORED PROCEDURE ---------------------

        'Clear all SKUs picked from the listview
        Dim lvwItem_None As New ListViewItem
        ' Walks backward so that RemoveAt does not shift rows not yet visited; going forward would
        ' skip the row after each removal. Any row whose Text and SKU column are both blank is
        ' removed, including one that was already blank before posting.
        For I = lvwTSK_Listview.Items.Count - 1 To 0 Step -1
            lvwItem_None = lvwTSK_Listview.Items.Item(I)
            If lvwItem_None.Text = "" And lvwItem_None.SubItems(1).Text = "" Then
                lvwTSK_Listview.Items.RemoveAt(I)
            End If
        Next I

        Call HideWaitCursor()


        ' Rows still present here are those whose call returned a negative code.
        If lvwTSK_Listview.Items.Count > 0 Then
            Return -1
        Else
            Return 0
        End If

    End Function


    '******************************************************************************************************************************
    'Pick the entered quantity for matching WOs and SKUs from the listview
    '******************************************************************************************************************************
    Private Function PickWO_SKU() As Int32

        ' Posts each task row as a WO pick, taking task and activity numbers from the detail row.
        ' Returns -1 when any row is left in the list; otherwise it returns the return code of the
        ' last row posted, or 0 for an empty list because lngReturnCode then keeps its default.
        Dim iCmd As New SqlClient.SqlCommand
        Dim I As Int32 = -1
        Dim lvwItem As ListViewItem
        Dim dblSKU_QTY_TO_PICK As Double
        Dim dblSKU_QTY As Double
        Dim lngLineIndex As Int32
        Dim lngTaskNo As Int32
        Dim lngActivityNo As Int32
        Dim rdrData As SqlClient.SqlDataReader = Nothing
        Dim lngReturnCode As Int32
        Dim strMessage As String
        Dim strSQLStatus As String
        Dim strSKU As String = ""
        Dim blnBlankRequest As Boolean

        blnBlankRequest = False

        'Make sure the connection to SQL2K database is open
        Call TestConnection(iCmd)
        Call ShowWaitCursor()

        ' A blank request arises only when picking by WO, when the client allows a blank location
        ' for WO picks, and when either the location box or the pallet box is empty. The flag is
        ' fixed before the loop, so it applies to every row.
        If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" And (Me.txtTSK_Location.Text = "" Or Me.txtTSK_PalletNo.Text = "") Then
            blnBlankRequest = True
        End If

        'Start building the Command object
        With iCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_pick_wo_sku"
            .Parameters.Add(New SqlClient.SqlParameter("@client", Me.txtH_Client.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@wo_no", Me.txtH_WONo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@task_no", 0))
            .Parameters.Add(New SqlClient.SqlParameter("@activity_no", 0))
            .Parameters.Add(New SqlClient.SqlParameter("@pallet_no_to", Me.cboTSK_PackPalletNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@despatch_station", g_UserProfile.DespatchStation))
            .Parameters.Add(New SqlClient.SqlParameter("@pallet_no_from", Me.txtTSK_PalletNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@warehouse_from", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlClient.SqlParameter("@location_from", m_Location))
            .Parameters.Add(New SqlClient.SqlParameter("@sku_no", ""))
            .Parameters.Add(New SqlClient.SqlParameter("@sku_qty", 0))
            .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End With

        For Each lvwItem In Me.lvwTSK_Listview.Items

            'Increment our Listview looping counter
            I = I + 1
            'Extract the ListView item variables
            strSKU = lvwItem.SubItems(1).Text
            dblSKU_QTY_TO_PICK = Val(lvwItem.SubItems(2).Text)
            dblSKU_QTY = Val(lvwItem.SubItems(3).Text)
            lngLineIndex = Val(lvwItem.SubItems(10).Text)
            lngTaskNo = Val(m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(D_LV_TASK_NO).Text)
            lngActivityNo = Val(m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(D_LV_ACTIVITY_NO).Text)

            '------ SET THE VARIABLES ----------------------------
            iCmd.Parameters("@task_no").Value = lngTaskNo
            iCmd.Parameters("@activity_no").Value = lngActivityNo
            iCmd.Parameters("@sku_no").Value = strSKU
            iCmd.Parameters("@sku_qty").Value = dblSKU_QTY_TO_PICK

            If blnBlankRequest Then
                ' In a blank request each row's pallet and location come from columns 10 and 12 of
                ' its detail row instead of the header boxes. Because the flag is the same for all
                ' rows, every row overwrites these two parameters before its own call.
                iCmd.Parameters("@pallet_no_from").Value = m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(10).Text
                iCmd.Parameters("@location_from").Value = m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(12).Text
            End If
            '------ END SETTING VARIABLES ----------------------------

            '------ EXECUTE THE STORED PROCEDURE ---------------------
            Try
                'Execute the Stored procedure, if results the Execute method call will
                'automatically create a ReadOnly/FwdOnly recordset (SqlDataReader) for us
                'to consume
                rdrData = iCmd.ExecuteReader    'SqlClient.SqlDataReader
                rdrData.Read()
                rdrData.Close()
                'Get the SQL return variables
                strSQLStatus = iCmd.Parameters("@sqlstatus").Value.ToString
                strMessage = iCmd.Parameters("@sqlmsg").Value.ToString
                'Get the stored procedure return value from the SqlCommand object
                lngReturnCode = CInt(iCmd.Parameters("RETURN_VALUE").Value)

            Catch SQLexcept As SqlClient.SqlException
                'Trap SQL Server errors
                strSQLStatus = CStr(-999)
                strMessage = ExceptionMessage("SQL Server error", SQLexcept)
                lngReturnCode = -999
            Catch Excpt As Exception
                'Trap all other errors
                strSQLStatus = CStr(-998)
                strMessage = ExceptionMessage("Visual Basic error", Excpt)
                lngReturnCode = -998
            Finally
                If rdrData IsNot Nothing AndAlso Not rdrData.IsClosed Then rdrData.Close()
            End Try

            'Process the returned value
            If lngReturnCode >= 0 Then
                ' Same quantity move as in PickSO_SKU: detail column 4 falls and column 3 rises by
                ' the task row's column-3 value.
                m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(4).Text = Val(m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(4).Text) - dblSKU_QTY
                m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(3).Text = Val(m_lvwD_ListviewPrivate.Items.Item(lngLineIndex).SubItems(3).Text) + dblSKU_QTY
                With lvwItem
                    .Text = "" 'Show the item as picked    
                    .SubItems(1).Text = "" 'Show the item as picked
                    .SubItems(2).Text = "" 'Show the item as picked
                End With
            End If

        Next

        '------ END EXECUTING THE STORED PROCEDURE ---------------------

        'Clear all SKUs picked from the listview
        Dim lvwItem_None As New ListViewItem
        For I = lvwTSK_Listview.Items.Count - 1 To 0 Step -1
            lvwItem_None = lvwTSK_Listview.Items.Item(I)
            If lvwItem_None.Text = "" And lvwItem_None.SubItems(1).Text = "" Then
                lvwTSK_Listview.Items.RemoveAt(I)
            End If
        Next I

        Call HideWaitCursor()

        If lvwTSK_Listview.Items.Count > 0 Then
            Return -1
        Else
            ' Reached only when every row was posted or the list was empty.
            Return lngReturnCode
        End If

    End Function

    ''' <summary>
    ''' On Enter, resolves the typed location into m_PickupLocation and keeps the resolved name in
    ''' m_Location for the pick functions. A failed check digit or a status other than AVAIL plays
    ''' the error sound, shows a message and returns focus to the location box; m_Location is not
    ''' cleared in either case.
    ''' </summary>
    Private Sub txtTSK_Location_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_Location.KeyUp

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtTSK_Location)
            m_Location = txtTSK_Location.Text

            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                m_PickupLocation.Warehouse = g_UserProfile.Warehouse
                ' With check digits on, the typed text is given as location plus check digit; an
                ' empty resolved Location is how the code detects a wrong check digit.
                m_PickupLocation.LocationWithCheckdigit = m_Location

                If m_PickupLocation.Location = "" Then
                    Sound_Error()
                    ErrorMsgBox("Incorrect checkdigit specified for Picking location.", Me.Text)
                    SetFocusTextbox(txtTSK_Location, False)
                    Exit Sub
                End If
            Else
                m_PickupLocation.Warehouse = g_UserProfile.Warehouse
                m_PickupLocation.Location = m_Location
            End If

            ' m_Location now holds m_PickupLocation.Location rather than the typed text.
            m_Location = m_PickupLocation.Location

            If m_PickupLocation.AvailStatus <> "AVAIL" Then
                'Sound the audible warning
                Sound_Error()
                'Display the error
                If m_PickupLocation.AvailStatus = "" Then
                    ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
                Else
                    ErrorMsgBox(m_Location & " is a " & m_PickupLocation.AvailStatus & " location and cannot be used.", Me.Text)
                End If
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If

            ' Focus moves on to the pallet box only while it is still empty.
            If Me.txtTSK_PalletNo.Text = "" Then
                SetFocusTextbox(txtTSK_PalletNo, False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' On Enter, requires a location and resolves it again when the box no longer matches
    ''' m_PickupLocation. It then rejects a location that is not AVAIL and checks that a typed
    ''' pallet is in the user's warehouse and in the resolved location. A blank pallet passes
    ''' without the pallet checks.
    ''' </summary>
    Private Sub txtTSK_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_PalletNo.KeyUp

        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtTSK_PalletNo)

            If Me.txtTSK_Location.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Location From must first be specified.", Me.Text)
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If

            ' The result of the earlier Enter is reused only when the typed text is the resolved
            ' location itself. Otherwise, for example with its check digit, the location is
            ' resolved again here.
            If txtTSK_Location.Text <> m_PickupLocation.Location Then
                m_Location = Me.txtTSK_Location.Text

                If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                    m_PickupLocation.Warehouse = g_UserProfile.Warehouse
                    m_PickupLocation.LocationWithCheckdigit = m_Location

                    If m_PickupLocation.Location = "" Then
                        Sound_Error()
                        ErrorMsgBox("Incorrect checkdigit specified for Location.", Me.Text)
                        SetFocusTextbox(txtTSK_Location, False)
                        Exit Sub
                    End If
                Else
                    m_PickupLocation.Warehouse = g_UserProfile.Warehouse
                    m_PickupLocation.Location = m_Location
                End If

                m_Location = m_PickupLocation.Location
            End If

            ' The status is checked even when no new resolution took place. After an error in the
            ' location handler, m_PickupLocation still holds the rejected location, so this check
            ' stops a pallet being accepted against it.
            If m_PickupLocation.AvailStatus <> "AVAIL" Then
                'Sound the audible warning
                Sound_Error()
                'Display the error
                If m_PickupLocation.AvailStatus = "" Then
                    ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
                Else
                    ErrorMsgBox(m_Location & " is a " & m_PickupLocation.AvailStatus & " location and cannot be used.", Me.Text)
                End If
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If

            ' m_PalletInfo is set to this client and pallet before its Warehouse and Location are
            ' compared below.
            m_PalletInfo.ListProcessingMode = 0
            m_PalletInfo.Client = Me.txtH_Client.Text
            m_PalletInfo.PalletNo = Me.txtTSK_PalletNo.Text

            If Me.txtTSK_PalletNo.Text <> "" Then

                If m_PalletInfo.Warehouse <> g_UserProfile.Warehouse Then
                    'Sound the audible warning
                    Sound_Error()
                    'Display the error
                    ErrorMsgBox("Pallet " & Me.txtTSK_PalletNo.Text & " is currently in the " & m_PalletInfo.Warehouse & " warehouse and cannot be transacted from the " & g_UserProfile.Warehouse & " warehouse!", Me.Text)
                    ' A rejected pallet is cleared from the box, so the next Enter needs a new
                    ' pallet number.
                    Me.txtTSK_PalletNo.Text = ""
                    SetFocusTextbox(txtTSK_PalletNo, False)
                    Exit Sub
                End If

                ' The pallet's location is compared with m_PickupLocation.Location rather than
                ' with the text of the location box.
                If m_PalletInfo.Location <> m_PickupLocation.Location Then

                    'Sound the audible warning
                    Sound_Error()
                    'Display the error
                    ErrorMsgBox("Pallet " & Me.txtTSK_PalletNo.Text & " is currently in location " & m_PalletInfo.Location & " and cannot be transacted from the " & m_PickupLocation.Location & " location!", Me.Text)
                    ' No Exit Sub is needed here because this is the last step of the handler.
                    Me.txtTSK_PalletNo.Text = ""
                    SetFocusTextbox(txtTSK_PalletNo, False)

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Shared by the four acknowledgement checkboxes. Checking one turns it green and opens the
    ''' page of the next visible, unchecked box in the cycle A1, A2, A3, A4 and back to A1 (pages 3,
    ''' 4, 5 and 6), or page 2 when none is left. Unchecking one turns it red. Example: checking A2
    ''' while A3 is hidden and A4 is visible and unchecked opens page 6.
    ''' </summary>
    Private Sub chkA1_Acknowledge_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA1_Acknowledge.CheckStateChanged, chkA2_Acknowledge.CheckStateChanged, chkA3_Acknowledge.CheckStateChanged, chkA4_Acknowledge.CheckStateChanged

        Dim chkCheckBox As System.Windows.Forms.CheckBox
        chkCheckBox = CType(sender, System.Windows.Forms.CheckBox)

        If chkCheckBox.Checked = True Then
            chkCheckBox.BackColor = System.Drawing.Color.GreenYellow

            ' Each case starts its search at the box after the one just checked and wraps around,
            ' so a box never sends the user to its own page.
            Select Case chkCheckBox.Name
                Case Is = "chkA1_Acknowledge"
                    If chkA2_Acknowledge.Visible = True And chkA2_Acknowledge.Checked = False Then
                        SwitchTabPage(4, True)
                    ElseIf chkA3_Acknowledge.Visible = True And chkA3_Acknowledge.Checked = False Then
                        SwitchTabPage(5, True)
                    ElseIf chkA4_Acknowledge.Visible = True And chkA4_Acknowledge.Checked = False Then
                        SwitchTabPage(6, True)
                    Else
                        SwitchTabPage(2, True)
                    End If

                Case Is = "chkA2_Acknowledge"
                    If chkA3_Acknowledge.Visible = True And chkA3_Acknowledge.Checked = False Then
                        SwitchTabPage(5, True)
                    ElseIf chkA4_Acknowledge.Visible = True And chkA4_Acknowledge.Checked = False Then
                        SwitchTabPage(6, True)
                    ElseIf chkA1_Acknowledge.Visible = True And chkA1_Acknowledge.Checked = False Then
                        SwitchTabPage(3, True)
                    Else
                        SwitchTabPage(2, True)
                    End If

                Case Is = "chkA3_Acknowledge"
                    If chkA4_Acknowledge.Visible = True And chkA4_Acknowledge.Checked = False Then
                        SwitchTabPage(6, True)
                    ElseIf chkA1_Acknowledge.Visible = True And chkA1_Acknowledge.Checked = False Then
                        SwitchTabPage(3, True)
                    ElseIf chkA2_Acknowledge.Visible = True And chkA2_Acknowledge.Checked = False Then
                        SwitchTabPage(4, True)
                    Else
                        SwitchTabPage(2, True)
                    End If

                Case Is = "chkA4_Acknowledge"
                    If chkA1_Acknowledge.Visible = True And chkA1_Acknowledge.Checked = False Then
                        SwitchTabPage(3, True)
                    ElseIf chkA2_Acknowledge.Visible = True And chkA2_Acknowledge.Checked = False Then
                        SwitchTabPage(4, True)
                    ElseIf chkA3_Acknowledge.Visible = True And chkA3_Acknowledge.Checked = False Then
                        SwitchTabPage(5, True)
                    Else
                        SwitchTabPage(2, True)
                    End If

                Case Else
                    ' Any other sender name falls back to page 2.
                    SwitchTabPage(2, True)

            End Select

        Else
            ' Unchecking only marks the box red; no page change follows.
            chkCheckBox.BackColor = System.Drawing.Color.Red
        End If

    End Sub

    ''' <summary>
    ''' When picking by WO, the button only records the current page in m_PreviousTabControlPage and
    ''' goes to page 1. Otherwise it needs a selected detail line (m_PickLine.ItemNo), and it opens
    ''' the matching-pallets popup for the SO and the line's TaskActivityNo, which fills
    ''' txtTIS_Location.
    ''' </summary>
    Private Sub btnTIS_Location_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTIS_Location.Click

        If rbH_PickByWO.Checked = True Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(1, True)
        Else
            If m_PickLine.ItemNo = "" Then
                Sound_Error()
                ErrorMsgBox("Please select a Sales Detail line.", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(1, True)
            Else
                ' Records which button opened the popup before the popup fills
                ' txtTIS_Location.
                m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
                g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTIS_Location, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Behaves like the location button when picking by WO. Otherwise a location must be entered
    ''' first. With check digits on, that location must also have been resolved into
    ''' m_PickupLocation with AVAIL status, and the popup then fills txtTIS_PalletNo. Without check
    ''' digits, availability is not checked here.
    ''' </summary>
    Private Sub btnTIS_PalletFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTIS_PalletFrom.Click

        If Me.rbH_PickByWO.Checked = True Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(1, True)
        Else
            If Me.txtTIS_Location.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Location must be specified!", Me.Text)
            Else
                ' And evaluates both sides; the condition holds only when check digits are on and
                ' the resolved location is missing or not AVAIL.
                If g_WarehouseInfo.CheckDigit_Flag = "Y" And (m_PickupLocation.Location = "" Or m_PickupLocation.AvailStatus <> "AVAIL") Then
                    Sound_Error()
                    ErrorMsgBox("Location with valid checkdigit must be specified!", Me.Text)
                    Exit Sub
                End If
                ' Records the name of the button that was pressed before the popup fills the
                ' pallet box, as the location button does.
                m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
                g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTIS_PalletNo, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)
            End If
        End If

    End Sub

End Class
