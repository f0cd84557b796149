' Drives the serial-scanning tab of the picking form, from arming a scan batch to posting each
' serial to the server and recording the pick. Start Scan runs TS_StartScan, which checks the
' pallet/qty page fields, unlocks the scan panel and, if m_LoadAllSerialsFromPallet_Mode is 1,
' preloads the source pallet's serials through LoadAllSerialsFromPallet. Post Trx checks that the
' serial count is a whole multiple of serials per unit, then TS_PostTrx_Processing posts each grid
' row through rf3_pick_update_serial and removes the rows that posted. It then turns the posted
' count into a pick quantity, runs the SO or WO pick routine, adds a row to the transaction
' history grid, and moves on to the next pick line or back to the main tab. The methods share the
' form state in m_PickLine, m_ProductInfo, m_TQ_Recnum and the header and pallet/qty text boxes.
Option Explicit On 

Imports NetworkPrintingHelper
Imports System.Text
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm


#Region "TS - SERIALS PAGE"
    ''' <summary>
    ''' Checks the pallet/qty page fields in a fixed order: pack pallet, item, location, source
    ''' pallet, UOM. The first missing one sounds an error, records the current tab as previous and
    ''' switches back to the pallet/qty page, so the scan panel stays locked until every check
    ''' passes.
    ''' </summary>
    Private Sub TS_StartScan()
        If cboTQ_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pack Pallet No must be specified.", Me.Text)
            cboTQ_PackPalletNo.Focus()
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabPageEnum.tabTQ_PalletQty, True)
            Exit Sub
        End If

        ' An item counts as specified only when the item number, the description text and the
        ' description's Tag are all non-empty.
        If txtTQ_ItemDescription.Tag = "" Or txtTQ_ItemDescription.Text = "" Or txtTQ_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabPageEnum.tabTQ_PalletQty, True)
            Exit Sub
        End If

        If txtTQ_Location.Text = "" Then
            ' Only in pick-by-WO mode with the client flag set to "Y" is a blank location
            ' accepted; it is filled from the WO location-from field and copied into m_Location.
            ' Any other blank location is rejected.
            If rbH_PickByWO.Checked And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                txtTQ_Location.Text = txtTQ_WOLocationFrom.Text
                m_Location = txtTQ_WOLocationFrom.Text
            Else
                Sound_Error()
                ErrorMsgBox("Location From must be specified.", Me.Text)
                SetFocusTextbox(txtTQ_Location, False)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TabPageEnum.tabTQ_PalletQty, True)
                Exit Sub
            End If
        End If

        If txtTQ_PalletNo.Text = "" Then
            ' The same WO flag lets a blank source pallet fall back to the WO pallet-from field,
            ' but unlike the location branch no member variable is set here.
            If rbH_PickByWO.Checked And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text
            Else
                Sound_Error()
                ErrorMsgBox("Pallet From must be specified.", Me.Text)
                SetFocusTextbox(txtTQ_PalletNo, False)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TabPageEnum.tabTQ_PalletQty, True)
                Exit Sub
            End If
        End If

        If txtTQ_UOM.Text = "" Then
            Sound_Error()
            ErrorMsgBox("UOM must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_UOM, False)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabPageEnum.tabTQ_PalletQty, True)
            Exit Sub
        End If

        ' Every batch starts empty: action mode goes back to its first entry, and the grid and
        ' running total are cleared. Start is then disabled so the batch cannot be armed twice.
        Panel_TS.Enabled = True
        cboTS_ActionMode.SelectedIndex = 0
        lvwTS_Listview.Items.Clear()
        txtTS_SerialNo.Text = ""
        txtTS_ScanQtyTotal.Text = ""

        btnTS_StartScan.Enabled = False
        btnTS_AbortScan.Enabled = True
        btnTS_PostTrx.Enabled = True

        ' The preload runs only when the mode flag is 1. LoadAllSerialsFromPallet sets the flag
        ' back to 0, so the next Start scans by hand unless the flag is set again.
        If m_LoadAllSerialsFromPallet_Mode = 1 Then LoadAllSerialsFromPallet()


        SetFocusTextbox(txtTS_SerialNo, False)

    End Sub

    ''' <summary>
    ''' Fills the scan grid with every serial the server returns for the client, the source pallet
    ''' (txtTQ_PalletNo, not the pack pallet) and the item. Each serial is inserted at index 0, so
    ''' the last row read ends up at the top.
    ''' </summary>
    Private Sub LoadAllSerialsFromPallet()
        Dim SQLcommand As New SqlClient.SqlCommand
        Dim SQLreader As SqlClient.SqlDataReader = Nothing

        TestConnection(SQLcommand)

        ShowWaitCursor()

        With SQLcommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_get_pallet_item_serials"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@pallet_no", txtTQ_PalletNo.Text))
            .Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
            .Parameters.Add(New SqlParameter("@mode", ""))

            Try
                ' If the query itself fails, control jumps to ExitSub. The grid stays empty, but
                ' the wait cursor is still hidden, the total is set and the mode flag is cleared.
                SQLreader = .ExecuteReader
            Catch ex As Exception
                Sound_Error()
                ErrorMsgBox(ExceptionMessage("Timeout Error", ex), Me.Text)
                GoTo ExitSub
            End Try

            lvwTS_Listview.BeginUpdate()

            ' If reading fails partway, the serials already inserted stay in the grid and the
            ' message warns that the list is incomplete.
            Try
                While SQLreader.Read()
                    lvwTS_Listview.Items.Insert(0, New ListViewItem(SQLreader("serial_no").ToString))
                End While
            Catch ex As Exception
                Sound_Error()
                ErrorMsgBox("Serial list from pallet is incomplete." + vbNewLine + ExceptionMessage("Visual Basic error", ex), Me.Text)
            End Try

            lvwTS_Listview.EndUpdate()

            If lvwTS_Listview.Items.Count > 0 Then
                lvwTS_Listview.Items(0).Selected = True
                lvwTS_Listview.EnsureVisible(0)
            End If

            Try
                SQLreader.Close()
            Catch sqlex As SqlException

            End Try

        End With

ExitSub:
        HideWaitCursor()

        ' The total shows whatever reached the grid, including a partial load. The grid was
        ' cleared at Start, so earlier batches are never counted.
        txtTS_ScanQtyTotal.Text = lvwTS_Listview.Items.Count.ToString

        m_LoadAllSerialsFromPallet_Mode = 0

        ' The cap is the open balance times serials per unit. For example, QtyBal 3 with NumSerial
        ' 2 allows 6 serials, so a pallet that yields 7 disables Post Trx and leaves Abort as the
        ' only way out.
        If m_PickLine.QtyBal * m_ProductInfo.NumSerial < lvwTS_Listview.Items.Count Then
            Sound_Error()
            ErrorMsgBox("Error: Total number of serials added from pallet exceeds required qty " + txtTQ_WOQtyOpen.Text + "!" + vbNewLine + vbNewLine + "[Post Trx] button disabled.", Me.Text)
            btnTS_PostTrx.Enabled = False
        End If
    End Sub

    Private Sub btnTS_StartScan_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTS_StartScan.Click
        TS_StartScan()
    End Sub

    ''' <summary>
    ''' Confirmation is asked only when the grid holds serials; an empty grid resets straight away.
    ''' </summary>
    Private Sub btnTS_AbortScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_AbortScan.Click
        If lvwTS_Listview.Items.Count > 0 Then
            Sound_Attention()
            If YesNoMsgBox("Serials in the grid have not been posted into the server. Are you sure you want to abort and lose all these serials?", _
                        "Confirm Abort", 1) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        ResetTrxSerialPage()
    End Sub

    ''' <summary>
    ''' Puts the tab back in its pre-scan state: the panel is locked and only Start Scan is enabled.
    ''' </summary>
    Private Sub ResetTrxSerialPage()
        txtTS_SerialNo.Text = ""
        txtTS_ScanQtyTotal.Text = ""
        lvwTS_Listview.Items.Clear()
        cboTS_ActionMode.SelectedIndex = 0
        Panel_TS.Enabled = False
        btnTS_StartScan.Enabled = True
        btnTS_AbortScan.Enabled = False
        btnTS_PostTrx.Enabled = False
    End Sub


    Private Sub btnTS_PostTrx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_PostTrx.Click
        Dim ret_code As Integer

        If cboTQ_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pack Pallet No must be specified.", Me.Text)
            cboTQ_PackPalletNo.Focus()
            Exit Sub
        End If

        'Check to ensure total qty scan no. is correct base on number of serials per product qty
        If InStr("RO", m_ProductInfo.SerialNoFlag) > 0 And m_ProductInfo.NumSerial > 1 Then
            If lvwTS_Listview.Items.Count Mod m_ProductInfo.NumSerial > 0 Then
                Sound_Error()
                ErrorMsgBox("For product " + m_ProductInfo.ItemNo + ", " & _
                 CStr(m_ProductInfo.NumSerial) + " serials are required for each " + _
                 lblTQ_WOUOM.Text + " of the item. The number of serials " + lvwTS_Listview.Items.Count.ToString + _
                 " is currently insufficient. You need to scan at least " + CStr(((lvwTS_Listview.Items.Count \ m_ProductInfo.NumSerial) + 1) * m_ProductInfo.NumSerial) + " serials. ", Me.Text)
                txtTS_SerialNo.Focus()
                Exit Sub
            End If
        End If

        ' A non-zero result comes only from a negative pick-routine result. Failures on single
        ' serials are reported inside TS_PostTrx_Processing, which still returns 0.
        ret_code = TS_PostTrx_Processing()

        If ret_code <> 0 Then
            Sound_Error()
            ErrorMsgBox("Database was only partially updated. Please click POST TRX button to resume transaction posting!", "DB Update Error")
            SetFocusTextbox(txtTS_SerialNo, False)
        Else
            'Reset screen for next batch of serials to be scanned
            txtTS_SerialNo.Text = ""
            lvwTS_Listview.Items.Clear()
            txtTS_ScanQtyTotal.Text = ""

            If cboTS_ActionMode.SelectedIndex <> 0 Then cboTS_ActionMode.SelectedIndex = 0     'SCAN IN MODE

            Panel_TS.Enabled = False
            btnTS_StartScan.Enabled = True
            btnTS_AbortScan.Enabled = False
            btnTS_PostTrx.Enabled = False

            'Check if already transacted to the last item on the list
            If txtH_SONo.Text <> "" Or txtH_WONo.Text <> "" Then
                SwitchTabPage(TabPageEnum.tabTQ_PalletQty, True)
            End If
        End If

    End Sub

    Private Function TS_PostTrx_Processing_NEW_abandoned() As Integer


    End Function

    ''' <summary>
    ''' Posts the grid's serials one at a time and returns 0, or the negative pick-routine code. An
    ''' empty grid returns 0 at once, without posting or picking anything.
    ''' </summary>
    Private Function TS_PostTrx_Processing() As Integer
        If lvwTS_Listview.Items.Count = 0 Then Return 0

        Dim KeepSerial As Boolean
        Dim SQLcommand_update As New SqlClient.SqlCommand
        Dim SQLreader_update As SqlClient.SqlDataReader = Nothing
        Dim msg As String
        Dim errMsg As String = ""
        Dim serial_no As String
        Dim SuccessTotal As Integer
        Dim RetVal As Integer
        Dim li As ListViewItem
        Dim ctr As Integer, lv_idx As Integer, lv_cnt As Integer
        Dim so_no As String, so_line_no As Integer, wo_no As String, task_no As Integer, activity_no As Integer
        Dim rn As Long

        Dim PickQty As Integer
        Dim LVItem As String

        TestConnection(SQLcommand_update)

        SuccessTotal = 0
        KeepSerial = False

        ' In SO mode the SO line comes from TaskActivityNo, task and activity are fixed at 1, and
        ' the record number comes from m_TQ_Recnum. In WO mode every key comes from m_PickLine,
        ' and the WO number from the header.
        If rbH_PickBySO.Checked Then
            so_no = txtH_SONo.Text
            so_line_no = m_PickLine.TaskActivityNo
            wo_no = ""
            task_no = 1
            activity_no = 1
            rn = m_TQ_Recnum
        Else
            so_no = m_PickLine.SONo
            so_line_no = m_PickLine.SOLineNo
            wo_no = txtH_WONo.Text
            task_no = m_PickLine.TaskNo
            activity_no = m_PickLine.ActivityNo
            rn = m_PickLine.RecNum
        End If

        ' The command and its parameters are built once, and only @serial_no changes for each row.
        ' @sqlmsg, @sqlstatus and RETURN_VALUE carry results back.
        With SQLcommand_update
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_update_serial"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@so_no", so_no))
            .Parameters.Add(New SqlParameter("@so_line_no", so_line_no))
            .Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
            .Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PackPalletNo.Text))
            .Parameters.Add(New SqlParameter("@carton_no", DBNull.Value))
            .Parameters.Add(New SqlParameter("@serial_no", ""))
            .Parameters.Add(New SqlParameter("@rec_num", rn))
            .Parameters.Add(New SqlParameter("@wo_no", wo_no))
            .Parameters.Add(New SqlParameter("@task_no", task_no))
            .Parameters.Add(New SqlParameter("@activity_no", activity_no))
            .Parameters.Add(New SqlParameter("@customer", txtH_Customer.Text))
            .Parameters.Add(New SqlParameter("@warranty_no", DBNull.Value))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            ctr = -1

            ' Only the first column is read, and rows with a blank serial are skipped.
            For Each li In lvwTS_Listview.Items
                ctr += 1
                LVItem = li.SubItems(0).Text
                serial_no = LVItem

                'Only reads first column of Listview
                If serial_no <> "" Then
                    .Parameters("@serial_no").Value = serial_no
                    msg = ""

                    ' If execution fails, RetVal is set to -996 or -997 and control jumps to the
                    ' ExitSub label in this same iteration, so this serial is kept as failed.
                    Try
                        SQLreader_update = .ExecuteReader
                    Catch sqlex As SqlException
                        RetVal = -996
                        msg = ExceptionMessage("SQL Exception", sqlex, SQLcommand_update)
                        GoTo ExitSub
                    Catch ex As Exception
                        RetVal = -997
                        msg = ExceptionMessage("Timeout Error", ex)
                        GoTo ExitSub
                    End Try

                    ' Only the first result row's sqlmsg is read. The return value is read after
                    ' Close because in ADO.NET output and return values are filled in only once
                    ' the reader is closed.
                    Try
                        While SQLreader_update.Read()
                            msg = SQLreader_update("sqlmsg").ToString
                            Exit While
                        End While
                        SQLreader_update.Close()
                        RetVal = .Parameters("RETURN_VALUE").Value
                    Catch sqlex As SqlException
                        RetVal = -999
                        msg = ExceptionMessage("SQL Exception", sqlex, SQLcommand_update)
                    Catch ex As Exception
                        RetVal = -998
                        msg = ExceptionMessage("Visual Basic error", ex)
                    End Try
                    If SQLreader_update IsNot Nothing AndAlso Not SQLreader_update.IsClosed Then SQLreader_update.Close()

ExitSub:
                    ' A negative return keeps the serial in the grid and stores its message;
                    ' errMsg is overwritten each time, so only the last failure's text is shown. A
                    ' success blanks the row and lowers the displayed total by one.
                    If RetVal < 0 Then
                        KeepSerial = True
                        errMsg = msg
                    Else
                        SuccessTotal += 1
                        With li
                            .Text = ""
                            .SubItems(0).Text = ""
                        End With
                        txtTS_ScanQtyTotal.Text = CInt2(txtTS_ScanQtyTotal.Text) - 1
                    End If
                End If
            Next

            ' Blanked rows are removed from the last index down so that RemoveAt does not shift
            ' rows not yet checked. Only the serials that failed remain.
            lv_cnt = lvwTS_Listview.Items.Count
            If lv_cnt > 0 Then
                lv_idx = lv_cnt - 1
                While lv_idx >= 0
                    If lvwTS_Listview.Items(lv_idx).Text = "" Then
                        lvwTS_Listview.Items.RemoveAt(lv_idx)
                    End If
                    lv_idx -= 1
                End While
            End If
        End With

        ' A NumSerial of 0 is treated as 1, and this is written back into m_ProductInfo, so the
        ' division below cannot be by zero. The quantity rounds down: for example, 7 posted
        ' serials at 2 per unit give Int(3.5) = 3.
        If m_ProductInfo.NumSerial = 0 Then m_ProductInfo.NumSerial = 1
        txtTQ_Qty.Text = Int(CDbl(SuccessTotal) / CDbl(m_ProductInfo.NumSerial))

        'Save the serials into the trx table that are successfuly posted

        HideWaitCursor()

        ' The radio button picks the SO or WO routine. The code reads its result this way:
        ' negative is a failure, positive means the whole order is picked, zero means more lines
        ' remain.
        If rbH_PickBySO.Checked Then
            'Update the pick hdr/detl table as well
            PickQty = RF3_PICK_PICK_SO_QTY()
        Else
            'Update the pick hdr/detl table as well
            PickQty = RF3_PICK_PICK_WO_QTY()
        End If

        ' Serials already posted stay posted, and no history row is added. The negative code goes
        ' back to the click handler, which reports a partial update.
        If PickQty < 0 Then
            Sound_Error()
            ErrorMsgBox("Pick qty cannot be transacted. However, serials have been updated.", Me.Text)
            Return PickQty
        End If

        ' Lists each serial still left in the grid, numbered from 1, followed by the last failure
        ' message.
        If KeepSerial Then
            Dim strError As New StringBuilder
            strError.Append("Error posting serials. Only ")
            strError.Append(SuccessTotal)
            strError.Append(" serials posted/picked. Serials not posted:")
            strError.Append(vbNewLine)

            ctr = 0

            For Each li In lvwTS_Listview.Items
                serial_no = li.SubItems(0).Text
                'Only reads first column of Listview
                If serial_no <> "" Then
                    ctr += 1
                    strError.Append(CStr(ctr))
                    strError.Append(". ")
                    strError.Append(serial_no)
                    strError.Append(vbNewLine)
                End If
            Next

            strError.Append(errMsg)

            Sound_Error()
            ErrorMsgBox(strError.ToString, Me.Text)
        End If

        'Insert current line transaction into transaction grid for user to see what is transacted thus far
        'ADD TRX to LISTVIEW
        m_tabDetail_Dirty = True

        ' The history row's first column is a running number (grid count + 1), and two columns are
        ' left blank. Inserting the row at index 0 keeps the newest transaction at the top.
        Dim obj_li As New ListViewItem
        With obj_li
            .Text = lvwTH_Listview.Items.Count + 1
            .SubItems.Add(txtTQ_ItemNo.Text)
            .SubItems.Add("")
            .SubItems.Add("")
            .SubItems.Add(txtTQ_Qty.Text)
            .SubItems.Add(txtH_SONo.Text)
            .SubItems.Add(txtH_WONo.Text)
            .SubItems.Add(Date.Now.ToShortTimeString)
            .SubItems.Add(txtTQ_UOM.text)
        End With
        'Highlight last transaction from top of the list

        lvwTH_Listview.Items.Insert(0, obj_li)

        'Check if PICK QTY is all picked. If so, update PICK HDR & DETL table status to "C"

        If PickQty > 0 Then
            ' A positive result means the order is complete: the form announces it, returns to the
            ' main tab, clears everything and focuses the SO or WO header field for the current
            ' mode.
            Sound_PickCompleted()

            If rbH_PickBySO.Checked Then
                InfoMsgBox("All items for Sales Order picked." + vbNewLine + vbNewLine + _
                           vbNewLine + "Sales Order " + txtH_SONo.Text + " closed.", Me.Text)
            Else
                InfoMsgBox("All items for Pick Order picked." + vbNewLine + vbNewLine + _
                            vbNewLine + "Pick Order " + txtH_WONo.Text + " completed.", Me.Text)
            End If

            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TabPageEnum.tabMain, True)

            ClearAll()

            If rbH_PickBySO.Checked Then
                SetFocusTextbox(txtH_SONo, False)
            Else
                SetFocusTextbox(txtH_WONo, False)
            End If

            Return 0
        End If

        ' If the order is not complete, the form shows a summary for this line, clears the
        ' transaction page, loads the next pick line and returns to the pallet/qty page.
        Sound_OK()
        InfoMsgBox("Picked OK!" + vbNewLine + vbNewLine + _
                   "Item : " + txtTQ_ItemNo.Text + vbNewLine + _
                   txtTQ_ItemDescription.Text + _
                   vbNewLine + vbNewLine + _
                   "Qty  : " + txtTQ_Qty.Text + " " + txtTQ_UOM.Text + "" + vbNewLine + _
                   vbNewLine + "From : " + txtTQ_PalletNo.Text + vbNewLine + _
                   "Loc  : " + txtTQ_Location.Text + vbNewLine, Me.Text)

        ClearTrxPage()
        GetNextPickLine()

        SwitchTabPage(TabPageEnum.tabTQ_PalletQty, True)

        Return 0

    End Function


#End Region


End Class
