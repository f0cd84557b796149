Imports System.Data.SqlClient

Partial Public Class frmStockAddDeleteRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These indexes must match the page order of TabControl1: header 0, transactions 1, Add
    ''' Serials 2, then the carton, serial and pallet lists.
    ''' </summary>
    Private Const TAB_HEADER As Integer = 0
    Private Const TAB_TRX As Integer = 1
    Private Const TAB_ADDSERIALS As Integer = 2
    Private Const TAB_CARTONLIST As Integer = 3
    Private Const TAB_SERIALLIST As Integer = 4
    Private Const TAB_PALLETLIST As Integer = 5

    ''' <summary>
    ''' Filled by Process_txtClient_KeyUp_Event when Enter is pressed in the client box, and set
    ''' directly by Get and the grade popup; its ClientExists decides whether the stock take is
    ''' looked up on Enter.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo
    ''' <summary>
    ''' The count round handed back by rf3_stkcount_start_recording, sent with every recorded entry.
    ''' </summary>
    Private m_CountNo As Integer = 0

#Region "Header"

    Private Sub btnH_Client_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Client.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_Client, g_UserProfile.UserID, "")
    End Sub

    ''' <summary>
    ''' Only Enter acts. The client is processed and checked, and when it exists the open stock take
    ''' is looked up at once, so Start Recording does not need to.
    ''' </summary>
    Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtH_Client.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessText2(txtH_Client)
        Process_txtClient_KeyUp_Event(txtH_Client, txtH_Location, m_ClientInfo, Me)
        ' The result is ignored because a failure has already been shown, and m_StockTakeNo stays
        ' empty, so Start Recording will try the lookup again.
        If m_ClientInfo.ClientExists Then RF3_STKCOUNT_RECORDING_GET_STOCKTAKE_NO()
    End Sub

    Private Sub txtH_Location_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtH_Location.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessText2(txtH_Location)
        ' Focus moves to Start Recording only for a valid location; on failure GetLocationInfo has
        ' already put focus back in the location box.
        If GetLocationInfo() = 0 Then btnH_StartRecording.Focus()
    End Sub

    ''' <summary>
    ''' Resolves txtH_Location (with its check digit when the warehouse uses them) into m_Location.
    ''' Returns 0 when the location is valid, otherwise a negative value.
    ''' </summary>
    Private Function GetLocationInfo() As Integer
        ' An empty box is refused before m_Location is touched, so m_Location keeps its earlier
        ' value.
        If txtH_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("A Location in " & g_UserProfile.Warehouse & " must be specified.", Me.Text)
            SetFocusTextbox(txtH_Location, False)
            Return -1
        End If
        m_Location.Warehouse = g_UserProfile.Warehouse
        ' With check digits on, the scanned text goes to LocationWithCheckdigit; otherwise it is
        ' taken as the plain location.
        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            m_Location.LocationWithCheckdigit = txtH_Location.Text
        Else
            m_Location.Location = txtH_Location.Text
        End If
        ' The entry is invalid if either Location or AvailStatus is empty after the assignment;
        ' Location is blanked so m_Location does not keep the rejected entry.
        If m_Location.Location = "" Or m_Location.AvailStatus = "" Then
            m_Location.Location = ""
            Sound_Error()
            ErrorMsgBox(txtH_Location.Text & " is an invalid location.", Me.Text)
            SetFocusTextbox(txtH_Location, False)
            Return -2
        End If
        ' Only a valid location is saved as the user's LAST_ACCESSED_LOCATION.
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_LOCATION", txtH_Location.Text)
        Return 0
    End Function

    ''' <summary>
    ''' Clear soft key, or the Clear button on screens without soft keys.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, btnH_Clear.Click
        ' Clear acts only on the header and Add Serials pages; on every other page it does
        ' nothing.
        Select Case TabControl1.SelectedIndex
            Case TAB_HEADER
                ' A location being recorded stays until the scan is ended.
                If btnH_StartRecording.Enabled Then
                    txtH_Location.Text = ""
                    SetFocusTextbox(txtH_Location, False)
                End If
            ' Carton, item and grade are kept so that further serials can go into the same carton;
            ' only the serial and the UDF boxes are cleared.
            Case TAB_ADDSERIALS
                txtA_SerialNo.Text = ""
                txtA_UDF1.Text = ""
                txtA_UDF2.Text = ""
                txtA_UDF3.Text = ""
                SetFocusTextbox(txtA_SerialNo, False)
        End Select
    End Sub

    ''' <summary>
    ''' Get soft key, or the Get button on screens without soft keys: fetches the client's open stock
    ''' take; elsewhere it returns to the header.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click, btnH_Get.Click
        If TabControl1.SelectedIndex = TAB_HEADER Then
            If txtH_Client.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Please specify a client.", Me.Text)
                SetFocusTextbox(txtH_Client, False)
                Exit Sub
            End If
            ' Unlike Enter in the client box, Get skips Process_txtClient_KeyUp_Event and
            ' ClientExists: it sets the client and looks up the stock take directly.
            m_ClientInfo.Client = txtH_Client.Text
            RF3_STKCOUNT_RECORDING_GET_STOCKTAKE_NO()
        Else
            TabControl1.SelectedIndex = TAB_HEADER
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons; any sender other than the pallet or carton button
    ''' opens the serial list.
    ''' </summary>
    Private Sub btnH_Details_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_PalletDetails.Click, btnH_CartonDetails.Click, btnH_SerialDetails.Click
        If sender Is btnH_PalletDetails Then
            TabControl1.SelectedIndex = TAB_PALLETLIST
        ElseIf sender Is btnH_CartonDetails Then
            TabControl1.SelectedIndex = TAB_CARTONLIST
        Else
            TabControl1.SelectedIndex = TAB_SERIALLIST
        End If
    End Sub

    Private Sub btn_Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnC_Back.Click, btnS_Back.Click, btnP_Back.Click
        TabControl1.SelectedIndex = TAB_HEADER
    End Sub

    Private Sub lvwS_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwS_Listview.SelectedIndexChanged
        ' Copies the serial (column 1) and carton (column 2) of the first selected row; when the
        ' selection empties, the boxes keep their last values.
        If lvwS_Listview.SelectedIndices.Count > 0 Then
            With lvwS_Listview.Items(lvwS_Listview.SelectedIndices(0))
                txtS_SerialNo.Text = .SubItems(1).Text
                txtS_CartonNo.Text = .SubItems(2).Text
            End With
        End If
    End Sub

#End Region

#Region "Recording"

    ''' <summary>
    ''' While a location is recorded only End Scan and Stop are offered, and the location is fixed.
    ''' </summary>
    Private Sub EnableRecording(ByVal InRecording As Boolean)
        ' btnH_StartRecording.Enabled also works as the not-recording flag for Clear and
        ' RF3_STKCOUNT_RECORDING. Locking the client and location keeps the values sent with each
        ' recorded entry fixed for the whole scan.
        btnH_StartRecording.Enabled = Not InRecording
        btnT_StopRecording.Enabled = InRecording
        btnT_EndScan.Enabled = InRecording
        txtH_Location.Enabled = Not InRecording
        txtH_Client.Enabled = Not InRecording
    End Sub

    Private Sub btnH_StartRecording_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_StartRecording.Click
        ' The stock take is looked up here only if none is held; a lookup that returns zero or
        ' more lets the start continue.
        If m_StockTakeNo = "" Then
            If txtH_Client.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Client must be specified.", Me.Text)
                SetFocusTextbox(txtH_Client, False)
                Exit Sub
            End If
            If RF3_STKCOUNT_RECORDING_GET_STOCKTAKE_NO() < 0 Then Exit Sub
        End If
        ' The location is resolved after the stock take. Each step stops the start on failure,
        ' before anything on screen changes.
        If GetLocationInfo() <> 0 Then Exit Sub

        ' Unlike the lookup above, this call must return exactly 0: a positive result also stops
        ' the start, although no message is shown for it.
        If RF3_STKCOUNT_START_RECORDING() <> 0 Then Exit Sub

        Sound_OK()
        ' Lists and duplicate-check combos start empty for each location; the stock take and
        ' client stay.
        ClearDetails()
        ' The resolved location, without its check digit, goes into this box;
        ' RF3_STKCOUNT_RECORDING sends the box as @location.
        txtT_Location.Text = m_Location.Location
        EnableRecording(True)
        TabControl1.SelectedIndex = TAB_TRX
        cboT_CartonNo.Focus()
    End Sub

    ''' <summary>
    ''' Ends the scan of this location; the stock take stays open for the next location.
    ''' </summary>
    Private Sub btnT_EndScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_EndScan.Click
        If YesNoMsgBox("End the scan of location " & txtT_Location.Text & "?", "Confirm", 1) <> MsgBoxResult.Yes Then Exit Sub

        ' End Scan calls no stored procedure. It only drops the count round, unlocks the header
        ' and clears the location; m_StockTakeNo is kept for the next location.
        m_CountNo = 0
        EnableRecording(False)
        txtH_Location.Text = ""
        TabControl1.SelectedIndex = TAB_HEADER
        SetFocusTextbox(txtH_Location, False)
    End Sub

    ''' <summary>
    ''' Closes the recording of the stock take (rf3_stkcount_recording_stop_exercise).
    ''' </summary>
    Private Sub btnT_StopRecording_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_StopRecording.Click
        Dim cmdTmp As New SqlCommand
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        If YesNoMsgBox("Stop recording stock take " & m_StockTakeNo & "?", "Confirm", 1) <> MsgBoxResult.Yes Then Exit Sub

        TestConnection(cmdTmp)
        ShowWaitCursor()
        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandText = "rf3_stkcount_recording_stop_exercise"
        cmdTmp.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", m_StockTakeNo))
        cmdTmp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        cmdTmp.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmdTmp.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTmp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Try
            ' The stock take number sent here is the one found by the last lookup, because the
            ' client box is locked while recording.
            cmdTmp.ExecuteNonQuery()
            strRtnMsg = cmdTmp.Parameters("@sqlmsg").Value.ToString
            intRtnVal = CInt2(cmdTmp.Parameters("RETURN_VALUE").Value)
        Catch sqlex As Exception
            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message
        End Try
        HideWaitCursor()

        ' On failure nothing is reset, so recording stays on and the user can retry or keep
        ' scanning.
        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
            Exit Sub
        End If
        Sound_OK()
        ' On success everything is reset, including m_StockTakeNo through ClearHeader, so the next
        ' Start Recording looks up a stock take again; the client box keeps its text.
        m_CountNo = 0
        EnableRecording(False)
        ClearHeader()
        ClearDetails()
        TabControl1.SelectedIndex = TAB_HEADER
    End Sub

    ''' <summary>
    ''' Opens recording of the location; m_CountNo takes the count round handed back.
    ''' </summary>
    Private Function RF3_STKCOUNT_START_RECORDING() As Integer
        Dim cmdTmp As New SqlCommand
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        TestConnection(cmdTmp)
        ShowWaitCursor()
        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandText = "rf3_stkcount_start_recording"
        cmdTmp.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", m_StockTakeNo))
        cmdTmp.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        cmdTmp.Parameters.Add(New SqlParameter("@location", m_Location.Location))
        ' The location is opened with an empty pallet number.
        cmdTmp.Parameters.Add(New SqlParameter("@pallet_no", ""))
        cmdTmp.Parameters.Add(New SqlParameter("@count_no", SqlDbType.Int))
        cmdTmp.Parameters("@count_no").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        cmdTmp.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmdTmp.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTmp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Try
            cmdTmp.ExecuteNonQuery()
            ' The count round is read before the return value. If the procedure leaves it DBNull,
            ' CInt throws, and the Catch sets m_CountNo to 0 and the result to -999.
            m_CountNo = CInt(cmdTmp.Parameters("@count_no").Value)
            strRtnMsg = cmdTmp.Parameters("@sqlmsg").Value.ToString
            intRtnVal = CInt2(cmdTmp.Parameters("RETURN_VALUE").Value)
        Catch sqlex As Exception
            m_CountNo = 0
            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message
        End Try
        HideWaitCursor()

        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
        End If
        ' Returns the raw value; the caller goes on only when it is exactly 0.
        Return intRtnVal
    End Function

    ''' <summary>
    ''' Calls rf3_stkcount_recording_&lt;InAction&gt; (add_carton, remove_carton, add_serial,
    ''' remove_serial) for the location being recorded, with the further parameters given as name,
    ''' value pairs. Shows a message for any negative result and returns the result.
    ''' </summary>
    Private Function RF3_STKCOUNT_RECORDING(ByVal InAction As String, ByVal InKeyName As String, ByVal InKeyValue As String, ByVal ParamArray InNameValues() As String) As Integer
        Dim cmdTmp As New SqlCommand
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        ' Refuses with -1, without touching the database, when no location is being recorded.
        If btnH_StartRecording.Enabled Then
            Sound_Error()
            ErrorMsgBox("Please start recording a location first.", Me.Text)
            Return -1
        End If

        TestConnection(cmdTmp)
        ShowWaitCursor()
        cmdTmp.CommandType = CommandType.StoredProcedure
        ' The procedure name is built from the action; for example, "add_carton" calls
        ' rf3_stkcount_recording_add_carton.
        cmdTmp.CommandText = "rf3_stkcount_recording_" & InAction
        cmdTmp.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", m_StockTakeNo))
        cmdTmp.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        ' The location comes from the transaction page box filled at Start Recording, not from
        ' m_Location.
        cmdTmp.Parameters.Add(New SqlParameter("@location", txtT_Location.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@count_no", m_CountNo))
        cmdTmp.Parameters.Add(New SqlParameter(InKeyName, InKeyValue))
        ' Adds the extras as name and value pairs. AddSerialToCarton passes 14 strings, so i runs
        ' 0, 2, …, 12 and adds 7 parameters, @carton_no through @udf3. With an odd count the last
        ' string has no partner and is skipped; with none, the loop does not run.
        For i As Integer = 0 To InNameValues.Length - 2 Step 2
            cmdTmp.Parameters.Add(New SqlParameter(InNameValues(i), InNameValues(i + 1)))
        Next
        cmdTmp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        cmdTmp.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmdTmp.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTmp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Try
            cmdTmp.ExecuteNonQuery()
            strRtnMsg = cmdTmp.Parameters("@sqlmsg").Value.ToString
            intRtnVal = CInt2(cmdTmp.Parameters("RETURN_VALUE").Value)
        Catch sqlex As Exception
            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message
        End Try
        HideWaitCursor()

        ' Only negative results show a message. Callers update their lists only on exactly 0, so a
        ' positive result is dropped without notice.
        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
        End If
        Return intRtnVal
    End Function

    ''' <summary>
    ''' Lists a recorded serial (InAdd True) or takes it off the serial list, and refreshes the
    ''' header counts.
    ''' </summary>
    Private Sub ListSerial(ByVal InSerialNo As String, ByVal InCartonNo As String, ByVal InAdd As Boolean)
        If InAdd Then
            ' The # column is the row count plus one at the time the row is added.
            With lvwS_Listview.Items.Add(CStr(lvwS_Listview.Items.Count + 1))
                .SubItems.Add(InSerialNo)
                .SubItems.Add(InCartonNo)
            End With
        Else
            ' Removal matches the serial in column 1 and takes out only the first matching row; if
            ' no row matches, the list and the counts stay the same.
            For Each LV As ListViewItem In lvwS_Listview.Items
                If LV.SubItems(1).Text = InSerialNo Then
                    lvwS_Listview.Items.Remove(LV)
                    Exit For
                End If
            Next
        End If
        ' The header and transaction serial counts are both taken from the number of rows in the
        ' serial list.
        txtH_SerialCount.Text = lvwS_Listview.Items.Count.ToString
        txtT_SerialCount.Text = txtH_SerialCount.Text
    End Sub

    ''' <summary>
    ''' Lists the pallet a recorded carton or serial is on (once) and shows the number of pallets.
    ''' </summary>
    Private Sub ListPallet(ByVal InPalletNo As String)
        ' An empty pallet number is ignored. A pallet already in column 1 is skipped, so each
        ' pallet is listed once and the count changes only when a new pallet is added.
        If InPalletNo = "" Then Exit Sub
        For Each LV As ListViewItem In lvwP_Listview.Items
            If LV.SubItems(1).Text = InPalletNo Then Exit Sub
        Next
        lvwP_Listview.Items.Add(CStr(lvwP_Listview.Items.Count + 1)).SubItems.Add(InPalletNo)
        txtH_PalletCount.Text = lvwP_Listview.Items.Count.ToString
    End Sub

#End Region

#Region "Trx Page"

    Private Sub cboT_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboT_CartonNo.KeyUp, cboT_SerialNo.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' Enter in the carton box records a carton; Enter in the serial box records a serial.
        If sender Is cboT_CartonNo Then
            AddCarton()
        Else
            AddSerial()
        End If
    End Sub

    Private Sub btnT_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_Add.Click
        ' A carton takes priority; a serial is added only when no carton is entered.
        If cboT_CartonNo.Text <> "" Then
            AddCarton()
        ElseIf cboT_SerialNo.Text <> "" Then
            AddSerial()
        End If
    End Sub

    ''' <summary>
    ''' Records a whole carton as counted in the location; a carton already listed is dropped.
    ''' </summary>
    Private Sub AddCarton()
        Dim strCartonNo As String = cboT_CartonNo.Text

        If strCartonNo <> "" Then
            ' The carton's serial count is fetched and shown before the duplicate check, so a
            ' repeated carton still shows its quantity.
            txtT_CartonQty.Text = SP_RF3_QUERY_CARTON_SERIAL_COUNT(txtH_Client.Text, strCartonNo).ToString
            ' The combo's items are the list of cartons already recorded at this location; a
            ' repeated carton is cleared without being sent.
            If cboT_CartonNo.Items.Contains(strCartonNo) = False Then
                If RF3_STKCOUNT_RECORDING("add_carton", "@carton_no", strCartonNo) = 0 Then
                    ' Inserted at the top, so the latest carton comes first, and the item count
                    ' becomes the carton count.
                    cboT_CartonNo.Items.Insert(0, strCartonNo)
                    txtT_CartonCount.Text = cboT_CartonNo.Items.Count.ToString
                    txtH_CartonCount.Text = txtT_CartonCount.Text
                    txtT_LastCartonNo.Text = strCartonNo
                    With lvwC_Listview.Items.Add(CStr(lvwC_Listview.Items.Count + 1))
                        .SubItems.Add(strCartonNo)
                        .SubItems.Add(txtT_CartonQty.Text)
                    End With
                    ' The carton's pallet, if it has one, is added to the pallet list.
                    ListPallet(New clsCartonInfo(txtH_Client.Text, strCartonNo).PalletNo)
                End If
            End If
            ' The box is cleared whether the carton was recorded, repeated or refused, ready for
            ' the next scan.
            cboT_CartonNo.Text = ""
            cboT_CartonNo.SelectedIndex = -1
        End If
        cboT_CartonNo.Focus()
    End Sub

    ''' <summary>
    ''' Records a single serial as counted in the location; a serial already listed is dropped.
    ''' </summary>
    Private Sub AddSerial()
        Dim strSerialNo As String = cboT_SerialNo.Text

        If strSerialNo <> "" Then
            If cboT_SerialNo.Items.Contains(strSerialNo) = False Then
                If RF3_STKCOUNT_RECORDING("add_serial", "@serial_no", strSerialNo) = 0 Then
                    cboT_SerialNo.Items.Insert(0, strSerialNo)
                    txtT_LastSerialNo.Text = strSerialNo
                    ' Listed with an empty carton number, unlike serials recorded from the Add
                    ' Serials page.
                    ListSerial(strSerialNo, "", True)
                    ' The pallet comes from the serial's own information rather than from a
                    ' carton.
                    ListPallet(New clsSerialInfo(txtH_Client.Text, strSerialNo).PalletNo)
                End If
            End If
            cboT_SerialNo.Text = ""
            cboT_SerialNo.SelectedIndex = -1
        End If
        cboT_SerialNo.Focus()
    End Sub

    Private Sub btnT_CartonDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_CartonDetails.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupCartonSerials(Me, cboT_CartonNo, txtH_Client.Text, cboT_CartonNo.Text)
    End Sub

#End Region

#Region "Add Serials Page"

    Private Sub btnA_ItemNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA_ItemNo.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' The typed text is wrapped in % on both sides for the product search; for example, "AB"
        ' becomes "%AB%", which matches any item containing AB.
        g_frmPopup.PopupProductList(Me, txtA_ItemNo, txtH_Client.Text, "%" & txtA_ItemNo.Text & "%", "Y", "1", "N", "Y")
    End Sub

    Private Sub btnA_Grade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA_Grade.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' The header client is set first, so the grades offered belong to that client.
        m_ClientInfo.Client = txtH_Client.Text
        g_frmPopup.PopupClientGrades(Me, txtA_Grade, m_ClientInfo)
    End Sub

    Private Sub btnA_CartonDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA_CartonDetails.Click
        If txtA_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtA_CartonNo, False)
            Exit Sub
        End If
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupCartonSerials(Me, txtA_SerialNo, txtH_Client.Text, txtA_CartonNo.Text)
    End Sub

    Private Sub txtA_SerialNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtA_SerialNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtA_SerialNo)
            AddSerialToCarton(True)
        End If
    End Sub

    Private Sub btnA_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA_Add.Click
        AddSerialToCarton(True)
    End Sub

    Private Sub btnA_Remove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA_Remove.Click
        AddSerialToCarton(False)
    End Sub

    ''' <summary>
    ''' Records the serial as counted in the location for the carton on this page (InAdd True), or
    ''' takes it back. A carton holds no more serials than its limit.
    ''' </summary>
    Private Sub AddSerialToCarton(ByVal InAdd As Boolean)
        ' The limit comes from the box that GetCartonLimit fills. The count is kept on this page
        ' and changed only by successful adds and removes.
        Dim intCount As Integer = CInt2(txtA_SerialCount.Text)
        Dim intLimit As Integer = CInt2(txtA_CartonLimit.Text)

        If txtA_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtA_CartonNo, False)
            Exit Sub
        End If
        If txtA_SerialNo.Text = "" Then
            SetFocusTextbox(txtA_SerialNo, False)
            Exit Sub
        End If
        ' The limit applies only to adds, and 0 means no limit. With a limit of 4, a count of 3
        ' allows one more serial, making 4; a count of 4 is refused.
        If InAdd And intLimit > 0 And intCount >= intLimit Then
            Sound_Error()
            ErrorMsgBox("Carton " & txtA_CartonNo.Text & " already holds " & intCount.ToString & " serials.", Me.Text)
            SetFocusTextbox(txtA_SerialNo, False)
            Exit Sub
        End If

        ' IIf returns an Object, so ToString gives the action suffix. The carton, item, grade and
        ' UDFs follow the serial as seven name and value pairs.
        If RF3_STKCOUNT_RECORDING(IIf(InAdd, "add_serial", "remove_serial").ToString, "@serial_no", txtA_SerialNo.Text, "@carton_no", txtA_CartonNo.Text, _
                "@item_no", txtA_ItemNo.Text, "@grade", txtA_Grade.Text, "@udf1", txtA_UDF1.Text, "@udf2", txtA_UDF2.Text, "@udf3", txtA_UDF3.Text) = 0 Then
            Sound_OK()
            ListSerial(txtA_SerialNo.Text, txtA_CartonNo.Text, InAdd)
            ' The pallet is listed only on add; a removal leaves the pallet list unchanged.
            If InAdd Then ListPallet(New clsCartonInfo(txtH_Client.Text, txtA_CartonNo.Text).PalletNo)
            ' The page count follows the server result; for example, 3 becomes 4 after an add and
            ' 2 after a remove.
            txtA_SerialCount.Text = (intCount + IIf(InAdd, 1, -1)).ToString
        End If
        ' The serial box is cleared even when the call failed, so the next scan starts empty.
        txtA_SerialNo.Text = ""
        SetFocusTextbox(txtA_SerialNo, False)
    End Sub

    ''' <summary>
    ''' The carton is full or finished: the page is made ready for the next carton.
    ''' </summary>
    Private Sub btnA_CloseCarton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA_CloseCarton.Click
        If txtA_CartonNo.Text = "" Then Exit Sub

        ' The carton is listed with the serial count built up on this page, and the header carton
        ' count is taken from the carton list rows.
        With lvwC_Listview.Items.Add(CStr(lvwC_Listview.Items.Count + 1))
            .SubItems.Add(txtA_CartonNo.Text)
            .SubItems.Add(txtA_SerialCount.Text)
        End With
        txtH_CartonCount.Text = lvwC_Listview.Items.Count.ToString
        ' Item, grade and carton limit are kept, so the next carton of the same item can start at
        ' once.
        txtA_CartonNo.Text = ""
        txtA_SerialCount.Text = ""
        txtA_SerialNo.Text = ""
        SetFocusTextbox(txtA_CartonNo, False)
    End Sub

#End Region

    Private Sub frmStockAddDelete_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ClosingForm(Me, e)
    End Sub

End Class
