' Posts the SKU picks scanned on the task tab to the database and validates the source location
' and pallet scanned for them. The post button checks the required fields, then
' TSK_PostTrx_Processing calls either the sales order routine or the pick order routine. Each
' routine makes one stored procedure call per row of lvwTSK_Listview. Each row points by index
' into m_lvwD_ListviewPrivate, whose quantity columns are adjusted when its call succeeds, and
' posted rows are removed so a retry sends only what is left. The location and pallet Enter
' handlers fill m_PickingLocation, m_Location and m_PalletInfo, and m_Location becomes the source
' location the posting routines send.
Imports System.Data.SqlClient
Imports WMS_RF3.clsPalletInfo

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Tab: TASK "

    ''' <summary>
    ''' Validates the task tab, posts the scanned rows and then resets the screen according to the
    ''' result code returned by TSK_PostTrx_Processing.
    ''' </summary>
    Private Sub btnTSK_PostTrx_Click(sender As System.Object, e As System.EventArgs) _
    Handles btnTSK_PostTrx.Click

        Dim lErrorInProcessing As Integer
        Dim lb_ValidateLocationPallet As Boolean

        If cboTSK_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Despatch Pallet No must be specified.", Me.Text)
            cboTSK_PackPalletNo.Focus()
            Exit Sub
        End If

        ' Location From and Pallet From are mandatory except when picking by pick order for a
        ' client whose PickByWOAllowBlankLocationFlag is "Y". In that case PickWO_SKU takes the
        ' pallet and location from each detail row instead.
        lb_ValidateLocationPallet = True

        If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
            lb_ValidateLocationPallet = False
        End If

        If lb_ValidateLocationPallet = True Then
            If txtTSK_Location.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Location From must be specified.", Me.Text)
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If

            If txtTSK_PalletNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Pallet From must be specified.", Me.Text)
                SetFocusTextbox(txtTSK_PalletNo, False)
                Exit Sub
            End If
        End If

        ' A negative result means rows remain unposted and the screen is left as it is so POST TRX
        ' can be pressed again. Zero means everything was posted. A positive result, which only
        ' PickWO_SKU can produce, also means the order is finished, so both blocks below run.
        lErrorInProcessing = TSK_PostTrx_Processing()

        ' After a full post the task panel goes back to its pre-scan state, the source location
        ' and pallet are cleared, and the next pick line is loaded.
        If lErrorInProcessing >= 0 Then
            cboTSK_PackPalletNo.Enabled = True
            txtTSK_Location.ReadOnly = False
            txtTSK_PalletNo.ReadOnly = False
            btnTSK_Clear.Enabled = True
            txtTSK_SkuNo.Text = ""
            txtTSK_ScanQtyTotal.Text = ""
            lvwTSK_Listview.Items.Clear()
            cboTSK_ActionMode.SelectedIndex = 0

            Panel_TSK.Enabled = False
            btnTSK_StartScan.Enabled = True
            btnTSK_AbortScan.Enabled = False
            btnTSK_PostTrx.Enabled = False

            txtTSK_PalletNo.Text = ""
            txtTSK_Location.Text = ""
            m_Location = ""
            txtTSK_WOZoneFrom.Text = ""

            m_tabDetail_Dirty = True
            GetNextPickLine()
        End If

        ' Order complete: show the completion message, return to the first tab, clear everything
        ' and put focus on the order number field for the active pick mode.
        If lErrorInProcessing > 0 Then
            Sound_PickCompleted()
            If rbH_PickBySO.Checked = True Then
                InfoMsgBox("All items for Sales Order picked." & vbNewLine & vbNewLine & vbNewLine & _
                   "Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
            Else
                InfoMsgBox("All items for Pick Order picked." & vbNewLine & vbNewLine & vbNewLine & _
                   "Pick Order " & txtH_WONo.Text & " completed.", Me.Text)
            End If

            ' The current page is recorded as the previous one before switching to tab 0.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            ClearAll()

            If rbH_PickBySO.Checked = True Then
                SetFocusTextbox(txtH_SONo, False)
            Else
                SetFocusTextbox(txtH_WONo, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Dispatches to the sales order or pick order posting routine and turns a negative result into
    ''' a retry prompt. The routine's result code is passed through unchanged to the button handler.
    ''' </summary>
    Private Function TSK_PostTrx_Processing() As Integer

        Dim lErrorInProcessing As Integer

        ' With no scanned rows nothing is sent to the database, and 0 is returned so the caller
        ' still resets the screen and fetches the next pick line.
        If lvwTSK_Listview.Items.Count = 0 Then
            Return 0
        End If

        If rbH_PickBySO.Checked = True Then
            lErrorInProcessing = PickSO_SKU()
        Else
            lErrorInProcessing = PickWO_SKU()
        End If

        ' Failed rows are still in the list at this point, so pressing POST TRX again resends only
        ' those rows.
        If lErrorInProcessing < 0 Then
            Sound_Error()
            ErrorMsgBox("Only some SKU transactions were picked. Please click POST TRX button to retry picking remaining SKUs!", "DB Update Error")
            SetFocusTextbox(txtTSK_SkuNo, False)
            Return lErrorInProcessing
        End If

        ' The SKU field is cleared only when every row posted.
        txtTSK_SkuNo.Text = ""

        Return lErrorInProcessing

    End Function

    ''' <summary>
    ''' Sends each scanned row to rf3_pick_pick_so_sku and updates the matching detail row when the
    ''' call succeeds. Successful rows are then removed from the task list. The result is 0 when
    ''' every row posted and -1 when any row remains.
    ''' </summary>
    Private Function PickSO_SKU() As Integer

        'NOTE: IN THIS SUBROUTINE, WE MUST ALWAYS CALL THE STORED PROCEDURE, EVEN IF THE QTY TO BE PROCESSED IS ZERO..

        Dim lErrorInProcessing As Integer
        Dim lPickedQty As Double
        Dim lOnHandQty As Double
        Dim l_lOnHandStockIdx As Integer
        Dim l_lOnHandStockLineNo As Integer

        Dim dbCommand As New SqlClient.SqlCommand

        Dim dbReader As SqlClient.SqlDataReader = Nothing

        Dim errNumber As Integer
        Dim errMessage As String
        Dim status As String

        Dim idx As Integer

        Dim sErrorMessage As String = ""

        Dim listItem As ListViewItem


        ' This value is never returned; the result depends only on how many rows are left in the
        ' list.
        lErrorInProcessing = -1

        TestConnection(dbCommand)

        ShowWaitCursor()

        ' The command and its parameters are built once. Only @line_no, @sku_no and @sku_qty are
        ' overwritten for each row, so the placeholder values set here are never sent as they are.
        With dbCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_pick_so_sku"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))
            .Parameters.Add(New SqlParameter("@line_no", ""))
            .Parameters.Add(New SqlParameter("@pallet_no_to", cboTSK_PackPalletNo.Text))
            .Parameters.Add(New SqlParameter("@despatch_station", g_UserProfile.DespatchStation))
            .Parameters.Add(New SqlParameter("@pallet_no_from", txtTSK_PalletNo.Text))
            .Parameters.Add(New SqlParameter("@warehouse_from", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlParameter("@location_from", m_Location))
            .Parameters.Add(New SqlParameter("@sku_no", ""))
            .Parameters.Add(New SqlParameter("@sku_qty", ""))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End With

        Try

            ' Task row layout used here: column 1 is the SKU number, column 2 the quantity sent to
            ' the procedure, column 3 the quantity applied locally, and column 10 the index of the
            ' detail row in m_lvwD_ListviewPrivate.
            For Each listItem In lvwTSK_Listview.Items

                idx += 1
                sErrorMessage = listItem.SubItems(1).Text

                lOnHandQty = CDbl2(listItem.SubItems(2).Text)
                lPickedQty = CDbl2(listItem.SubItems(3).Text)
                l_lOnHandStockIdx = CInt2(listItem.SubItems(10).Text)
                ' The order line number comes from column 32 of the referenced detail row, so
                ' column 10 must hold a valid index into that list.
                l_lOnHandStockLineNo = CInt2(m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(32).Text)

                dbCommand.Parameters("@line_no").Value = l_lOnHandStockLineNo
                dbCommand.Parameters("@sku_no").Value = sErrorMessage
                dbCommand.Parameters("@sku_qty").Value = lOnHandQty

                Try
                    dbReader = dbCommand.ExecuteReader()

                    Try
                        ' SqlClient fills output parameters and the return value only after the
                        ' reader is closed, so the reader is closed before @sqlstatus, @sqlmsg and
                        ' RETURN_VALUE are read.
                        dbReader.Read()
                        dbReader.Close()
                        status = dbCommand.Parameters("@sqlstatus").Value.ToString
                        errMessage = dbCommand.Parameters("@sqlmsg").Value.ToString
                        errNumber = dbCommand.Parameters("RETURN_VALUE").Value

                    Catch SQLexc As SqlException
                        ' status is a String, so -999 is stored as "-999" and CInt turns it back
                        ' into -999. Any of these codes is negative, which keeps the row in the
                        ' list for a retry.
                        status = -999
                        errNumber = CInt(status)
                        errMessage = ExceptionMessage("SQL Exception", SQLexc, dbCommand)

                    Catch Exc As Exception
                        status = -998
                        errNumber = CInt(status)
                        errMessage = ExceptionMessage("Visual Basic error", Exc)

                    Finally
                        If Not dbReader.IsClosed Then dbReader.Close()
                    End Try
                Catch SQLexc As SqlException
                    ' Codes -996 and -997 mark failures of ExecuteReader itself, while -999 and
                    ' -998 mark failures while reading the results. Exit Try continues to the
                    ' success check below.
                    status = -996
                    errNumber = CInt(status)
                    errMessage = ExceptionMessage("SQL Exception", SQLexc, dbCommand)
                    Exit Try
                Catch Exc As Exception
                    status = -997
                    errNumber = CInt(status)
                    errMessage = ExceptionMessage("Timeout Error", Exc, dbCommand)
                    Exit Try
                End Try

                ' Example: detail column 4 holds 10 and 3 was picked, so column 4 becomes 7.
                ' Column 3 becomes column 3 of lvwOI_Listview at the same index plus 3, so that
                ' index must also exist in lvwOI_Listview.
                If errNumber >= 0 Then
                    m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(4).Text = CStr(CDbl2(m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(4).Text) - lPickedQty)
                    m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(3).Text = CStr(CDbl2(lvwOI_Listview.Items(l_lOnHandStockIdx).SubItems(3).Text) + lPickedQty)

                    ' Blanking the text and column 1 marks the row for removal. Failed rows keep
                    ' their values, so a retry sends them again.
                    With listItem
                        .Text = ""
                        .SubItems(1).Text = ""
                        .SubItems(2).Text = ""
                    End With
                End If
            Next

        Finally

        End Try


        ' Remove empty rows from listview
        listItem = New ListViewItem

        ' The list is walked from the end so that RemoveAt does not shift rows that have not been
        ' checked yet.
        idx = lvwTSK_Listview.Items.Count - 1
        Do While idx >= 0
            listItem = lvwTSK_Listview.Items(idx)
            If listItem.Text = "" And listItem.SubItems(1).Text = "" Then
                lvwTSK_Listview.Items.RemoveAt(idx)
            End If
            idx = idx - 1
        Loop

        HideWaitCursor()


        ' Example: of 3 rows the second fails, so 1 row remains and -1 is returned. Only 0 or -1
        ' can come back from this routine.
        If lvwTSK_Listview.Items.Count > 0 Then
            Return -1
        Else
            Return 0
        End If


    End Function

    ''' <summary>
    ''' Does the same posting as PickSO_SKU through rf3_pick_pick_wo_sku, keyed by task and activity
    ''' number instead of line number. When every row is posted it returns the return value of the
    ''' last call rather than 0.
    ''' </summary>
    Private Function PickWO_SKU() As Integer

        'NOTE: IN THIS SUBROUTINE, WE MUST ALWAYS CALL THE STORED PROCEDURE, EVEN IF THE QTY TO BE PROCESSED IS ZERO..


        Dim lb_BlankPickByWOLocPaId As Boolean
        Dim lErrorInProcessing As Integer
        Dim lActivityNo As Integer
        Dim lPickedQty As Double
        Dim lOnHandQty As Double
        Dim lTaskNo As Integer
        Dim l_lOnHandStockIdx As Integer

        Dim dbCommand As New SqlClient.SqlCommand

        Dim dbReader As SqlClient.SqlDataReader = Nothing

        Dim errNumber As Integer
        Dim errMessage As String
        Dim status As String

        Dim idx As Integer

        Dim sErrorMessage As String = ""

        Dim listItem As ListViewItem


        lb_BlankPickByWOLocPaId = False
        lErrorInProcessing = -1

        TestConnection(dbCommand)

        ShowWaitCursor()

        ' Blank mode applies when either the location or the pallet field is empty, not only when
        ' both are empty.
        If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" And (txtTSK_Location.Text = "" Or txtTSK_PalletNo.Text = "") Then
            lb_BlankPickByWOLocPaId = True
        End If

        ' prepare for stored procedure
        With dbCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_pick_wo_sku"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))
            .Parameters.Add(New SqlParameter("@task_no", 0))
            .Parameters.Add(New SqlParameter("@activity_no", 0))
            .Parameters.Add(New SqlParameter("@pallet_no_to", cboTSK_PackPalletNo.Text))
            .Parameters.Add(New SqlParameter("@despatch_station", g_UserProfile.DespatchStation))
            .Parameters.Add(New SqlParameter("@pallet_no_from", txtTSK_PalletNo.Text))
            .Parameters.Add(New SqlParameter("@warehouse_from", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlParameter("@location_from", m_Location))
            .Parameters.Add(New SqlParameter("@sku_no", ""))
            .Parameters.Add(New SqlParameter("@sku_qty", 0))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End With

        Try

            For Each listItem In lvwTSK_Listview.Items

                idx += 1
                sErrorMessage = listItem.SubItems(1).Text

                lOnHandQty = CDbl2(listItem.SubItems(2).Text)
                lPickedQty = CDbl2(listItem.SubItems(3).Text)
                l_lOnHandStockIdx = CInt2(listItem.SubItems(10).Text)

                ' Task and activity numbers are read from the named columns of the referenced
                ' detail row.
                lTaskNo = CInt2(m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(D_LV_TASK_NO).Text)
                lActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(D_LV_ACTIVITY_NO).Text)

                dbCommand.Parameters("@task_no").Value = lTaskNo
                dbCommand.Parameters("@activity_no").Value = lActivityNo
                dbCommand.Parameters("@sku_no").Value = sErrorMessage
                dbCommand.Parameters("@sku_qty").Value = lOnHandQty


                ' In blank mode the source pallet and location come from columns 10 and 12 of each
                ' detail row. They are overwritten on every row, so no value carries over from one
                ' row to the next.
                If lb_BlankPickByWOLocPaId = True Then
                    dbCommand.Parameters("@pallet_no_from").Value = m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(10).Text
                    dbCommand.Parameters("@location_from").Value = m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(12).Text
                End If

                Try
                    dbReader = dbCommand.ExecuteReader()

                    Try
                        ' As in PickSO_SKU, the output values are read only after the reader is
                        ' closed.
                        dbReader.Read()
                        dbReader.Close()
                        status = dbCommand.Parameters("@sqlstatus").Value.ToString
                        errMessage = dbCommand.Parameters("@sqlmsg").Value.ToString
                        errNumber = dbCommand.Parameters("RETURN_VALUE").Value

                    Catch SQLexc As SqlException
                        status = -999
                        errNumber = CInt(status)
                        errMessage = ExceptionMessage("SQL Exception", SQLexc, dbCommand)

                    Catch Exc As Exception
                        status = -998
                        errNumber = CInt(status)
                        errMessage = ExceptionMessage("Visual Basic error", Exc)

                    End Try
                Catch SQLexc As SqlException
                    status = -996
                    errNumber = CInt(status)
                    errMessage = ExceptionMessage("SQL Exception", SQLexc, dbCommand)
                    Exit Try

                Catch Exc As Exception
                    status = -997
                    errNumber = CInt(status)
                    errMessage = ExceptionMessage("Timeout Error", Exc, dbCommand)
                    Exit Try

                End Try

                ' Same local quantity update and row blanking as in PickSO_SKU, with the same
                ' index rules for both lists.
                If errNumber >= 0 Then
                    m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(4).Text = CStr(CDbl2(m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(4).Text) - lPickedQty)
                    m_lvwD_ListviewPrivate.Items(l_lOnHandStockIdx).SubItems(3).Text = CStr(CDbl2(lvwOI_Listview.Items(l_lOnHandStockIdx).SubItems(3).Text) + lPickedQty)

                    With listItem
                        .Text = ""
                        .SubItems(1).Text = ""
                        .SubItems(2).Text = ""
                    End With
                End If
            Next

        Finally

        End Try

        ' Remove empty rows from listview
        listItem = New ListViewItem

        idx = lvwTSK_Listview.Items.Count - 1
        Do While idx >= 0
            listItem = lvwTSK_Listview.Items(idx)
            If listItem.Text = "" And listItem.SubItems(1).Text = "" Then
                lvwTSK_Listview.Items.RemoveAt(idx)
            End If
            idx = idx - 1
        Loop

        HideWaitCursor()


        ' If all rows are gone, the return value of the last call is returned. Example: the last
        ' call returns 1, so the caller shows the pick order completion message; if it returns 0,
        ' only the task screen is reset.
        If lvwTSK_Listview.Items.Count > 0 Then
            Return -1
        Else
            Return errNumber
        End If


    End Function

#End Region

    ''' <summary>
    ''' On Enter, resolves the scanned source location and checks that it is usable before moving on
    ''' to the pallet field.
    ''' </summary>
    Private Sub txtTSK_Location_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
        Handles txtTSK_Location.KeyUp

        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If

        m_Location = txtTSK_Location.Text

        ' validate from location
        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            m_PickingLocation.Warehouse = g_UserProfile.Warehouse
            m_PickingLocation.LocationWithCheckdigit = m_Location
            If m_PickingLocation.Location = "" Then
                Sound_Error()
                ErrorMsgBox("Incorrect checkdigit specified for Picking location.", Me.Text)
                SetFocusTextbox(txtTSK_Location, False)
                Exit Sub
            End If
        Else
            m_PickingLocation.Warehouse = g_UserProfile.Warehouse
            m_PickingLocation.Location = m_Location
        End If
        ' m_Location keeps the resolved location without check-digit text, and this is the value
        ' the posting routines send as @location_from.
        m_Location = m_PickingLocation.Location

        ' An empty AvailStatus is reported as an unknown location; any status other than AVAIL is
        ' reported as unusable.
        If m_PickingLocation.AvailStatus <> "AVAIL" Then
            If m_PickingLocation.AvailStatus = "" Then
                Sound_Error()
                ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox(m_Location & " is a " & m_PickingLocation.AvailStatus & " location and cannot be used.", Me.Text)
            End If
            SetFocusTextbox(txtTSK_Location, False)
            Exit Sub
        End If

        ' Focus moves to the pallet field only when it is still empty.
        If txtTSK_PalletNo.Text = "" Then
            SetFocusTextbox(txtTSK_PalletNo, False)
        End If

    End Sub

    ''' <summary>
    ''' On Enter, makes sure the source location is valid, then checks that the scanned pallet is in
    ''' the operator's warehouse and in that location.
    ''' </summary>
    Private Sub txtTSK_PalletNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
        Handles txtTSK_PalletNo.KeyUp
        Dim strMessage As String
        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If

        ' A pallet cannot be checked without a location, because the pallet's location is compared
        ' with m_PickingLocation.
        If txtTSK_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location From must first be specified.", Me.Text)
            SetFocusTextbox(txtTSK_Location, False)
            Exit Sub
        End If


        ' Revalidates whenever the location text differs from the resolved location, e.g.
        ' it was edited without pressing Enter. A scan with a check digit differs from the
        ' resolved location and is rechecked.
        If txtTSK_Location.Text <> m_PickingLocation.Location Then

            m_Location = txtTSK_Location.Text

            ' validate from location
            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                m_PickingLocation.LocationWithCheckdigit = m_Location
                If m_PickingLocation.Location = "" Then
                    Sound_Error()
                    ErrorMsgBox("Incorrect checkdigit specified for Location.", Me.Text)
                    SetFocusTextbox(txtTSK_Location, False)
                    Exit Sub
                End If
            Else
                m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                m_PickingLocation.Location = m_Location
            End If
            m_Location = m_PickingLocation.Location

        End If

        ' The availability check runs even when the location was not revalidated, using the last
        ' resolved m_PickingLocation.
        If m_PickingLocation.AvailStatus <> "AVAIL" Then
            If m_PickingLocation.AvailStatus = "" Then
                Sound_Error()
                ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox(m_Location & " is a " & m_PickingLocation.AvailStatus & " location and cannot be used.", Me.Text)
            End If
            SetFocusTextbox(txtTSK_Location, False)
            Exit Sub
        End If

        ' Client and pallet number are assigned to m_PalletInfo before its Warehouse and Location
        ' are read below. A blank pallet is still assigned and then the handler exits.
        m_PalletInfo.ListProcessingMode = 0
        m_PalletInfo.Client = txtH_Client.Text
        m_PalletInfo.PalletNo = txtTSK_PalletNo.Text

        If txtTSK_PalletNo.Text = "" Then
            Exit Sub
        End If

        ' check that pallet is in warehouse of operator and warehouse of location
        If m_PalletInfo.Warehouse <> g_UserProfile.Warehouse Then
            Sound_Error()
            strMessage = "Pallet " & txtTSK_PalletNo.Text & " is currently in the " & m_PalletInfo.Warehouse & " warehouse and cannot be transacted from the " & g_UserProfile.Warehouse & " warehouse!"
            ErrorMsgBox(strMessage, Me.Text)
            txtTSK_PalletNo.Text = ""
            SetFocusTextbox(txtTSK_PalletNo, False)
            Exit Sub
        ElseIf m_PalletInfo.Location <> m_PickingLocation.Location Then
            Sound_Error()
            strMessage = "Pallet " & txtTSK_PalletNo.Text & " is currently in location " & m_PalletInfo.Location & " and cannot be transacted from the " & m_PickingLocation.Location & " location!"
            ErrorMsgBox(strMessage, Me.Text)
            txtTSK_PalletNo.Text = ""
            SetFocusTextbox(txtTSK_PalletNo, False)
            Exit Sub
        End If

    End Sub

End Class
