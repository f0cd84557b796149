' Lets the operator scan serial numbers for the current pick line and post them. Scans are kept in
' lvwTS_Listview in add or delete mode, capped at m_PickLine.QtyBal. On posting, a stored
' procedure runs once per serial, then the pick quantity is posted by sales order or by pick order
' depending on rbH_PickBySO. A history row is added and the form either closes out the order or
' moves on to the next pick line. A second page starts and aborts SKU scanning by locking or
' unlocking its header fields.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text


Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm


#Region "Declaration"

#End Region

#Region "Transaction Processing"

    '***********************************************************************************
    '
    ' Procedure:    TS_PostTrx_Processing
    ' Description:  Posts the scanned serials and the picked qty of the current pick line.
    '
    '***********************************************************************************
    Private Function TS_PostTrx_Processing() As Integer
        ' blnValidationError records whether any serial failed, so the loop can carry on through
        ' the rest of the list and report the failures together afterwards.
        Dim blnValidationError As Boolean
        Dim cmd As New SqlCommand
        Dim lngReturnCode As Integer      ' Procedure return code.
        Dim dr As SqlDataReader = Nothing       ' SQL return data reader.
        Dim strSQL As String       ' SQL statement.
        Dim ErrorMessage As String
        Dim intRecCount As Integer
        Dim objItem As System.Windows.Forms.ListViewItem
        Dim intSerialQtyAdded As Integer
        Dim intRecError As Integer
        Dim strSerialNo As String
        Dim intLoop As Integer
        Dim strSOWONo As String
        Dim intSOWOLineNo As Integer
        Dim intTaskNo As Integer
        Dim intActivityNo As Integer

        ' With no scanned serials nothing is sent to the database, and 0 is returned so the caller
        ' sees success.
        If lvwTS_Listview.Items.Count = 0 Then
            Return 0
        End If

        TestConnection(cmd)       ' Test for network or database availability.

        blnValidationError = False
        ErrorMessage = ""
        intRecError = 0
        intSerialQtyAdded = 0

        ' By sales order, the line number comes from TaskActivityNo and task and activity are
        ' fixed at 1. By pick order, SO number, line, task and activity all come from m_PickLine.
        If rbH_PickBySO.Checked Then
            strSOWONo = txtH_SONo.Text
            intSOWOLineNo = m_PickLine.TaskActivityNo
            ' strSQL is not used as SQL here; it holds the value sent as @wo_no, which is empty
            ' when picking by sales order.
            strSQL = ""
            intTaskNo = 1
            intActivityNo = 1
        Else
            strSOWONo = m_PickLine.SONo
            intSOWOLineNo = m_PickLine.SOLineNo
            strSQL = txtH_WONo.Text
            intTaskNo = m_PickLine.TaskNo
            intActivityNo = m_PickLine.ActivityNo
        End If

        ' One command is built once and reused for every serial; only @serial_no changes on each
        ' pass of the loop below.
        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_pick_update_serial"

            ' Add parameter to the stored procedure.
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            ' @sqlstatus and @sqlmsg are declared as outputs with sizes because output parameters
            ' need a length for VarChar values.
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output

            ' Add new parameters required by the stored procedure.
            .Parameters.Add(New SqlParameter("@so_no", strSOWONo))
            .Parameters.Add(New SqlParameter("@so_line_no", intSOWOLineNo))
            .Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
            .Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PackPalletNo.Text))
            .Parameters.Add(New SqlParameter("@carton_no", DBNull.Value))
            .Parameters.Add(New SqlParameter("@serial_no", ""))

            .Parameters.Add(New SqlParameter("@rec_num", m_PickLine.RecNum))
            .Parameters.Add(New SqlParameter("@wo_no", strSQL))
            .Parameters.Add(New SqlParameter("@task_no", intTaskNo))
            .Parameters.Add(New SqlParameter("@activity_no", intActivityNo))
            .Parameters.Add(New SqlParameter("@customer", txtH_Customer.Text))
            .Parameters.Add(New SqlParameter("@warranty_no", DBNull.Value))   ' Param not used.

            ' Add return value parameter.
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End With

        ' Starts at -1 so the first increment gives index 0.
        intRecCount = -1

        For Each objItem In lvwTS_Listview.Items
            intRecCount += 1
            strSerialNo = objItem.SubItems(0).Text

            ' Rows blanked by an earlier successful post, and empty rows, are skipped, so calling
            ' this again only resends the serials still shown.
            If strSerialNo <> "" Then
                cmd.Parameters("@serial_no").Value = strSerialNo

                Try
                    ' Execute query.
                    dr = cmd.ExecuteReader()

                Catch SQLex As SqlException
                    ' Communication error.
                    lngReturnCode = -996
                    ErrorMessage = ExceptionMessage("SQL Exception", SQLex, cmd)
                    ' When execution fails, control jumps straight to the result check with a
                    ' negative code, so the reader block is skipped and the serial counts as
                    ' failed.
                    GoTo CheckResult

                Catch ex As Exception
                    ' Communication error.
                    lngReturnCode = -997
                    ErrorMessage = ExceptionMessage("Timeout Error", ex, cmd)
                    GoTo CheckResult

                End Try

                Try
                    ' Read returned Data.
                    While dr.Read()
                        ' Only the first row's sqlmsg is read; Exit While stops after it.
                        ErrorMessage = dr.Item("sqlmsg").ToString()
                        Exit While
                    End While

                    ' Close SQL Datareader.
                    dr.Close()

                    ' In ADO.NET the return value is only filled in once the reader is closed,
                    ' which is why it is read after dr.Close().
                    lngReturnCode = CInt(cmd.Parameters("RETURN_VALUE").Value)

                Catch SQLex As SqlException
                    lngReturnCode = -999
                    ErrorMessage = ExceptionMessage("SQL Exception", SQLex, cmd)

                Catch ex As Exception
                    lngReturnCode = -998
                    ErrorMessage = ExceptionMessage("Visual Basic error", ex)

                End Try

CheckResult:
                ' Any negative code (procedure or the -996 to -999 exception codes) marks the
                ' serial as failed and leaves its row as it is; zero or positive counts it as
                ' posted.
                If lngReturnCode < 0 Then
                    ' Error posting serial.
                    blnValidationError = True

                Else
                    ' No error.
                    intSerialQtyAdded += 1

                    ' A posted serial's row is blanked rather than removed, so the later error
                    ' report lists exactly the serials still left. For example, with 5 scanned and
                    ' 2 failing, 3 rows are blanked and the 2 failures are listed.
                    With objItem
                        .Text = ""
                        .SubItems(0).Text = ""
                    End With

                    ' The scan total drops by one for each posted serial, so after the loop it
                    ' shows how many serials are still unposted.
                    txtTS_ScanQtyTotal.Text = (CInt2(txtTS_ScanQtyTotal.Text) - 1).ToString()
                End If

            End If
        Next

        ' The picked quantity becomes the number of serials that posted, not the number scanned.
        ' The history row and the success message both show this value.
        txtTQ_Qty.Text = CStr(intSerialQtyAdded)

        HideWaitCursor()

        ' The quantity posting runs even when some serials failed. Its return code replaces the
        ' serial loop's code and decides the outcome below.
        If rbH_PickBySO.Checked Then
            lngReturnCode = RF3_PICK_PICK_SO_QTY()
        Else
            lngReturnCode = RF3_PICK_PICK_WO_QTY()
        End If

        ' A negative code stops here; serials already posted stay posted and no history row is
        ' added.
        If lngReturnCode < 0 Then
            ' Error posting pick qty.
            Sound_Error()
            ErrorMsgBox("Pick qty cannot be transacted. However, serials have been updated.", Me.Text)
            TS_PostTrx_Processing = lngReturnCode
            Exit Function
        End If

        ' The failed serials are listed numbered from 1 in list order. The flow then carries on to
        ' record the history row.
        If blnValidationError = True Then
            Dim sb As New StringBuilder

            sb.Append("Error posting serials. Only ")
            sb.Append(CStr(intSerialQtyAdded))
            sb.Append(" serials posted/picked. Serials not posted:")
            sb.Append(vbNewLine)

            intLoop = 0
            For Each objItem In lvwTS_Listview.Items
                strSerialNo = objItem.SubItems(0).Text

                If strSerialNo <> "" Then
                    intLoop += 1
                    sb.Append(CStr(intLoop))
                    sb.Append(". ")
                    sb.Append(strSerialNo)
                    sb.Append(vbNewLine)
                End If
            Next

            Sound_Error()
            ErrorMsgBox(sb.ToString(), Me.Text)
        End If

        ' Marks the detail tab so it knows its data has changed.
        m_tabDetail_Dirty = True

        ' Insert detail into the listview control. 
        Dim lvItem As New System.Windows.Forms.ListViewItem()

        With lvItem
            ' The row number is the history count plus one; the row is inserted at the top so the
            ' latest pick shows first.
            .Text = CStr(lvwTH_Listview.Items.Count + 1)
            .SubItems.Add(txtTQ_ItemNo.Text)
            .SubItems.Add("")
            .SubItems.Add("")
            .SubItems.Add(txtTQ_Qty.Text)
            .SubItems.Add(txtH_SONo.Text)
            .SubItems.Add(txtH_WONo.Text)
            .SubItems.Add(DateTime.Now.ToShortTimeString())
            .SubItems.Add(txtTQ_UOM.Text)
        End With

        lvwTH_Listview.Items.Insert(0, lvItem)   ' Insert new item.

        ' A positive code from the quantity posting means the whole order is done; 0 means more
        ' lines remain.
        If lngReturnCode > 0 Then
            Sound_PickCompleted()

            If rbH_PickBySO.Checked Then
                InfoMsgBox("All items for Sales Order picked." & vbNewLine & vbNewLine & vbNewLine & "Sales Order " & txtH_SONo.Text & " closed.", Me.Text)
            Else
                InfoMsgBox("All items for Pick Order picked." & vbNewLine & vbNewLine & vbNewLine & "Pick Order " & txtH_WONo.Text & " completed.", Me.Text)
            End If

            'Update the target-tabcontrolpage information first before calling SwitchTabPage()
            m_PreviousTabControlPage = m_CurrentTabControlPage
            ' The previous page is stored before SwitchTabPage, then the form is cleared and focus
            ' goes to the order number field of the active pick mode.
            SwitchTabPage(0, True)
            ClearAll()

            If rbH_PickBySO.Checked Then
                SetFocusTextbox(Me.txtH_SONo, False)
            Else
                SetFocusTextbox(Me.txtH_WONo, False)
            End If

            TS_PostTrx_Processing = 0
        Else
            Sound_OK()
            InfoMsgBox("Picked OK!" & vbNewLine & vbNewLine & _
                        "Item : " & txtTQ_ItemNo.Text & vbNewLine & _
                            txtTQ_ItemDescription.Text & vbNewLine & vbNewLine & _
                        "Qty  : " & txtTQ_Qty.Text & " " & txtTQ_UOM.Text & vbNewLine & vbNewLine & _
                        "From : " & txtTQ_PalletNo.Text & vbNewLine & _
                        "Loc  : " & txtTQ_Location.Text & vbNewLine, _
                       Me.Text)

            ' For a partly done order, the transaction page is cleared, the next pick line is
            ' loaded and page 3 is shown.
            ClearTrxPage()  ' Clear all fields on transaction page.
            GetNextPickLine()
            SwitchTabPage(3, True)
            TS_PostTrx_Processing = 0
        End If

    End Function

    '***********************************************************************************
    '
    ' Handler Name: txtTS_SerialNo_KeyUp()
    ' Arguments:    Standard
    ' Description:  When Enter is pressed, the scanned serial is validated and added to
    '               the serial list (add mode) or removed from it (delete mode).
    '
    '***********************************************************************************
    Private Sub txtTS_SerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTS_SerialNo.KeyUp
        Dim blnItemFound As Boolean
        Dim intLoop As Integer
        Dim strSerial As String
        Dim lvwItem As ListViewItem
        Dim strErrMsg As String
        Dim strTemp As String

        ' Only Enter triggers processing, so each keystroke while typing is ignored.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            blnItemFound = False

            ' DI_ProcessText checks the Data Identifier prefix against the client settings. On
            ' failure the text is left in the box so the operator can see what was scanned.
            If Not DI_ProcessText(txtTS_SerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) Then
                Sound_Error()
                ErrorMsgBox("""" & txtTS_SerialNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_SerialNo & """!", Me.Text)
                SetFocusTextbox(Me.txtTS_SerialNo, False)
                Exit Sub
            End If

            ' The text is copied once DI_ProcessText has taken off the Data Identifier. All later
            ' checks use this copy, not the textbox.
            strSerial = txtTS_SerialNo.Text

            ' A scan that is empty after processing is ignored without a message.
            If strSerial = "" Then
                Exit Sub
            End If

            ' Index 0 is add mode; any other index is handled as delete mode.
            If cboTS_ActionMode.SelectedIndex = 0 Then
                ' Qty check before adding serials.
                If m_PickLine.QtyBal = lvwTS_Listview.Items.Count Then
                    Sound_Error()
                    ErrorMsgBox("Error: Required serials qty " & txtTQ_WOQtyOpen.Text & " has already been reached. No additional serials can be added.", Me.Text)
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(Me.txtTS_SerialNo, False)
                    Exit Sub
                End If

                ' intLoop follows the position of each item, because For Each walks the items in
                ' display order and the found index is used to select that row.
                intLoop = -1     ' Initialize counter.

                For Each lvwItem In lvwTS_Listview.Items
                    intLoop = intLoop + 1

                    ' The serial is matched against the item text, which is the same first column
                    ' that posting reads.
                    If lvwItem.Text = strSerial Then
                        lvwTS_Listview.Items(intLoop).Selected = True
                        lvwTS_Listview.EnsureVisible(intLoop)

                        blnItemFound = True
                        Exit For
                    End If
                Next

                ' Check if item already exists in the list.
                If blnItemFound = True Then
                    Sound_Error()
                    ErrorMsgBox("Serial " & strSerial & " has already been added to the current list.", Me.Text)
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(Me.txtTS_SerialNo, False)
                    Exit Sub
                End If

                ' Check the status of the serial.
                m_SerialInfo.Client = txtH_Client.Text
                ' The status fields read below come from m_SerialInfo after Client and SerialNo
                ' are set for this serial.
                m_SerialInfo.SerialNo = strSerial

                strErrMsg = ""
                ' The product's serial flag decides the check: "T" checks the check-in and pick
                ' status, "R" and "O" reject any serial that already exists, and any other value
                ' skips validation.
                strTemp = m_ProductInfo.SerialNoFlag

                Select Case strTemp
                    Case "T"    ' Trace.
                        Select Case m_SerialInfo.SerialStatus
                            Case clsSerialInfo.SerialStatusEnum.BeforeCheckIn, clsSerialInfo.SerialStatusEnum.CheckingIn
                                strErrMsg = "Serial " & strSerial & " has not been checked in, and cannot be picked."
                            Case clsSerialInfo.SerialStatusEnum.Picked, clsSerialInfo.SerialStatusEnum.Despatched
                                strErrMsg = "Serial " & strSerial & " has already been picked."
                        End Select

                    ' For "R" and "O" the rule is only whether the serial exists; its status is
                    ' not looked at.
                    Case "R", "O"    'Returned
                        If m_SerialInfo.SerialExists Then strErrMsg = "Serial " & strSerial & " has already been picked."

                    Case Else    ' Not traceable.
                        ' Skip validation.

                End Select

                ' When picking by pick order with a traced product, the serial must sit on the
                ' pallet being picked from. This message replaces any earlier one, so only the
                ' pallet error is shown.
                If Not rbH_PickBySO.Checked Then
                    If m_ProductInfo.SerialNoFlag = "T" Then
                        ' Check if scanned item belongs to the pallet to pick from.
                        If m_SerialInfo.PalletNo <> m_PickLine.PalletNoFrom Then
                            ' Example: PalletNoFrom "P1" and the serial recorded on "P2" gives
                            ' this message naming P1 and its location.
                            strErrMsg = "Serial " & strSerial & " is not a serial from pallet " & m_PickLine.PalletNoFrom & " in location " & m_PickLine.LocationFrom & "."
                        End If
                    End If
                End If

                If strErrMsg <> "" Then
                    Sound_Error()
                    ErrorMsgBox(strErrMsg, Me.Text)
                    txtTS_SerialNo.Text = ""
                    SetFocusTextbox(Me.txtTS_SerialNo, False)
                    Exit Sub
                End If

                ' Add new item.
                lvwTS_Listview.Items.Insert(0, New ListViewItem(strSerial))
                ' New serials go to the top and are selected and scrolled into view, so the last
                ' scan is always visible.
                lvwTS_Listview.Items(0).Selected = True
                lvwTS_Listview.EnsureVisible(0)

                ' The total shows the full list count after adding, unlike posting, which counts
                ' down.
                txtTS_ScanQtyTotal.Text = lvwTS_Listview.Items.Count.ToString()

                ' Qty check after adding serials. Attention only.
                If m_PickLine.QtyBal = lvwTS_Listview.Items.Count Then
                    ' This is a notice only; the serial is already added. The next scan in add
                    ' mode is refused by the check above.
                    Sound_Attention()
                    InfoMsgBox("Attention: Required serials qty " & txtTQ_WOQtyOpen.Text & " has been reached. No additional serials need be added.", Me.Text)
                End If

            Else
                ' Check if item already exists in the list.
                intLoop = -1     ' Initialize counter.

                ' Delete mode removes the first matching row and stops right away; add mode
                ' refuses duplicates, so there is at most one match.
                For Each lvwItem In lvwTS_Listview.Items
                    intLoop = intLoop + 1

                    If lvwItem.Text = strSerial Then
                        lvwTS_Listview.Items(intLoop).Selected = True
                        lvwTS_Listview.EnsureVisible(intLoop)
                        ' The row is removed straight after selecting it, so the selection and
                        ' scroll only matter before removal.
                        lvwTS_Listview.Items.RemoveAt(intLoop)
                        txtTS_ScanQtyTotal.Text = lvwTS_Listview.Items.Count.ToString()
                        blnItemFound = True

                        Exit For
                    End If
                Next

                ' Scanning a serial that is not in the list removes nothing and shows an error;
                ' the field is still cleared below.
                If blnItemFound = False Then
                    Sound_Error()
                    ErrorMsgBox("Serial " & strSerial & " has not been added to the list." & vbNewLine & vbNewLine & "Nothing to remove.", Me.Text)
                End If

            End If

            ' After every handled scan the field is cleared and focus returns, ready for the next
            ' scan.
            txtTS_SerialNo.Text = ""
            SetFocusTextbox(Me.txtTS_SerialNo, False)

        End If

    End Sub


    '***********************************************************************************
    '
    ' Handler Name: cboTS_ActionMode_SelectedIndexChanged()
    ' Arguments:    Standard
    ' Description:
    '
    '***********************************************************************************
    Private Sub cboTS_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTS_ActionMode.SelectedIndexChanged
        Dim intIndex As Integer

        ' Index 1 is delete mode; any other index, including -1 when nothing is selected, is
        ' forced back to add mode.
        intIndex = cboTS_ActionMode.SelectedIndex

        If intIndex = 1 Then
            ' Delete mode.
            cboTS_ActionMode.BackColor = System.Drawing.Color.Red
            Panel_TS.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)

        Else
            ' Add mode.
            If cboTS_ActionMode.SelectedIndex <> 0 Then cboTS_ActionMode.SelectedIndex = 0
            ' Setting SelectedIndex to 0 raises this handler again, which lands in this branch
            ' with index 0 and sets the same colours, so the recursion stops after one level.
            cboTS_ActionMode.BackColor = System.Drawing.Color.FromArgb(128, 128, 255)
            Panel_TS.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        End If

        SetFocusTextbox(Me.txtTS_SerialNo, False)

    End Sub

#End Region

#Region "Tab Control Event Handler"

    '***********************************************************************************
    '
    ' Handler Name: btnTQ_Serial_Click()
    ' Arguments:    Standard
    ' Description:  This handler manages the event when SERIAL button is clicked.
    '
    '***********************************************************************************
    Private Sub btnTQ_Serial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_Serial.Click
        ' The current page is kept as the previous page before switching to page 13, so returning
        ' can go back to it.
        m_PreviousTabControlPage = m_CurrentTabControlPage

        SwitchTabPage(13, True)

    End Sub

#End Region

#Region "Serial Numbers Events Handlers"

    '***********************************************************************************
    '
    ' Handler Name: btnTSK_StartScan_Click()
    ' Arguments:    Standard
    ' Description:   
    '
    '***********************************************************************************
    Private Sub btnTSK_StartScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTSK_StartScan.Click
        ' The despatch pallet is checked first, before any location or pallet checks.
        If cboTSK_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Despatch Pallet No must be specified.", Me.Text)
            cboTSK_PackPalletNo.Focus()
            Exit Sub
        End If

        ' When picking by pick order and the client allows a blank location, the location and
        ' pallet checks are skipped entirely.
        If rbH_PickByWO.Checked And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
            ' Allows the scanning of serial without verifying the location and pallet from.

        ElseIf txtTSK_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location From must be specified.", Me.Text)
            SetFocusTextbox(Me.txtTSK_Location, False)
            Exit Sub

        ElseIf m_PickingLocation.Location = "" Or InStr(txtTSK_Location.Text, m_PickingLocation.Location) = 0 Then
            ' The validated location must be non-empty and must occur inside the entered text;
            ' InStr returns 0 when it is not found. For example, validated "A01" with text "A01"
            ' passes, while text "B02" fails.
            Sound_Error()
            ErrorMsgBox("Please re-validate Location From.", Me.Text)
            SetFocusTextbox(Me.txtTSK_Location, False)
            Exit Sub

        ElseIf txtTSK_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet From must be specified.", Me.Text)
            SetFocusTextbox(Me.txtTSK_PalletNo, False)
            Exit Sub
        End If

        ' At least one detail line must be loaded, or there is nothing to scan against.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("There is no line items to pick.", Me.Text)
            Exit Sub
        End If

        ' Enable scanning of serials.
        Panel_TSK.Enabled = True
        ' Resetting the mode to add also sets the add-mode colours through the
        ' SelectedIndexChanged handler.
        cboTSK_ActionMode.SelectedIndex = 0
        lvwTSK_Listview.Items.Clear()
        txtTSK_SkuNo.Text = ""
        txtTSK_ScanQtyTotal.Text = ""

        ' Location, pallets and Clear are locked during scanning so the checks above still match
        ' what is being scanned.
        cboTSK_PackPalletNo.Enabled = False
        txtTSK_Location.ReadOnly = True
        txtTSK_PalletNo.ReadOnly = True
        btnTSK_Clear.Enabled = False

        ' Start turns off while Abort and Post turn on; ResetTrxSKUPage restores the opposite
        ' state.
        btnTSK_StartScan.Enabled = False
        btnTSK_AbortScan.Enabled = True
        btnTSK_PostTrx.Enabled = True

        SetFocusTextbox(Me.txtTSK_SkuNo, False)


    End Sub

    '***********************************************************************************
    '
    ' Handler Name: btnTSK_AbortScan_Click()
    ' Arguments:    Standard
    ' Description:
    '
    '***********************************************************************************
    Private Sub btnTSK_AbortScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTSK_AbortScan.Click
        ' Aborting throws away the scanned list and returns the page to its pre-scan state without
        ' posting anything.
        ResetTrxSKUPage()

    End Sub

    ''' <summary>
    ''' Undoes everything btnTSK_StartScan_Click set: fields unlocked, list and totals cleared, add
    ''' mode restored, panel disabled and only Start enabled.
    ''' </summary>
    Private Sub ResetTrxSKUPage()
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


    End Sub

    '***********************************************************************************
    '
    ' Handler Name: cboTSK_ActionMode_SelectedIndexChanged()
    ' Arguments:    Standard
    ' Description:
    '
    '***********************************************************************************
    Private Sub cboTSK_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTSK_ActionMode.SelectedIndexChanged
        Dim intIndex As Integer

        ' Works like the serial page's mode handler: index 1 selects delete mode and anything else
        ' is forced to add mode, with focus then going to the SKU field.
        intIndex = cboTSK_ActionMode.SelectedIndex

        If intIndex = 1 Then
            ' Delete mode.
            cboTSK_ActionMode.BackColor = System.Drawing.Color.Red
            Panel_TSK.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)

        Else
            ' Add mode.
            If cboTSK_ActionMode.SelectedIndex <> 0 Then cboTSK_ActionMode.SelectedIndex = 0
            cboTSK_ActionMode.BackColor = System.Drawing.Color.FromArgb(128, 128, 255)
            Panel_TSK.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        End If

        SetFocusTextbox(Me.txtTSK_SkuNo, False)

    End Sub

#End Region


End Class
