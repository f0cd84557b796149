' Receiving-form procedures that save, close and undo receipt work through stored procedures, plus
' the key handling for the pallet-number combo boxes. Each stored-procedure function hands its
' SqlCommand to TestConnection, fills parameters from the header fields and g_UserProfile, and
' shows a wait cursor while it runs. It then turns any exception into a negative status, plays a
' sound or shows a message box, and returns the status as an Integer. The Enter-key handler checks
' the scanned pallet number and may parse it as GS1-128. It writes the number into CurrentPalletNo
' and m_PalletInfo, then reads pallet state back to accept or reject it. The close-pallet buttons
' all route to ClosePallet.
Imports System.Data.SqlClient
Imports NPCode
Imports WMS_RF3_ClassLibrary.modOutput
Imports WMS_RF3_ClassLibrary.modLabelPrinting

Imports WMS_RF3_ClassLibrary

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Receipt Master"

    Private Function RF3_RECEIPT_SAVE_RECEIPT_MASTER() As Integer

        ' One command per call; parameters are added by name, so their order here does not have to
        ' match the procedure's declaration order.
        Dim sqlCmdObj As New SqlCommand
        ' Starts as Nothing so the Finally block can tell whether ExecuteReader ever returned a
        ' reader.
        Dim dsReader As SqlDataReader = Nothing

        ' The command is handed to TestConnection before execution; no connection is assigned to
        ' it elsewhere in this function.
        TestConnection(sqlCmdObj)
        ShowWaitCursor()

        sqlCmdObj.CommandType = CommandType.StoredProcedure
        sqlCmdObj.CommandText = "rf3_receipt_save_receipt_master"

        sqlCmdObj.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        ' Output NVarChar parameters must be given a size, or ADO.NET cannot size the returned
        ' string; 50 and 255 cap the status and message text.
        sqlCmdObj.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        sqlCmdObj.Parameters("@sqlstatus").Direction = ParameterDirection.Output

        sqlCmdObj.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        sqlCmdObj.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        sqlCmdObj.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        sqlCmdObj.Parameters.Add(New SqlParameter("@station", g_UserProfile.ReceiptStation))
        sqlCmdObj.Parameters.Add(New SqlParameter("@receipt_date", dtpH_ExpReceiptDate.Value))
        sqlCmdObj.Parameters.Add(New SqlParameter("@receipt_type", cboH_ReceiptType.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@receipt_ref_no", txtH_DocRefNo.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@client_po_no", txtH_PONo.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@supplier", txtH_Supplier.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@remarks", txtH_Remark.Text))
        ' These six parameters get a type and size but never a Value; a parameter left with no
        ' Value is sent as DEFAULT, so the procedure falls back to its own defaults for them.
        sqlCmdObj.Parameters.Add(New SqlParameter("@customer", SqlDbType.NVarChar, 50))
        sqlCmdObj.Parameters.Add(New SqlParameter("@client_so_no", SqlDbType.NVarChar, 50))
        sqlCmdObj.Parameters.Add(New SqlParameter("@carrier", SqlDbType.NVarChar, 50))
        sqlCmdObj.Parameters.Add(New SqlParameter("@trucker", SqlDbType.NVarChar, 50))
        sqlCmdObj.Parameters.Add(New SqlParameter("@vehicle", SqlDbType.NVarChar, 50))
        sqlCmdObj.Parameters.Add(New SqlParameter("@container", SqlDbType.NVarChar, 50))

        Dim sRetMessage As String
        Dim sRetVal As String

        ' Execution failures are kept apart from read failures: -996 is a SqlException and -997
        ' any other exception while executing. GoTo skips the read block because there is no
        ' reader to use.
        Try
            dsReader = sqlCmdObj.ExecuteReader
        Catch SQLexc As SqlException
            sRetVal = CStr(-996)
            sRetMessage = ExceptionMessage("SQL Exception", SQLexc, sqlCmdObj)
            GoTo ExitPoint
        Catch ex As Exception
            sRetVal = CStr(-997)
            sRetMessage = ExceptionMessage("Timeout Error", ex)
            GoTo ExitPoint
        End Try

        Try
            ' A single Read is enough; the result is taken from output parameters, not from rows.
            dsReader.Read()

            ' The reader must be closed before output parameter values are filled in, so this
            ' Close has to come before reading @sqlstatus and @sqlmsg.
            dsReader.Close()

            sRetVal = sqlCmdObj.Parameters("@sqlstatus").Value.ToString
            sRetMessage = sqlCmdObj.Parameters("@sqlmsg").Value.ToString

        Catch SQLexc As SqlException
            ' -999 and -998 mark failures after execution succeeded, while reading results, as
            ' opposed to -996 and -997 above.
            sRetVal = CStr(-999)
            sRetMessage = ExceptionMessage("SQL Exception", SQLexc, sqlCmdObj)
        Catch ex As Exception
            sRetVal = CStr(-998)
            sRetMessage = ExceptionMessage("Visual Basic error", ex)
        Finally
            ' Only closes the reader when an exception skipped the Close above.
            If dsReader IsNot Nothing AndAlso Not dsReader.IsClosed Then dsReader.Close()
        End Try

ExitPoint:
        HideWaitCursor()

        ' CDbl and CInt need @sqlstatus to be numeric text. Any negative value counts as failure:
        ' a -996 produces "Error : -996", a blank line, then the exception text. Zero or positive
        ' plays the OK sound.
        If CDbl(sRetVal) < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sRetVal.ToString & vbNewLine & vbNewLine & sRetMessage, "Receive Item")
        Else
            Sound_OK()
        End If

        Return CInt(sRetVal)

    End Function

#End Region

#Region "Receipt Close"

    ''' <summary>
    ''' Same call pattern as saving the master, with only client, receipt number and operator
    ''' passed. bManualActivation changes only how a failure is reported. When it is False the
    ''' procedure's own message is replaced by fixed pending-pallets text, shown as information
    ''' rather than an error.
    ''' </summary>
    Private Function RF3_RECEIPT_CLOSE_RECEIPT(Optional ByVal bManualActivation As Boolean = False) As Integer

        Dim sqlCmdObj As New SqlCommand
        Dim dsReader As SqlDataReader = Nothing

        ' Passed to TestConnection before the parameters are set, as in the save function.
        TestConnection(sqlCmdObj)
        ShowWaitCursor()

        sqlCmdObj.CommandType = CommandType.StoredProcedure
        sqlCmdObj.CommandText = "rf3_receipt_close_receipt"

        sqlCmdObj.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        sqlCmdObj.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        sqlCmdObj.Parameters("@sqlstatus").Direction = ParameterDirection.Output

        sqlCmdObj.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        sqlCmdObj.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        Dim sRetMessage As String
        Dim sRetVal As String

        Try
            dsReader = sqlCmdObj.ExecuteReader
        Catch SQLexc As SqlException
            sRetVal = CStr(-996)
            sRetMessage = ExceptionMessage("SQL Exception", SQLexc, sqlCmdObj)
            GoTo ExitPoint
        Catch ex As Exception
            sRetVal = CStr(-997)
            sRetMessage = ExceptionMessage("Timeout Error", ex)
            GoTo ExitPoint
        End Try

        ' Output parameters are read only after the reader is closed, as in the save function.
        Try
            dsReader.Read()

            dsReader.Close()

            sRetVal = sqlCmdObj.Parameters("@sqlstatus").Value.ToString
            sRetMessage = sqlCmdObj.Parameters("@sqlmsg").Value.ToString

        Catch SQLexc As SqlException
            sRetVal = CStr(-999)
            sRetMessage = ExceptionMessage("SQL Exception", SQLexc, sqlCmdObj)
        Catch ex As Exception
            sRetVal = CStr(-998)
            sRetMessage = ExceptionMessage("Visual Basic error", ex)
        Finally
            If dsReader IsNot Nothing AndAlso Not dsReader.IsClosed Then dsReader.Close()
        End Try

ExitPoint:
        HideWaitCursor()

        ' Example: an automatic close that returns -999 still shows "Error : -999" followed by the
        ' pending-pallets text, so the real exception message is not displayed in that branch.
        If CDbl(sRetVal) < 0 Then
            If bManualActivation Then
                Sound_Error()
                ErrorMsgBox("Error : " & sRetVal.ToString & vbNewLine & vbNewLine & sRetMessage, "Close Receipt")
            Else
                Sound_Attention()
                InfoMsgBox("Error : " & sRetVal.ToString & vbNewLine & vbNewLine & "Receipt cannot be automatically closed because there are pallets pending. Please manually close this receipt afterwards.", "Close Receipt")
            End If
        Else
            Sound_OK()
        End If

        Return CInt(sRetVal)

    End Function

#End Region

#Region "Undo Serial"

    ''' <summary>
    ''' Unlike the other two functions, the status comes back as result-set columns named sqlstatus
    ''' and sqlmsg rather than output parameters. If the procedure returns no row, the defaults
    ''' stand and the caller gets -888 with "No records found.".
    ''' </summary>
    Private Function RF3_RECEIPT_UNDO_CHECKIN_SERIAL() As Integer

        Dim sqlCmdObj As New SqlCommand
        Dim dsReader As SqlDataReader = Nothing

        TestConnection(sqlCmdObj)
        ShowWaitCursor()

        sqlCmdObj.CommandType = CommandType.StoredProcedure
        sqlCmdObj.CommandText = "rf3_receipt_undo_checkin_serial"

        sqlCmdObj.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        ' The serial to undo comes from txtUS_SerialNo, scoped by the current client and receipt.
        sqlCmdObj.Parameters.Add(New SqlParameter("@serial_no", txtUS_SerialNo.Text))
        sqlCmdObj.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        Dim sRetMessage As String
        ' Acts as the "no row returned" status; it is negative, so it is reported as an error
        ' below.
        Dim iRetVal As Integer = -888
        sRetMessage = "No records found."

        Try
            dsReader = sqlCmdObj.ExecuteReader
        Catch SQLexc As SqlException
            iRetVal = -996
            sRetMessage = ExceptionMessage("SQL Exception", SQLexc, sqlCmdObj)
            GoTo ExitPoint
        Catch ex As Exception
            iRetVal = -997
            sRetMessage = ExceptionMessage("Timeout Error", ex)
            GoTo ExitPoint
        End Try

        Try
            ' Exit While means only the first row is read; any further rows are ignored.
            While dsReader.Read()
                ' CInt throws if sqlstatus is not numeric, and that lands in the -998 branch.
                iRetVal = CInt(dsReader.Item("sqlstatus"))
                sRetMessage = dsReader.Item("sqlmsg").ToString
                Exit While
            End While

            dsReader.Close()

        Catch SQLexc As SqlException
            iRetVal = -999
            sRetMessage = ExceptionMessage("SQL Exception", SQLexc, sqlCmdObj)
        Catch ex As Exception
            iRetVal = -998
            sRetMessage = ExceptionMessage("Visual Basic error", ex)
        Finally
            If dsReader IsNot Nothing AndAlso Not dsReader.IsClosed Then dsReader.Close()
        End Try

ExitPoint:
        HideWaitCursor()

        ' Success plays no sound here; only negative results give feedback.
        If iRetVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iRetVal.ToString & vbNewLine & vbNewLine & sRetMessage, "Undo Serial")
        End If

        Return iRetVal

    End Function

#End Region

    ''' <summary>
    ''' Runs only on Enter. The branch is chosen by the control's Name, so renaming a combo box in
    ''' the designer silently disables its case.
    ''' </summary>
    Private Sub cboT_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTHB_PalletNo.KeyUp, _
                                                              cboTSK_PalletNo.KeyUp, _
                                                              cboTQ_PalletNo.KeyUp

        'ESC codes
        If e.KeyCode = Keys.Return Then

            ' Every handled box goes through ProcessText2 before any branch-specific check.
            Dim cbo As WMS_RF3_ControlLibrary.CSComboBox
            cbo = CType(sender, WMS_RF3_ControlLibrary.CSComboBox)
            ProcessText2(cbo)

            Select Case CType(sender, ComboBox).Name
                Case "cboTSK_PalletNo"

                    ' The data-identifier check comes before the empty-text check. A failing
                    ' prefix shows the error and puts focus back on the box; text that passes but
                    ' ends up empty just exits quietly.
                    If Not DI_ProcessText(cboTSK_PalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) Then
                        Sound_Error()
                        ErrorMsgBox("""" & cboTSK_PalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                        SetFocusComboBox(cboTSK_PalletNo, False)
                        Exit Sub
                    End If

                    If cboTSK_PalletNo.Text = "" Then Exit Sub

                    'Parse GS1-128
                    If clsGS1_128.ProcessingEnabled Then
                        clsGS1_128.Parse(cboTSK_PalletNo.Text)
                        clsGS1_128.UpdatePalletNoComboBox(cboTSK_PalletNo)
                    End If

                    ' The TSK and TQ boxes are kept holding the same pallet number, and
                    ' CurrentPalletNo follows it.
                    cboTQ_PalletNo.Text = cboTSK_PalletNo.Text
                    CurrentPalletNo = cboTQ_PalletNo.Text

                    ' Client and PalletNo are set before any m_PalletInfo status property is read;
                    ' PL_Status, Location and ZoneType are read only after this.
                    m_PalletInfo.ListProcessingMode = 0
                    m_PalletInfo.Client = txtH_Client.Text
                    m_PalletInfo.PalletNo = cboTQ_PalletNo.Text

                    ' In this case the colour is set before validation, and is reset to black
                    ' below if validation fails. A red button flags a pallet whose status is "DATA
                    ' ENTRY".
                    If m_PalletInfo.PL_Status = "DATA ENTRY" Then
                        btnTQ_ViewPallet.ForeColor = Color.Red
                    Else
                        btnTQ_ViewPallet.ForeColor = Color.Black
                    End If

                    ' A rejected pallet clears both mirrored boxes and the button colour, so
                    ' neither tab keeps the refused number.
                    If Not ValidateCheckInPallet() Then
                        cboTSK_PalletNo.Text = ""
                        cboTSK_PalletNo.SelectedIndex = -1

                        cboTQ_PalletNo.Text = ""
                        cboTQ_PalletNo.SelectedIndex = -1

                        btnTQ_ViewPallet.ForeColor = Color.Black
                        Exit Sub
                    End If

                    Exit Sub

                Case "cboTQ_PalletNo"

                    ' Same data-identifier and empty-text order as the TSK case.
                    If Not DI_ProcessText(cboTQ_PalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) Then
                        Sound_Error()
                        ErrorMsgBox("""" & cboTQ_PalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                        SetFocusComboBox(cboTQ_PalletNo, False)
                        Exit Sub
                    End If

                    If cboTQ_PalletNo.Text = "" Then Exit Sub

                    'Parse GS1-128
                    If clsGS1_128.ProcessingEnabled Then
                        clsGS1_128.Parse(cboTQ_PalletNo.Text)
                        clsGS1_128.UpdatePalletNoComboBox(cboTQ_PalletNo)
                    End If

                    cboTSK_PalletNo.Text = cboTQ_PalletNo.Text
                    CurrentPalletNo = cboTQ_PalletNo.Text

                    m_PalletInfo.ListProcessingMode = 0
                    m_PalletInfo.Client = txtH_Client.Text
                    m_PalletInfo.PalletNo = cboTQ_PalletNo.Text

                    ' Here validation comes first, and the location box is filled only for an
                    ' accepted pallet. A crossdock receipt shows the literal "CROSSDOCK";
                    ' otherwise the pallet's assigned putaway location is shown.
                    If Not ValidateCheckInPallet() Then
                        cboTSK_PalletNo.Text = ""
                        cboTSK_PalletNo.SelectedIndex = -1

                        cboTQ_PalletNo.Text = ""
                        cboTQ_PalletNo.SelectedIndex = -1

                        btnTQ_ViewPallet.ForeColor = Color.Black
                        Exit Sub
                    Else
                        If m_ReceiptHeader.CrossdockFlag Then
                            txtTQ_Location.Text = "CROSSDOCK"
                        Else
                            txtTQ_Location.Text = m_PalletInfo.AssignedPutawayLocation
                        End If
                    End If

                    'Update GS1-128 attributes
                    If clsGS1_128.ProcessingEnabled Then
                        ' Copies parsed GS1-128 attributes into the batch, lot, manufacture-date
                        ' and expiry boxes, passing each product flag alongside its box.
                        clsGS1_128.UpdateAttributeTextboxes(txtA1_BatchNo, m_ProductInfo.BatchNoFlag, txtA1_LotNo, m_ProductInfo.LotNoFlag, txtA1_MfgDate, m_ProductInfo.MfgDateFlag, txtA1_ExpiryDate, m_ProductInfo.ExpiryDateFlag)
                    End If

                    If m_PalletInfo.PL_Status = "DATA ENTRY" Then
                        btnTQ_ViewPallet.ForeColor = Color.Red
                    Else
                        btnTQ_ViewPallet.ForeColor = Color.Black
                    End If

                    ' Focus moves to the item number only after an accepted pallet, moving the
                    ' operator on to item entry.
                    SetFocusTextbox(txtTQ_ItemNo, False) 'GoTo first page of next stage

                    Exit Sub

                Case "cboTHB_PalletNo"

                    ' This case skips the data-identifier check, GS1-128 parsing and check-in
                    ' validation; it only records the pallet and shows its putaway location.
                    If cboTHB_PalletNo.Text = "" Then Exit Sub

                    CurrentPalletNo = cboTHB_PalletNo.Text

                    m_PalletInfo.ListProcessingMode = 0
                    m_PalletInfo.Client = txtH_Client.Text
                    m_PalletInfo.PalletNo = cboTHB_PalletNo.Text

                    txtTHB_Location.Text = m_PalletInfo.AssignedPutawayLocation

                    ' Carton number is the next field for this tab.
                    SetFocusTextbox(txtTHB_CartonNo, False) 'GoTo first page of next stage

                    Exit Sub

                Case "cboTPC_PalletNo"

                    If Not DI_ProcessText(cboTPC_PalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) Then
                        Sound_Error()
                        ErrorMsgBox("""" & cboTPC_PalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                        SetFocusComboBox(cboTPC_PalletNo, False)
                        Exit Sub
                    End If

                    If cboTPC_PalletNo.Text = "" Then Exit Sub

                    'Parse GS1-128
                    If clsGS1_128.ProcessingEnabled Then
                        clsGS1_128.Parse(cboTPC_PalletNo.Text)
                        clsGS1_128.UpdatePalletNoComboBox(cboTPC_PalletNo)
                    End If

                    CurrentPalletNo = cboTPC_PalletNo.Text

                    m_PalletInfo.ListProcessingMode = 0
                    m_PalletInfo.Client = txtH_Client.Text
                    m_PalletInfo.PalletNo = cboTPC_PalletNo.Text

                    If Not ValidateCheckInPallet() Then
                        cboTPC_PalletNo.Text = ""
                        cboTPC_PalletNo.SelectedIndex = -1

                        btnTPC_ViewPallet.ForeColor = Color.Black
                        Exit Sub
                    Else
                        If m_ReceiptHeader.CrossdockFlag Then
                            txtTPC_Location.Text = "CROSSDOCK"
                        Else
                            txtTPC_Location.Text = m_PalletInfo.AssignedPutawayLocation
                        End If
                    End If

                    'Update GS1-128 attributes
                    If clsGS1_128.ProcessingEnabled Then
                        clsGS1_128.UpdateAttributeTextboxes(txtA1_BatchNo, m_ProductInfo.BatchNoFlag, txtA1_LotNo, m_ProductInfo.LotNoFlag, txtA1_MfgDate, m_ProductInfo.MfgDateFlag, txtA1_ExpiryDate, m_ProductInfo.ExpiryDateFlag)
                    End If

                    If m_PalletInfo.PL_Status = "DATA ENTRY" Then
                        btnTPC_ViewPallet.ForeColor = Color.Red
                    Else
                        btnTPC_ViewPallet.ForeColor = Color.Black
                    End If

                    SetFocusTextbox(txtTPC_ItemNo, False) 'GoTo first page of next stage

                    Exit Sub
            End Select
        End If

    End Sub

    Private Sub cboT_PalletNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboTHB_PalletNo.Validating, _
                                                                        cboTSK_PalletNo.Validating, _
                                                                        cboTQ_PalletNo.Validating
    End Sub

    ''' <summary>
    ''' Returns False only when the pallet already has a Location and a non-empty ZoneType. Example:
    ''' Location "" passes as a new pallet. Location "A-01" with ZoneType "" passes. Location "A-01"
    ''' with any ZoneType is refused with an error. Callers clear their combo boxes on False.
    ''' </summary>
    Private Function ValidateCheckInPallet() As Boolean

        If m_PalletInfo.Location = "" Then Return True

        If m_PalletInfo.ZoneType <> "" Then
            Sound_Error()
            ErrorMsgBox("Pallet " & m_PalletInfo.PalletNo & " has already been checked in and putaway, and is currently in location " & m_PalletInfo.Location & ". No additional items can be checked in to this pallet.", "Error!")
            ' Clearing PalletNo leaves m_PalletInfo without the refused pallet, matching the
            ' callers clearing their boxes.
            m_PalletInfo.PalletNo = ""
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' The TQ, TSK and TPC tabs' close pallet buttons share ClosePallet. The clicked button is passed
    ''' along so the right tab can be identified.
    ''' </summary>
    Private Sub btnT_ClosePallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_ClosePallet.Click, btnTSK_ClosePallet.Click, btnTPC_ClosePallet.Click
        ClosePallet(sender)
    End Sub

End Class
