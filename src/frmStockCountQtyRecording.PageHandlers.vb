Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary

Partial Public Class frmStockCountQtyRecording
    Inherits System.Windows.Forms.Form

#Region "Form Events"

    ''' <summary>
    ''' Runs once when the form opens. It sets up the screen and the listviews, leaves recording
    ''' off, validates the client, and fetches that client's open stock take when a client is
    ''' already filled in.
    ''' </summary>
    Private Sub frmStockCountQtyRecording_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)

        ' The two date textboxes use the user's date format. RF3_STKCOUNT_ADD_TRX converts their
        ' text with the same format through DBDateFromText, and the date error messages quote it.
        txtA1_ExpiryDate.DateFormat = g_UserProfile.DateFormat
        txtA1_MfgDate.DateFormat = g_UserProfile.DateFormat

        ' The column order must match the order of values that StockCountQty_Add writes into each
        ' row. The "#" column holds the item text (the running line number), and the record number
        ' goes in the last column, which the selection handler reads for Remove.
        With lvwTQ_Listview
            With .Columns
                .Clear()
                ' There are 29 headers: "#" plus 28 data columns. StockCountQty_Add adds exactly
                ' 28 sub-items, so a column added or moved here needs the same change there.
                For Each strColumn As String In New String() {"#", "Item No", "Qty", "UOM", "Grade", "Batch No", "Lot No", "Exp Date", "Mfg Date", _
                        "Item Size", "Item Color", "Item Class", "Country", "Custom Lot", "Catch Wt", "Height", "Width", "Depth", "Weight", _
                        "PPQ Packing", "PPQ Qty", "Supplier", "Owner", "UDF1", "UDF2", "UDF3", "UDF4", "UDF5", "Record No"}
                    .Add(LV_GridColumnHeader(strColumn, -1, ""))
                Next
            End With
            ' Full-row selection lets a tap anywhere on a line fill SelectedIndices, which the
            ' selection handler reads to get the line and record numbers.
            .FullRowSelect = True
            .View = View.Details
        End With

        ' InitRecordedList puts a "#" column first. The carton list is therefore #, Carton No,
        ' Qty, which matches the values ListRecorded is given in FillRecordedLists.
        InitRecordedList(lvwC_Listview, "Carton No", "Qty")
        ' Sub-items 1 to 3 of this list are serial, carton and pallet, which is the layout
        ' lvwS_Listview_SelectedIndexChanged reads back.
        InitRecordedList(lvwS_Listview, "Serial No", "Carton No", "Pallet No")
        InitRecordedList(lvwP_Listview, "Pallet No")

        ' The form starts outside recording. Start Recording is enabled, Stop is disabled, and the
        ' location and pallet can be edited.
        EnableRecording(False)
        Process_frm_Load_ClientValidation(txtN_Client, m_ClientInfo)
        ' The lookup runs only when client validation has left a client in the box. It fills
        ' txtN_StockTakeNo, or reports that no stock take is open.
        If txtN_Client.Text <> "" Then RF3_STKCOUNT_GET_STOCKTAKE_NO()

        ML_InitCaptions(Me)
    End Sub

    ''' <summary>
    ''' The popup buttons store their own name in m_LastActiveControlName before opening the popup.
    ''' When the popup closes, this form is activated again, and this handler picks up the popup's
    ''' result for that button. It sets g_FocusControl rather than focusing a control directly.
    ''' </summary>
    Private Sub frmStockCountQtyRecording_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim strControlName As String = m_LastActiveControlName

        ' Cleared first so a later activation does not apply the same popup result again.
        m_LastActiveControlName = ""
        Select Case strControlName
            Case "btnN_Client"
                ' The stock take is fetched only when the client popup handling returns True.
                If Process_frm_Activated_btnClient(txtN_Client, txtN_Client, m_ClientInfo, Me) = True Then
                    RF3_STKCOUNT_GET_STOCKTAKE_NO()
                End If
            Case "btnH_Location"
                ' A cancelled popup skips validation. Focus then falls through to the location
                ' box.
                If g_frmPopup.IsSelected Then
                    txtH_Location.Text = g_frmPopup.SelectedResult
                    ' GetLocationInfo reports its own errors. Only a valid location moves the
                    ' focus target on to the pallet. Any failure leaves it on txtH_Location.
                    If GetLocationInfo() = 0 Then
                        g_FocusControl = cboH_PalletNo
                        Exit Sub
                    End If
                End If
                g_FocusControl = txtH_Location
            Case "btnH_Pallet"
                If g_frmPopup.IsSelected Then
                    ' An empty selection does not overwrite a pallet number the user has already
                    ' typed.
                    If g_frmPopup.SelectedResult <> "" Then cboH_PalletNo.Text = g_frmPopup.SelectedResult
                End If
                g_FocusControl = cboH_PalletNo
            Case "btnH_ViewPallet"
                g_FocusControl = cboH_PalletNo
            Case "btnTQ_ItemNo"
                ' The Qty focus target is set before post-processing so that
                ' txtTQ_ItemNo_PostProcessing can replace it with the item box (inactive item) or
                ' the grade box (no default grade).
                g_FocusControl = txtTQ_Qty
                If g_frmPopup.IsSelected Then
                    ' Picking the same item again skips post-processing, so the attributes already
                    ' entered for the line are kept.
                    If g_frmPopup.SelectedResult <> txtTQ_ItemNo.Text Then
                        txtTQ_ItemNo.Text = g_frmPopup.SelectedResult
                        txtTQ_ItemNo_PostProcessing()
                    End If
                End If
            Case "btnTQ_Grade"
                If g_frmPopup.IsSelected Then txtTQ_Grade.Text = g_frmPopup.SelectedResult
                ' This runs even when the grade popup was cancelled, so the bonded check and the
                ' custom lot field follow whatever grade is in the box.
                PostProcess_Grade()
            Case "btnTQ_UOM"
                If g_frmPopup.IsSelected Then txtTQ_UOM.Text = g_frmPopup.SelectedResult
                ' With a UOM in the box, focus goes straight to the quantity. An empty UOM keeps
                ' the user on the UOM field.
                If txtTQ_UOM.Text = "" Then
                    g_FocusControl = txtTQ_UOM
                Else
                    g_FocusControl = txtTQ_Qty
                End If
            Case "btnT_CartonDetails"
                ' After the carton details popup, focus returns to the carton box so scanning can
                ' go on.
                g_FocusControl = cboT_CartonNo
        End Select
    End Sub

    Private Sub frmStockCountQtyRecording_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmStockCountQtyRecording_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' CloseForm is called only when the form's MinimizeBox is False.
        If Me.MinimizeBox = False Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The page changes before this event fires, so the page left is kept as the previous one.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        ' Here the user changed the page, so False is passed. The switches the code makes itself
        ' elsewhere pass True.
        SwitchTabPage(TabControl1.SelectedIndex, False)
    End Sub

    ''' <summary>
    ''' Clear soft key, or the Clear button on screens without soft keys: clears the page shown.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, btnH_Clear.Click
        ' Each page clears only its own fields. The attribute pages use their own clear routines,
        ' and pages 3 and 4 honour their Keep Values boxes.
        Select Case TabControl1.SelectedIndex
            Case TAB_STKTAKE
                ' Emptying the stock take number makes Go and Start Recording refuse to go on
                ' until a stock take is fetched again.
                txtN_Client.Text = ""
                txtN_StockTakeNo.Text = ""
                SetFocusTextbox(txtN_Client, False)
            Case TAB_HEADER
                ' A location being recorded stays until recording is stopped.
                If btnH_StartRecording.Enabled Then
                    txtH_Location.Text = ""
                    ' The stored location is also emptied, because the pallet popup is given
                    ' m_StockCountLocation.Location.
                    m_StockCountLocation.Location = ""
                    cboH_PalletNo.Text = ""
                    ' This also removes the pallet numbers that New Pallet inserted into the list.
                    cboH_PalletNo.Items.Clear()
                    SetFocusTextbox(txtH_Location, False)
                End If
            Case TAB_TRX
                ' This clears the item, qty, UOM and grade, and unchecks bonded status, which
                ' disables the custom lot field. The attribute pages are left as they are.
                ClearTrxQtyPage()
            Case TAB_ATTRIBUTE1
                ClearAttr1Page()
            Case TAB_ATTRIBUTE2
                ClearAttr2Page()
            Case TAB_ATTRIBUTE3
                ClearAttr3Page()
            Case TAB_ATTRIBUTE4
                ClearAttr4Page()
        End Select
    End Sub

    ''' <summary>
    ''' Get soft key, or the Get button on screens without soft keys: fetches the stock take or the
    ''' location; on the other pages it returns to the page before.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click, btnH_Get.Click
        Select Case TabControl1.SelectedIndex
            Case TAB_STKTAKE
                If txtN_Client.Text <> "" Then
                    ' The lookup is repeated on demand. It clears the stock take box first, so a
                    ' failed lookup leaves it empty.
                    RF3_STKCOUNT_GET_STOCKTAKE_NO()
                Else
                    Sound_Error()
                    ErrorMsgBox("Please specify a client.", Me.Text)
                End If
            Case TAB_HEADER
                ' GetLocationInfo shows its own message and refocuses the location on failure.
                ' Only a valid location moves focus to the pallet.
                If GetLocationInfo() = 0 Then SetFocusComboBox(cboH_PalletNo, False)
            Case Else
                ' m_PreviousTabControlPage is kept up to date by TabControl1_SelectedIndexChanged.
                ' On any other page, Get works as a Back key.
                SwitchTabPage(m_PreviousTabControlPage, True)
        End Select
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles PanelA.Click

    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles PanelB.Click

    End Sub

    ''' <summary>
    ''' The carton, serial and pallet list pages share this handler to return to whichever page was
    ''' shown before them.
    ''' </summary>
    Private Sub btn_Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnC_Back.Click, btnS_Back.Click, btnP_Back.Click
        SwitchTabPage(m_PreviousTabControlPage, True)
    End Sub

#End Region

#Region "Stock Take Page"

    Private Sub txtN_Client_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtN_Client.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' Scanned text is processed before client validation. Process_txtClient_KeyUp_Event fills
        ' m_ClientInfo, which the next line tests.
        ProcessText2(txtN_Client)
        Process_txtClient_KeyUp_Event(txtN_Client, txtN_Client, m_ClientInfo, Me)
        ' The stock take is fetched only for a client that exists, so an unknown client leaves the
        ' stock take box as it was.
        If m_ClientInfo.ClientExists Then RF3_STKCOUNT_GET_STOCKTAKE_NO()
    End Sub

    Private Sub btnN_Client_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnN_Client.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' The chosen client is picked up in the Activated handler through the button name stored
        ' just above.
        g_frmPopup.PopupClient(Me, txtN_Client, txtN_Client, g_UserProfile.UserID, "")
    End Sub

    Private Sub btnN_Go_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnN_Go.Click
        ' An empty stock take box means no open stock take was found for the client, so the header
        ' page cannot be used yet.
        If txtN_StockTakeNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("There is no open stock take for client " & txtN_Client.Text & ".", Me.Text)
            SetFocusTextbox(txtN_Client, False)
            Exit Sub
        End If
        SwitchTabPage(TAB_HEADER, True)
        SetFocusTextbox(txtH_Location, False)
    End Sub

    ''' <summary>
    ''' Puts the client's open stock take (rf3_stkcount_get_stockcount_no, count type STOCKTAKE) in
    ''' txtN_StockTakeNo. Returns 0 when one is open, otherwise a negative code.
    ''' </summary>
    Private Function RF3_STKCOUNT_GET_STOCKTAKE_NO() As Integer
        Dim oSQLCommand As New SqlCommand
        Dim oSQLDataReader As SqlDataReader = Nothing
        Dim intError As Integer = 0
        Dim strError As String = ""

        ' The box is emptied before the call, so every failure path leaves it empty. The empty
        ' check near the end of this function relies on that.
        txtN_StockTakeNo.Text = ""
        TestConnection(oSQLCommand)
        ShowWaitCursor()
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLCommand.CommandText = "rf3_stkcount_get_stockcount_no"
        oSQLCommand.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        oSQLCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        oSQLCommand.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        oSQLCommand.Parameters.Add(New SqlParameter("@count_type", "STOCKTAKE"))
        ' The number shown is read from the stockcount_no column of the first row returned, not
        ' from this output parameter.
        oSQLCommand.Parameters.Add(New SqlParameter("@stockcount_no", SqlDbType.VarChar, 50))
        oSQLCommand.Parameters("@stockcount_no").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        oSQLCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSQLCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSQLCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Try
            ' Execution failures are coded -996 for an SqlException and -997 for any other
            ' exception. In both cases oSQLDataReader stays Nothing, so the reading block is
            ' skipped.
            oSQLDataReader = oSQLCommand.ExecuteReader
        Catch ex As SqlException
            intError = -996
            strError = ExceptionMessage("SQL Exception", ex, oSQLCommand)
        Catch ex As Exception
            intError = -997
            strError = ExceptionMessage("Timeout Error", ex, oSQLCommand)
        End Try
        If oSQLDataReader IsNot Nothing Then
            Try
                ' Only the first row is used. With no rows, the box stays empty and the function
                ' returns -1 further down.
                If oSQLDataReader.Read() Then txtN_StockTakeNo.Text = oSQLDataReader("stockcount_no").ToString()
                ' The reader is closed before the output and return parameters are read, because
                ' SqlClient fills them only once the reader is closed.
                oSQLDataReader.Close()
                strError = oSQLCommand.Parameters("@sqlmsg").Value.ToString()
                intError = CInt2(oSQLCommand.Parameters("RETURN_VALUE").Value)
            Catch ex As Exception
                ' A failure while reading the results is coded -998. The Finally block still
                ' closes the reader if it is open.
                intError = -998
                strError = ExceptionMessage("Visual Basic error", ex)
            Finally
                If Not oSQLDataReader.IsClosed Then oSQLDataReader.Close()
            End Try
        End If
        HideWaitCursor()
        ' Negative codes get an error message. A return of 0 with no number becomes -1 with an
        ' attention sound and an information message. Callers therefore see a non-zero result in
        ' both cases.
        If intError < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & intError.ToString & vbNewLine & vbNewLine & strError, Me.Text)
        ElseIf txtN_StockTakeNo.Text = "" Then
            intError = -1
            Sound_Attention()
            InfoMsgBox("There is currently no active stock take for client " & txtN_Client.Text & ".", Me.Text)
        End If
        Return intError
    End Function

#End Region

#Region "Header Page"

    Private Sub txtH_Location_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtH_Location.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessText2(txtH_Location)
        ' The pallet combo gets focus only when the location is valid.
        If GetLocationInfo() = 0 Then SetFocusComboBox(cboH_PalletNo, False)
    End Sub

    ''' <summary>
    ''' Resolves txtH_Location (with its check digit when the warehouse uses them) into
    ''' m_StockCountLocation. Returns 0 when the location is valid, otherwise a negative value.
    ''' </summary>
    Private Function GetLocationInfo() As Integer
        ' Each failure returns its own code: -1 for an empty box, -2 for a bad check digit and -3
        ' for an unknown location. Each also shows its message and refocuses the box. Callers
        ' treat only 0 as success.
        If txtH_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("A Location in " & g_UserProfile.Warehouse & " must be specified.", Me.Text)
            SetFocusTextbox(txtH_Location, False)
            Return -1
        End If
        m_StockCountLocation.Warehouse = g_UserProfile.Warehouse
        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            ' With check digits on, the scanned text is set through LocationWithCheckdigit, and an
            ' empty Location afterwards is taken as a wrong digit.
            m_StockCountLocation.LocationWithCheckdigit = txtH_Location.Text
            If m_StockCountLocation.Location = "" Then
                Sound_Error()
                ErrorMsgBox("Incorrect checkdigit specified for location.", Me.Text)
                SetFocusTextbox(txtH_Location, False)
                Return -2
            End If
        Else
            m_StockCountLocation.Location = txtH_Location.Text
        End If
        ' An empty AvailStatus marks the location as unknown. Location is emptied so the pallet
        ' popup and later starts do not use it.
        If m_StockCountLocation.AvailStatus = "" Then
            m_StockCountLocation.Location = ""
            Sound_Error()
            ErrorMsgBox(txtH_Location.Text & " is an invalid location.", Me.Text)
            SetFocusTextbox(txtH_Location, False)
            Return -3
        End If
        ' Only a valid location is saved as the user's LAST_ACCESSED_LOCATION setting.
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_LOCATION", txtH_Location.Text)
        Return 0
    End Function

    Private Sub btnH_NewPallet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnH_NewPallet.Click
        If txtN_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", Me.Text)
            SwitchTabPage(TAB_STKTAKE, True)
            SetFocusTextbox(txtN_Client, False)
            Exit Sub
        End If
        ' The new pallet number is put first in the list and selected, which places it in the
        ' combo text that Start Recording sends.
        cboH_PalletNo.Items.Insert(0, SP_RF3_GET_NEW_PALLET_NO(txtN_Client.Text, ""))
        cboH_PalletNo.SelectedIndex = 0
    End Sub

    Private Sub btnH_ViewPallet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnH_ViewPallet.Click
        If cboH_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            SetFocusComboBox(cboH_PalletNo, False)
            Exit Sub
        End If
        m_LastActiveControlName = CType(sender, Button).Name
        ' The popup lists the stock count items already on the pallet in the combo. On return, the
        ' Activated handler puts focus back on the pallet.
        g_frmPopup.PopupPalletItemStockCount(Me, cboH_PalletNo, txtN_Client.Text, txtN_StockTakeNo.Text, cboH_PalletNo.Text)
    End Sub

    ''' <summary>
    ''' While a location is recorded, its location and pallet stay fixed and only Stop Recording is
    ''' offered.
    ''' </summary>
    Private Sub EnableRecording(ByVal InRecording As Boolean)
        ' The button states and the editable fields flip together, so exactly one of Start and
        ' Stop is enabled on the header page.
        btnH_StartRecording.Enabled = Not InRecording
        btnH_StopRecording.Enabled = InRecording
        btnT_StopRecording.Enabled = InRecording
        txtH_Location.Enabled = Not InRecording
        cboH_PalletNo.Enabled = Not InRecording
    End Sub

    Private Sub btnH_StartRecording_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnH_StartRecording.Click
        ' The checks run in order: stock take, then location, then the server start. Form state
        ' changes only after all three pass, so a failure leaves recording off.
        If txtN_StockTakeNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("There is no open stock take for client " & txtN_Client.Text & ".", Me.Text)
            SwitchTabPage(TAB_STKTAKE, True)
            Exit Sub
        End If
        ' The location is validated again because the box may have been edited since the last Get
        ' or Enter.
        If GetLocationInfo() <> 0 Then Exit Sub

        ' Any non-zero return stops the start here. Only negative returns get a message from the
        ' function.
        If RF3_STKCOUNT_START_RECORDING() <> 0 Then Exit Sub

        Sound_OK()
        ' The pallet and location are captured at start. RF3_STKCOUNT_ADD_TRX sends these copies,
        ' not the header boxes, and a non-empty m_Location is what lets StockCountQty_Add run.
        CurrentPalletNo = cboH_PalletNo.Text
        m_Location = m_StockCountLocation.Location
        ' RF3_STKCOUNT_RECORDING sends this box as the @location for carton and serial entries.
        txtT_Location.Text = m_Location
        EnableRecording(True)
        SwitchTabPage(TAB_TRX, True)
        SetFocusTextbox(txtTQ_ItemNo, False)
    End Sub

    Private Sub btnH_StopRecording_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnH_StopRecording.Click, btnT_StopRecording.Click
        If YesNoMsgBox("Stop recording stock take " & txtN_StockTakeNo.Text & "?", "Confirm", 1) <> MsgBoxResult.Yes Then Exit Sub

        ' Only a negative return keeps recording on. A zero or positive return goes on to reset
        ' the form.
        If RF3_STKCOUNT_RECORDING_STOP_EXERCISE() < 0 Then Exit Sub

        Sound_OK()
        ' A zero count number and an empty location make adds refuse until a new recording is
        ' started. All recorded lists and counters are emptied.
        m_CountNo = 0
        m_Location = ""
        CurrentPalletNo = ""
        txtT_Location.Text = ""
        lvwTQ_Listview.Items.Clear()
        cboT_CartonNo.Items.Clear()
        cboT_SerialNo.Items.Clear()
        txtT_CartonCount.Text = ""
        txtT_SerialCount.Text = ""
        ClearTrxQtyPage()
        EnableRecording(False)
        SwitchTabPage(TAB_HEADER, True)
        SetFocusTextbox(txtH_Location, False)
    End Sub

    ''' <summary>
    ''' Opens recording of the location and pallet; m_CountNo takes the count round handed back.
    ''' Returns the procedure's return value, or -999 if the call threw.
    ''' </summary>
    Private Function RF3_STKCOUNT_START_RECORDING() As Integer
        ' The count number is read from the @count_no output. Every later transaction, carton and
        ' serial call for this recording sends it.
        Dim cmdTmp As New SqlCommand
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        TestConnection(cmdTmp)
        ShowWaitCursor()
        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandText = "rf3_stkcount_start_recording"
        cmdTmp.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockTakeNo.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        cmdTmp.Parameters.Add(New SqlParameter("@location", m_StockCountLocation.Location))
        cmdTmp.Parameters.Add(New SqlParameter("@pallet_no", cboH_PalletNo.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@count_no", SqlDbType.Int))
        cmdTmp.Parameters("@count_no").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        cmdTmp.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmdTmp.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTmp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Try
            ' Any exception, not only a SQL one, gives -999 and resets m_CountNo to 0.
            cmdTmp.ExecuteNonQuery()
            m_CountNo = CInt(cmdTmp.Parameters("@count_no").Value)
            strRtnMsg = cmdTmp.Parameters("@sqlmsg").Value.ToString
            intRtnVal = CInt2(cmdTmp.Parameters("RETURN_VALUE").Value)
        Catch sqlex As Exception
            m_CountNo = 0
            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message
        End Try
        HideWaitCursor()

        ' A positive return shows no message here, but btnH_StartRecording_Click still stops,
        ' because it requires exactly 0.
        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
        End If
        Return intRtnVal
    End Function

    ''' <summary>
    ''' Closes the recording of the stock take (rf3_stkcount_recording_stop_exercise).
    ''' </summary>
    Private Function RF3_STKCOUNT_RECORDING_STOP_EXERCISE() As Integer
        ' Only the client, operator and stock take are sent. The location and count number are not
        ' passed to this procedure.
        Dim oSQLCommand As New SqlCommand
        Dim strError As String
        Dim intError As Integer

        TestConnection(oSQLCommand)
        ShowWaitCursor()
        oSQLCommand.CommandType = CommandType.StoredProcedure
        oSQLCommand.CommandText = "rf3_stkcount_recording_stop_exercise"
        oSQLCommand.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        oSQLCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        oSQLCommand.Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockTakeNo.Text))
        oSQLCommand.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        oSQLCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        oSQLCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        oSQLCommand.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oSQLCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Try
            oSQLCommand.ExecuteNonQuery()
            strError = oSQLCommand.Parameters("@sqlmsg").Value.ToString()
            intError = CInt2(oSQLCommand.Parameters("RETURN_VALUE").Value)
        Catch ex As Exception
            intError = -999
            strError = "SQL Server error: " & ex.Message
        End Try
        HideWaitCursor()

        ' Negative results are shown here. btnH_StopRecording_Click then keeps the form in
        ' recording.
        If intError < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & intError.ToString & vbNewLine & vbNewLine & strError, Me.Text)
        End If
        Return intError
    End Function

#End Region

#Region "Trx Qty Page"

    ''' <summary>
    ''' The page-1 attributes are always cleared, including the custom lot number. No Keep Values
    ''' option applies.
    ''' </summary>
    Private Sub ClearAttr1Page()
        txtA1_BatchNo.Text = ""
        txtA1_LotNo.Text = ""
        txtA1_ExpiryDate.Text = ""
        txtA1_MfgDate.Text = ""
        txtA1_ItemSize.Text = ""
        txtA1_ItemColor.Text = ""
        txtA1_ItemClass.Text = ""
        txtA1_CountryOrigin.Text = ""
        txtA1_CustomLotNo.Text = ""
    End Sub

    Private Sub ClearTrxQtyPage()
        txtTQ_ItemNo.Text = ""
        txtTQ_ItemDescription.Text = ""
        txtTQ_Qty.Text = ""
        txtTQ_UOM.Text = ""
        txtTQ_Grade.Text = ""
        ' Setting Checked to False when it is already False raises no change event, so the custom
        ' lot field is disabled directly, as PostProcess_Grade does.
        chkTQ_BondedStatus.Checked = False
        EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)
        ' The attribute pages are left alone here. They are cleared when the next item goes
        ' through txtTQ_ItemNo_PostProcessing.
        txtTQ_ItemNo.Focus()
    End Sub

    Private Sub txtTQ_ItemNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTQ_ItemNo.KeyUp
        Dim intRtn As Integer
        Dim strMsgText As String

        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessText2(txtTQ_ItemNo)
        ' The raw scan is saved first so the error message shows what was scanned, whatever
        ' DI_ProcessProductText leaves in the box.
        strMsgText = txtTQ_ItemNo.Text
        intRtn = DI_ProcessProductText(txtTQ_ItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)
        If intRtn <> 0 Then
            Sound_Error()
            ' -1 means the data identifier prefix is missing. Any other non-zero return is
            ' reported as an invalid item number.
            If intRtn = -1 Then
                ErrorMsgBox("""" & strMsgText & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
            Else
                ErrorMsgBox("""" & strMsgText & """ does not contain a valid Product Item Number!", Me.Text)
            End If
            SetFocusTextbox(txtTQ_ItemNo, False)
            Exit Sub
        End If
        ' If processing left the box empty, nothing happens and focus stays put.
        If txtTQ_ItemNo.Text = "" Then Exit Sub

        ' The product table is tried before the SKU table; a SKU is turned into its item number.
        m_ProductInfo.Client = txtN_Client.Text
        m_ProductInfo.ItemNo = txtTQ_ItemNo.Text
        If m_ProductInfo.RecordExists = False Then
            m_SKUInfo.Client = txtN_Client.Text
            m_SKUInfo.SkuNo = txtTQ_ItemNo.Text
            If m_SKUInfo.RecordExists = False Then
                ' Both lookups are blanked on failure so no earlier item or SKU remains in the
                ' shared info objects.
                m_ProductInfo.ItemNo = ""
                m_SKUInfo.SkuNo = ""
                Sound_Error()
                ErrorMsgBox("No such Item No defined.", Me.Text)
                SetFocusTextbox(txtTQ_ItemNo, False)
                Exit Sub
            End If
            ' A scanned SKU is replaced by its item number. For example, a SKU code scanned into
            ' the box shows the product's item number before post-processing runs.
            txtTQ_ItemNo.Text = m_SKUInfo.ItemNo
            m_ProductInfo.ItemNo = m_SKUInfo.ItemNo
        End If

        txtTQ_ItemNo_PostProcessing()
    End Sub

    ''' <summary>
    ''' Fills the item's description, unit and default grade, and enables only the attribute fields
    ''' the item needs.
    ''' </summary>
    Private Sub txtTQ_ItemNo_PostProcessing()
        ' Every attribute page is cleared for the new item. Pages 3 and 4 keep their values only
        ' when their Keep Values box is checked.
        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()

        ' The lookup keys are set again here because the item popup path in the Activated handler
        ' calls this without going through the KeyUp handler.
        m_ProductInfo.Client = txtN_Client.Text
        m_ProductInfo.ItemNo = txtTQ_ItemNo.Text
        txtTQ_ItemDescription.Text = m_ProductInfo.ItemDescription
        ' The product's lowest UOM and default grade replace anything typed, so each new item
        ' starts from its defaults.
        txtTQ_UOM.Text = m_ProductInfo.LowestUOM
        txtTQ_Grade.Text = m_ProductInfo.DefaultGrade

        ' Each attribute field is enabled only when its product flag is "Y". Height, width and
        ' depth share DimensionsFlag, and PPQ packing and qty share NonStandardPackFlag. The
        ' custom lot field follows bonded status instead.
        EnableTextbox(txtA1_BatchNo, m_ProductInfo.BatchNoFlag = "Y")
        EnableTextbox(txtA1_LotNo, m_ProductInfo.LotNoFlag = "Y")
        EnableTextbox(txtA1_ExpiryDate, m_ProductInfo.ExpiryDateFlag = "Y")
        EnableTextbox(txtA1_MfgDate, m_ProductInfo.MfgDateFlag = "Y")
        EnableTextbox(txtA1_ItemSize, m_ProductInfo.ItemSizeFlag = "Y")
        EnableTextbox(txtA1_ItemColor, m_ProductInfo.ItemColorFlag = "Y")
        EnableTextbox(txtA1_ItemClass, m_ProductInfo.ItemClassFlag = "Y")
        EnableTextbox(txtA1_CountryOrigin, m_ProductInfo.CountryOriginFlag = "Y")
        EnableTextbox(txtA2_Supplier, m_ProductInfo.SupplierFlag = "Y")
        EnableTextbox(txtA2_Owner, m_ProductInfo.OwnerFlag = "Y")
        EnableTextbox(txtA2_CatchWeight, m_ProductInfo.CatchWeightFlag = "Y")
        EnableTextbox(txtA2_ItemHeight, m_ProductInfo.DimensionsFlag = "Y")
        EnableTextbox(txtA2_ItemWidth, m_ProductInfo.DimensionsFlag = "Y")
        EnableTextbox(txtA2_ItemDepth, m_ProductInfo.DimensionsFlag = "Y")
        EnableTextbox(txtA2_ItemWeight, m_ProductInfo.WeightRequiredFlag = "Y")
        EnableTextbox(txtA2_PPQPacking, m_ProductInfo.NonStandardPackFlag = "Y")
        EnableTextbox(txtA2_PPQQty, m_ProductInfo.NonStandardPackFlag = "Y")

        ' An item that is not ACTIVE stops here. Its fields are already filled and enabled, but
        ' the grade handling is skipped and focus returns to the item number.
        If m_ProductInfo.Status <> "ACTIVE" Then
            Sound_Error()
            ErrorMsgBox("Warning: Item " + txtTQ_ItemNo.Text + " is not defined for client " + txtN_Client.Text + " and cannot be transacted.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            g_FocusControl = txtTQ_ItemNo
            Exit Sub
        End If

        ' Bonded status and the focus follow the grade.
        PostProcess_Grade()
        ' This sets the focus target for the Activated path. For example, an item with no default
        ' grade sends focus to the grade box.
        If txtTQ_Grade.Text = "" Then g_FocusControl = txtTQ_Grade Else g_FocusControl = txtTQ_Qty
    End Sub

    Private Sub txtTQ_Qty_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTQ_Qty.KeyUp
        ' Enter adds the line the way the Add button does.
        If e.KeyCode = Keys.Enter Then
            ' Enter on the quantity runs the same add as the Add button.
            StockCountQty_Add()
        End If
    End Sub

    Private Sub btnTQ_Add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTQ_Add.Click
        StockCountQty_Add()
    End Sub

    ''' <summary>
    ''' Records the counted qty of the item in the location being recorded (rf3_stkcount_add_trx)
    ''' and lists the new line with its record number, so Remove can take it back.
    ''' </summary>
    Private Sub StockCountQty_Add()
        ' The checks run in order: recording started, item, UOM, then a numeric qty. The first
        ' failure stops with its message. Grade is not checked here.
        Dim lRecordNo As Long
        Dim LV As ListViewItem

        If m_Location = "" Then
            Sound_Error()
            ErrorMsgBox("Please start recording a location first.", Me.Text)
            SwitchTabPage(TAB_HEADER, True)
            Exit Sub
        End If
        If txtTQ_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo, False)
            Exit Sub
        End If
        If txtTQ_UOM.Text = "" Then
            Sound_Error()
            ErrorMsgBox("UOM must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_UOM, False)
            Exit Sub
        End If
        If txtTQ_Qty.Text = "" Or Not IsValidNumeric(txtTQ_Qty.Text) Then
            Sound_Error()
            ErrorMsgBox("A valid Qty must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_Qty, False)
            Exit Sub
        End If

        ' The function reports its own errors. Zero or less means no line was stored, and the form
        ' is left unchanged.
        lRecordNo = RF3_STKCOUNT_ADD_TRX()
        If lRecordNo <= 0 Then Exit Sub

        ' The running line number goes up by one for each stored line. btnTQ_Remove_Click finds a
        ' row by matching this text.
        m_ListviewSN = m_ListviewSN + 1
        LV = New ListViewItem(m_ListviewSN.ToString)
        For Each strValue As String In New String() {txtTQ_ItemNo.Text, txtTQ_Qty.Text, txtTQ_UOM.Text, txtTQ_Grade.Text, txtA1_BatchNo.Text, txtA1_LotNo.Text, _
                txtA1_ExpiryDate.Text, txtA1_MfgDate.Text, txtA1_ItemSize.Text, txtA1_ItemColor.Text, txtA1_ItemClass.Text, txtA1_CountryOrigin.Text, _
                txtA1_CustomLotNo.Text, txtA2_CatchWeight.Text, txtA2_ItemHeight.Text, txtA2_ItemWidth.Text, txtA2_ItemDepth.Text, txtA2_ItemWeight.Text, _
                txtA2_PPQPacking.Text, txtA2_PPQQty.Text, txtA2_Supplier.Text, txtA2_Owner.Text, txtA3_UDF1.Text, txtA3_UDF2.Text, txtA3_UDF3.Text, _
                txtA3_UDF4.Text, txtA3_UDF5.Text, lRecordNo.ToString}
            LV.SubItems.Add(strValue)
        Next
        ' New lines go to the top, so the latest count is shown first.
        lvwTQ_Listview.Items.Insert(0, LV)

        txtT_LastItemNo.Text = txtTQ_ItemNo.Text
        txtT_LastQty.Text = txtTQ_Qty.Text
        txtT_LastBatchNo.Text = txtA1_BatchNo.Text
        ' Only the item fields are cleared. The attribute values stay on their pages until the
        ' next item is post-processed.
        ClearTrxQtyPage()
    End Sub

    ''' <summary>
    ''' Adds a stockcount_trx line for the recorded location and pallet. Returns the new record
    ''' number (from @sqlmsg), or the negative return value on failure.
    ''' </summary>
    Private Function RF3_STKCOUNT_ADD_TRX() As Int64
        Dim oResult As Int32 = 0
        Dim oSQLCommand As New SqlCommand
        Dim oSQLRecordSet As SqlDataReader = Nothing
        Dim sSQLMessage As String = ""

        TestConnection(oSQLCommand)
        ShowWaitCursor()
        With oSQLCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_stkcount_add_trx"
            .Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockTakeNo.Text))
            ' The count number comes from Start Recording. The location and pallet are the copies
            ' taken at that time.
            .Parameters.Add(New SqlParameter("@count_no", m_CountNo))
            .Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlParameter("@location", m_Location))
            .Parameters.Add(New SqlParameter("@pallet_no", CurrentPalletNo))
            .Parameters.Add(New SqlParameter("@item_no", txtTQ_ItemNo.Text))
            .Parameters.Add(New SqlParameter("@uom", txtTQ_UOM.Text))
            .Parameters.Add(New SqlParameter("@qty", CDbl2(txtTQ_Qty.Text)))
            .Parameters.Add(New SqlParameter("@grade", txtTQ_Grade.Text))
            .Parameters.Add(New SqlParameter("@lot_no", txtA1_LotNo.Text))
            .Parameters.Add(New SqlParameter("@batch_no", txtA1_BatchNo.Text))
            .Parameters.Add(New SqlParameter("@supplier", txtA2_Supplier.Text))
            .Parameters.Add(New SqlParameter("@owner", txtA2_Owner.Text))
            ' Dates are converted with the user's date format, the same one the date textboxes
            ' were given on load.
            .Parameters.Add(New SqlParameter("@expiry_date", DBDateFromText(txtA1_ExpiryDate.Text, g_UserProfile.DateFormat)))
            .Parameters.Add(New SqlParameter("@mfg_date", DBDateFromText(txtA1_MfgDate.Text, g_UserProfile.DateFormat)))
            .Parameters.Add(New SqlParameter("@item_size", txtA1_ItemSize.Text))
            .Parameters.Add(New SqlParameter("@item_color", txtA1_ItemColor.Text))
            .Parameters.Add(New SqlParameter("@item_class", txtA1_ItemClass.Text))
            .Parameters.Add(New SqlParameter("@custom_lot_no", txtA1_CustomLotNo.Text))
            ' The numeric attributes are sent through DecimalValue rather than their text.
            .Parameters.Add(New SqlParameter("@catch_weight", txtA2_CatchWeight.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_height", txtA2_ItemHeight.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_width", txtA2_ItemWidth.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_depth", txtA2_ItemDepth.DecimalValue))
            .Parameters.Add(New SqlParameter("@item_weight", txtA2_ItemWeight.DecimalValue))
            .Parameters.Add(New SqlParameter("@ppq_packing", txtA2_PPQPacking.Text))
            .Parameters.Add(New SqlParameter("@ppq_qty", txtA2_PPQQty.DecimalValue))
            .Parameters.Add(New SqlParameter("@country_origin", txtA1_CountryOrigin.Text))
            .Parameters.Add(New SqlParameter("@udf1", txtA3_UDF1.Text))
            .Parameters.Add(New SqlParameter("@udf2", txtA3_UDF2.Text))
            .Parameters.Add(New SqlParameter("@udf3", txtA3_UDF3.Text))
            .Parameters.Add(New SqlParameter("@udf4", txtA3_UDF4.Text))
            .Parameters.Add(New SqlParameter("@udf5", txtA3_UDF5.Text))
            .Parameters.Add(New SqlParameter("@line_remark", txtA4_LineRemark.Text))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
            Try
                ' Execution failures are coded -996 for an SqlException and -997 for anything
                ' else, as in RF3_STKCOUNT_GET_STOCKTAKE_NO.
                oSQLRecordSet = .ExecuteReader
            Catch oSQLExcept As SqlClient.SqlException
                oResult = -996
                sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)
            Catch oExcept As Exception
                oResult = -997
                sSQLMessage = ExceptionMessage("Timeout Error", oExcept, oSQLCommand)
            End Try
            If oSQLRecordSet IsNot Nothing Then
                Try
                    ' Any row is read and then dropped. The reader must be closed before @sqlmsg
                    ' and the return value can be read.
                    oSQLRecordSet.Read()
                    oSQLRecordSet.Close()
                    sSQLMessage = .Parameters("@sqlmsg").Value.ToString
                    oResult = CInt(.Parameters("RETURN_VALUE").Value)
                Catch oSQLExcept As SqlClient.SqlException
                    ' Failures while reading the results are coded -999 for SQL and -998 for
                    ' anything else.
                    oResult = -999
                    sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)
                Catch oExcept As Exception
                    oResult = -998
                    sSQLMessage = ExceptionMessage("Visual Basic error", oExcept)
                End Try
            End If
        End With
        HideWaitCursor()

        ' A negative result is shown and returned as it is, so StockCountQty_Add sees a value of
        ' zero or less and adds no row.
        If oResult < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & oResult.ToString & vbNewLine & vbNewLine & sSQLMessage, "Add Trx")
            Return oResult
        End If
        Sound_OK()
        ' On success @sqlmsg holds the new record number.
        Return CLng(sSQLMessage)
    End Function

#End Region

#Region "Carton and Serial Recording"

    Private Sub lvwS_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwS_Listview.SelectedIndexChanged
        ' Sub-items 1 to 3 are serial, carton and pallet.
        For Each intCurrentRow As Integer In lvwS_Listview.SelectedIndices
            txtS_SerialNo.Text = lvwS_Listview.Items(intCurrentRow).SubItems(1).Text
            txtS_CartonNo.Text = lvwS_Listview.Items(intCurrentRow).SubItems(2).Text
            txtS_PalletNo.Text = lvwS_Listview.Items(intCurrentRow).SubItems(3).Text
        Next
    End Sub

    ''' <summary>
    ''' Fills the carton, serial and pallet lists from what is recorded: each recorded carton with
    ''' its number of serials, each recorded serial (on its own or in a recorded carton) with its
    ''' carton and pallet, and the pallets they are on.
    ''' </summary>
    Private Sub FillRecordedLists()
        ' Each pallet is collected once across cartons and serials, so the pallet list has no
        ' repeats.
        Dim oPallets As New ArrayList

        ' All three lists are cleared first, so each call rebuilds them from the combo contents.
        lvwC_Listview.Items.Clear()
        lvwS_Listview.Items.Clear()
        lvwP_Listview.Items.Clear()
        For Each strCartonNo As String In cboT_CartonNo.Items
            Dim oCarton As New clsCartonInfo(txtN_Client.Text, strCartonNo)
            ' The carton row's Qty is the number of serials in the carton.
            ListRecorded(lvwC_Listview, strCartonNo, oCarton.SerialNoList.Count.ToString)
            For Each strSerialNo As String In oCarton.SerialNoList
                ListRecorded(lvwS_Listview, strSerialNo, strCartonNo, oCarton.PalletNo)
            Next
            ' A carton without a pallet adds nothing. For example, carton C1 on pallet P1 with two
            ' serials, plus serial S9 on P1, gives one carton row, three serial rows and one
            ' pallet row.
            If oCarton.PalletNo <> "" And Not oPallets.Contains(oCarton.PalletNo) Then oPallets.Add(oCarton.PalletNo)
        Next
        ' Serials recorded on their own come after the cartons' serials. Each is looked up for its
        ' carton and pallet.
        For Each strSerialNo As String In cboT_SerialNo.Items
            Dim oSerial As New clsSerialInfo(txtN_Client.Text, strSerialNo)
            ListRecorded(lvwS_Listview, strSerialNo, oSerial.CartonNo, oSerial.PalletNo)
            If oSerial.PalletNo <> "" And Not oPallets.Contains(oSerial.PalletNo) Then oPallets.Add(oSerial.PalletNo)
        Next
        For Each strPalletNo As String In oPallets
            ListRecorded(lvwP_Listview, strPalletNo)
        Next
    End Sub

    Private Sub InitRecordedList(ByVal InListview As ListView, ByVal ParamArray InColumns() As String)
        InListview.Columns.Clear()
        ' The "#" column comes first, so sub-item 1 is the first named column in every recorded
        ' list.
        InListview.Columns.Add(LV_GridColumnHeader("#", -1, ""))
        For Each strColumn As String In InColumns
            InListview.Columns.Add(LV_GridColumnHeader(strColumn, -1, ""))
        Next
    End Sub

    Private Sub ListRecorded(ByVal InListview As ListView, ByVal ParamArray InValues() As String)
        ' The row number is the count before adding plus one. An empty list gives "1".
        With InListview.Items.Add(CStr(InListview.Items.Count + 1))
            For Each strValue As String In InValues
                .SubItems.Add(strValue)
            Next
        End With
    End Sub

    Private Sub btnT_CartonDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_CartonDetails.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' On return, the Activated handler puts focus back on the carton box.
        g_frmPopup.PopupCartonSerials(Me, cboT_CartonNo, txtN_Client.Text, cboT_CartonNo.Text)
    End Sub

    ''' <summary>
    ''' The serials in the carton, or failing that the serials already counted in it.
    ''' </summary>
    Private Sub GetStkcountCartonQty()
        Dim intQty As Integer
        intQty = SP_RF3_QUERY_CARTON_SERIAL_COUNT(txtN_Client.Text, cboT_CartonNo.Text)
        ' A zero from the first query falls back to the serials already counted in the carton. For
        ' example, 0 from the first query and 5 from the second shows 5.
        If intQty = 0 Then
            intQty = SP_RF3_QUERY_CARTON_SERIAL_STKCOUNT_COUNT(txtN_Client.Text, cboT_CartonNo.Text)
        End If
        txtT_CartonQty.Text = intQty.ToString
    End Sub

    Private Sub cboT_CartonNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboT_CartonNo.SelectedIndexChanged
        GetStkcountCartonQty()
    End Sub

    Private Sub cboT_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboT_CartonNo.KeyUp, cboT_SerialNo.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' The carton qty is looked up before RecordEntry, which clears the carton box.
        If sender Is cboT_CartonNo Then
            ' The carton qty is read before the add clears the carton box.
            GetStkcountCartonQty()
            RecordEntry(cboT_CartonNo, "carton", True)
        Else
            RecordEntry(cboT_SerialNo, "serial", True)
        End If
    End Sub

    Private Sub btnT_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Add.Click
        ' A carton takes priority; a serial is added only when no carton is entered.
        If cboT_CartonNo.Text <> "" Then
            RecordEntry(cboT_CartonNo, "carton", True)
        ElseIf cboT_SerialNo.Text <> "" Then
            RecordEntry(cboT_SerialNo, "serial", True)
        End If
    End Sub

    Private Sub btnT_Remove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnT_Remove.Click
        ' Remove uses the same priority as Add: the carton first, then the serial.
        If cboT_CartonNo.Text <> "" Then
            RecordEntry(cboT_CartonNo, "carton", False)
        ElseIf cboT_SerialNo.Text <> "" Then
            RecordEntry(cboT_SerialNo, "serial", False)
        End If
    End Sub

    ''' <summary>
    ''' Records (or, with InAdd False, un-records) the carton or serial typed in the combo box as
    ''' counted in the location. Only a new entry is added and only a listed one removed; the list
    ''' changes only on a return of 0, and the box is cleared on every outcome.
    ''' </summary>
    Private Sub RecordEntry(ByVal InComboBox As ComboBox, ByVal InKind As String, ByVal InAdd As Boolean)
        Dim strEntry As String = InComboBox.Text

        If strEntry <> "" Then
            ' The server is called only when the entry's presence differs from the wanted state.
            ' Adding C1 when it is not listed gives False <> True, so the call is made. Adding it
            ' again gives True <> True, so it is skipped.
            If InComboBox.Items.Contains(strEntry) <> InAdd Then
                ' The action and the parameter are built from the flags. InAdd True with "carton"
                ' gives "add_carton" and "@carton_no". IIf returns Object, so ToString is needed
                ' for the concatenation.
                If RF3_STKCOUNT_RECORDING(IIf(InAdd, "add_", "remove_").ToString & InKind, "@" & InKind & "_no", strEntry) = 0 Then
                    If InAdd Then
                        InComboBox.Items.Insert(0, strEntry)
                    Else
                        InComboBox.Items.Remove(strEntry)
                    End If
                    If InKind = "carton" Then
                        ' The count shown is the combo's item count after the change. The last
                        ' entry is shown only when the server accepted it.
                        txtT_CartonCount.Text = InComboBox.Items.Count.ToString
                        txtT_LastCartonNo.Text = strEntry
                    Else
                        txtT_SerialCount.Text = InComboBox.Items.Count.ToString
                        txtT_LastSerialNo.Text = strEntry
                    End If
                End If
            End If
            ' The box is cleared even when the entry was skipped or rejected, so the next scan
            ' starts empty.
            InComboBox.Text = ""
            InComboBox.SelectedIndex = -1
        End If
        InComboBox.Focus()
    End Sub

    ''' <summary>
    ''' Calls rf3_stkcount_recording_&lt;InAction&gt; (add_carton, remove_carton, add_serial,
    ''' remove_serial) for the location being recorded and m_CountNo. Shows a message for any
    ''' negative result and returns the result.
    ''' </summary>
    Private Function RF3_STKCOUNT_RECORDING(ByVal InAction As String, ByVal InKeyName As String, ByVal InKeyValue As String) As Integer
        Dim cmdTmp As New SqlCommand
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        TestConnection(cmdTmp)
        ShowWaitCursor()
        cmdTmp.CommandType = CommandType.StoredProcedure
        ' The procedure name is the shared prefix plus the action, for example
        ' rf3_stkcount_recording_remove_serial.
        cmdTmp.CommandText = "rf3_stkcount_recording_" & InAction
        cmdTmp.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockTakeNo.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        ' The location is read from txtT_Location, which is set at Start Recording and emptied at
        ' Stop.
        cmdTmp.Parameters.Add(New SqlParameter("@location", txtT_Location.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@count_no", m_CountNo))
        ' The key parameter is named by the caller, for example @serial_no with the scanned
        ' serial.
        cmdTmp.Parameters.Add(New SqlParameter(InKeyName, InKeyValue))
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
            ' Any exception gives -999. This is negative, so it gets an error message, and
            ' RecordEntry leaves the list as it was.
            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message
        End Try
        HideWaitCursor()

        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
        End If
        Return intRtnVal
    End Function

#End Region

End Class
