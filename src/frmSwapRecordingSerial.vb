''' <summary>
''' Swaps a serial number recorded against a sales order item for a new one by running the
''' rf3_util_swap_recording_serial stored procedure. The user fills client, sales order, item, old
''' serial and new serial in turn; pressing Enter in a box validates it and moves focus on. Lookup
''' buttons open the shared g_frmPopup and record their own name, so the Activated handler knows
''' which box the chosen value belongs to. Item entry fills m_ProductInfo, falling back to
''' m_SkuInfo, and rejects products whose serial flag is not R, D or O. Swap shows the procedure's
''' outcome in txt_Status and clears the serial boxes on success.
''' </summary>
Public Class frmSwapRecordingSerial


    ''' <summary>
    ''' Caches the last product looked up. The item handler compares its Client and ItemNo with the
    ''' text boxes to skip a repeat lookup, and its SerialNoFlag decides whether the item can have
    ''' serials swapped.
    ''' </summary>
    Private m_ProductInfo As New clsProductInfo("", "", clsProductInfo.enmSerialNoFlag.NonFlag)
    ''' <summary>
    ''' Used only when the typed item is not a product, to map an SKU to its product item number;
    ''' SkuNo is blanked after each lookup outcome.
    ''' </summary>
    Private m_SkuInfo As New clsSkuInfo("", "")
    ''' <summary>
    ''' Set to a lookup button's name just before its popup opens, and read when this form is next
    ''' activated. An empty value means the activation did not follow a popup.
    ''' </summary>
    Private m_LastActiveControlName As String
    ''' <summary>
    ''' Filled by the client validation helpers and read by the item and serial handlers for data
    ''' identifiers, the DI flag and the checkdigit settings.
    ''' </summary>
    Private m_ClientInfo As clsClientInfo = New clsClientInfo

    ''' <summary>
    ''' Runs on every activation, including the one after g_frmPopup closes; only the recorded
    ''' button name makes it act on the popup's result.
    ''' </summary>
    Private Sub frmReceivingSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btn_Client"
                    m_LastActiveControlName = ""   'Reset for next time - Important!!!
                    '
                    If g_frmPopup.IsSelected Then
                        ' Re-picking the client already shown skips revalidation and
                        ' RememberClient.
                        If g_frmPopup.SelectedResult <> txt_Client.Text Then
                            txt_Client.Text = g_frmPopup.SelectedResult
                            Process_frm_Activated_btnClient(txt_Client, _
                                                            txt_SONo, _
                                                            m_ClientInfo, _
                                                            Me)
                            '
                            RememberClient(txt_Client.Text)
                        End If
                    Else
                        '
                        SetFocusTextbox(txt_Client, False)
                    End If

                Case "btn_SONo"
                    m_LastActiveControlName = "" 'Reset for next time - Important!!!
                    ' Focus returns to the SO box when the pick is cancelled or unchanged, and
                    ' moves to the item box only when a new SO is taken.
                    g_FocusControl = txt_SONo

                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txt_SONo.Text Then
                            txt_SONo.Text = g_frmPopup.SelectedResult
                            g_FocusControl = txt_ItemNo
                        End If
                    End If

                Case "btn_Item"

                    m_LastActiveControlName = "" 'Reset for next time - Important!!!
                    ' Same pattern as the SO case: a new item advances to the old serial box,
                    ' anything else leaves focus on the item box.
                    g_FocusControl = txt_ItemNo

                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txt_ItemNo.Text Then
                            txt_ItemNo.Text = g_frmPopup.SelectedResult
                            g_FocusControl = txt_OldSerialNo
                        End If
                    End If

                Case "btn_OldSerial"

                    m_LastActiveControlName = "" 'Reset for next time - Important!!!
                    ' A newly picked old serial moves focus to the new serial box; otherwise focus
                    ' stays on the old serial box.
                    g_FocusControl = txt_OldSerialNo
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txt_OldSerialNo.Text Then
                            txt_OldSerialNo.Text = g_frmPopup.SelectedResult
                            g_FocusControl = txt_NewSerialNo
                        End If
                    End If
            End Select

            ' Also clears names that match none of the cases, so they cannot be replayed on a
            ' later activation.
            m_LastActiveControlName = "" 'Reset for next time - Important!!!
        End If
    End Sub

    Private Sub frmSwapSerials_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form control inits
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        ' Each entry box takes the device's escape-code setting, which ProcessText2 in the KeyUp
        ' handlers relies on.
        txt_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txt_SONo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txt_ItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txt_OldSerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txt_NewSerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        '
        MenuItem1.Text = ML_Text("Clear")
        MenuItem2.Text = ML_Text("Swap")
        MenuItem1.Enabled = True
        MenuItem2.Enabled = True
        '
        Process_frm_Load_ClientValidation(txt_Client, m_ClientInfo)
        ML_InitCaptions(Me)
    End Sub
    Private Function SP_UTIL_SWAP_RECORDING_SERIALS() As Integer
        Dim oCommand As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader = Nothing
        Dim intOutcome As Integer
        Dim intSQLResult As Integer
        Dim strSQLMessage As String

        TestConnection(oCommand)
        '
        ShowWaitCursor()
        '
        oCommand.CommandType = CommandType.StoredProcedure
        oCommand.CommandText = "rf3_util_swap_recording_serial"

        oCommand.Parameters.Add(New SqlClient.SqlParameter("@client", txt_Client.Text))
        oCommand.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        ' Status comes back as text of up to 50 characters and is converted to Integer below.
        oCommand.Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        oCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        oCommand.Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        oCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        oCommand.Parameters.Add(New SqlClient.SqlParameter("@so_no", txt_SONo.Text))
        ' Work order is passed blank, so the swap is always made against the sales order.
        oCommand.Parameters.Add(New SqlClient.SqlParameter("@wo_no", ""))
        oCommand.Parameters.Add(New SqlClient.SqlParameter("@item_no", txt_ItemNo.Text))
        oCommand.Parameters.Add(New SqlClient.SqlParameter("@old_serial_no", txt_OldSerialNo.Text))
        oCommand.Parameters.Add(New SqlClient.SqlParameter("@new_serial_no", txt_NewSerialNo.Text))


        ' Return value parameter
        oCommand.Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        '
        intSQLResult = -888
        strSQLMessage = "No records found."
        Try
            dr = oCommand.ExecuteReader
        Catch sqlexp As SqlClient.SqlException
            intSQLResult = -996
            strSQLMessage = ExceptionMessage("SQL Exception", sqlexp, oCommand)
            ' Jumps past the second Try because dr is still Nothing here, and its Finally would
            ' fail on dr.IsClosed.
            GoTo Finish
        Catch exp As Exception
            intSQLResult = -997
            strSQLMessage = ExceptionMessage("Timeout Error", exp)
            GoTo Finish
        End Try

        Try
            ' Output and return-value parameters are filled only once the reader is closed, so
            ' Close must come before they are read.
            dr.Read()
            dr.Close()
            ' Implicit conversion to Integer: non-numeric or null status text throws and is
            ' reported as -998.
            intSQLResult = oCommand.Parameters("@sqlstatus").Value.ToString()
            strSQLMessage = oCommand.Parameters("@sqlmsg").Value.ToString()
            intOutcome = oCommand.Parameters("RETURN_VALUE").Value
        Catch sqlexp As SqlClient.SqlException
            intSQLResult = -999
            strSQLMessage = ExceptionMessage("SQL Exception", sqlexp, oCommand)
        Catch exp As Exception
            intSQLResult = -998
            strSQLMessage = ExceptionMessage("Visual Basic error", exp)
        Finally
            If Not dr.IsClosed Then dr.Close()
        End Try
        '
Finish:
        HideWaitCursor()
        '
        If intSQLResult < 0 Then
            Sound_Error()
            '
            txt_Status.ForeColor = Color.Red
            txt_Status.Text = "Error : " & intSQLResult.ToString() & vbCrLf & vbCrLf & strSQLMessage
            '
            SetFocusTextbox(txt_NewSerialNo)
            '
            Return intSQLResult
        Else
            Sound_OK()
            '
            txt_Status.ForeColor = Color.Black
            ' Built before the boxes are cleared so that the message still shows both serials.
            txt_Status.Text = "Serial " & txt_OldSerialNo.Text & " replaced by " & txt_NewSerialNo.Text & "."
            '
            txt_OldSerialNo.Text = ""
            txt_NewSerialNo.Text = ""
            SetFocusTextbox(txt_OldSerialNo)
            Return intSQLResult
        End If

    End Function


    ''' <summary>
    ''' Wired to both the button and the Swap menu item. Only the client is checked here; the other
    ''' boxes are passed as typed.
    ''' </summary>
    Private Sub btn_Swap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Swap.Click, MenuItem2.Click
        Dim intResult As Integer

        If txt_Client.Text = "" Then
            '
            Sound_Error()
            ErrorMsgBox("Client must be specified!", Me.Text)
            txt_Client.Focus()
            '
        Else
            intResult = SP_UTIL_SWAP_RECORDING_SERIALS()

        End If

    End Sub

    ''' <summary>
    ''' The client is kept, so the next swap for the same client starts at the SO box.
    ''' </summary>
    Private Sub ClearAll()
        txt_SONo.Text = ""
        txt_ItemNo.Text = ""
        txt_OldSerialNo.Text = ""
        txt_NewSerialNo.Text = ""
        txt_Status.Text = ""
        '
        SetFocusTextbox(txt_SONo)
    End Sub

    ''' <summary>
    ''' Shrinks the tab control while the soft input panel is shown and restores it when hidden. For
    ''' example, a YScaling of 2 gives 370 against 530. Nothing changes on WINCE or when YScaling is
    ''' 2.5 or more.
    ''' </summary>
    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        If g_Platform <> "WINCE" Then
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    TabControl1.Height = CInt(185 * g_DeviceInfo.YScaling)
                Else
                    TabControl1.Height = CInt(265 * g_DeviceInfo.YScaling)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name must be stored before the popup opens, or Activated will ignore the result.
    ''' </summary>
    Private Sub btn_Client_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Client.Click
        '
        m_LastActiveControlName = DirectCast(sender, Button).Name 'Global!!!
        '
        g_frmPopup.PopupClient(Me, txt_Client, txt_SONo, g_UserProfile.UserID, "")
    End Sub

    ''' <summary>
    ''' When client validation fails it returns before storing the name, so no popup result is
    ''' expected.
    ''' </summary>
    Private Sub btn_SONo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SONo.Click
        '
        If Process_btn_Click_ClientInfoValidation(txt_Client, m_ClientInfo, Me) = False Then Exit Sub
        '
        m_LastActiveControlName = DirectCast(sender, Button).Name 'Global!!!
        '
        g_frmPopup.PopupCurrentSOs(Me, txt_SONo, txt_Client.Text, "", 112, 0)

    End Sub

    ''' <summary>
    ''' No validation is done here; the popup is filtered by whatever client and SO are currently
    ''' typed.
    ''' </summary>
    Private Sub btn_Item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Item.Click
        '
        m_LastActiveControlName = DirectCast(sender, Button).Name 'Global!!!
        '
        g_frmPopup.PopupSOSerialItems(Me, txt_ItemNo, txt_Client.Text, txt_SONo.Text)
    End Sub
    ''' <summary>
    ''' Checks client, then SO, then item; the first empty box gets the error and the focus, and no
    ''' popup opens.
    ''' </summary>
    Private Sub btn_OldSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OldSerial.Click

        If txt_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify the Client.", Me.Text)
            SetFocusTextbox(txt_Client)
        ElseIf txt_SONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify the Sales Order Number.", Me.Text)
            SetFocusTextbox(txt_SONo)
        ElseIf txt_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify the Item Number.", Me.Text)
            SetFocusTextbox(txt_ItemNo)
            '
        Else
            m_LastActiveControlName = DirectCast(sender, Button).Name 'Global!!!
            '
            g_frmPopup.PopupSOSerialNos(Me, txt_OldSerialNo, txt_Client.Text, txt_SONo.Text, txt_ItemNo.Text)

        End If
    End Sub
    ''' <summary>
    ''' BoldOff runs on every key. Only Enter validates the client, which fills m_ClientInfo for the
    ''' later handlers.
    ''' </summary>
    Private Sub txt_Client_KeyUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Client.KeyUp
        BoldOff(txt_Client)
        '
        If e.KeyCode = Keys.Enter Then
            ' if a Esc code found then use it to lookup the client
            ProcessText2(txt_Client)
            '
            Process_txtClient_KeyUp_Event(txt_Client, txt_SONo, m_ClientInfo, Me)
        End If

    End Sub

    Private Sub txt_SONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_SONo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' if a Esc code found then use it to lookup the So no 
            ProcessText2(txt_SONo)
            ' The SO is not validated here; it is only checked when Swap runs the procedure.
            SetFocusTextbox(txt_ItemNo)
        End If
    End Sub

    ''' <summary>
    ''' On Enter the item passes through a chain of steps, and the first failure stops it: data
    ''' identifier prefix, checkdigit, GS1-128 parsing, product or SKU lookup, then the serial flag
    ''' check.
    ''' </summary>
    Private Sub txt_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_ItemNo.KeyUp
        Dim strItemNo As String
        Dim intDIUpdateStatus As Integer = 0 ' prove a value
        Dim strOldValue As String = ""

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txt_ItemNo)

            ' Captured before DI processing, which may rewrite the box, so the error message
            ' quotes what was scanned.
            strOldValue = txt_ItemNo.Text         ' only used for error message

            intDIUpdateStatus = DI_ProcessProductText(txt_ItemNo, _
                                                      m_ClientInfo.DataIdentifier.DI_ItemNo, _
                                                      m_ClientInfo.DIEnabledFlag, _
                                                      m_ClientInfo.CustomisationCode, _
                                                      m_ClientInfo.Client)
            ' -1 means the required data identifier prefix was missing; every other nonzero status
            ' gets the generic invalid item message.
            If intDIUpdateStatus <> 0 Then
                Sound_Error()
                '
                Select Case intDIUpdateStatus
                    Case -1
                        ErrorMsgBox("""" & strOldValue & """" & " must start with Data Identifier " & """" & m_ClientInfo.DataIdentifier.DI_ItemNo & """" & "!", Me.Text)
                    Case Else
                        ErrorMsgBox("""" & strOldValue & """" & " does not contain a valid Product Item Number!", Me.Text)
                End Select
                '
                SetFocusTextbox(txt_ItemNo)
                Exit Sub
            Else
                '
                ' Exit if no text (trailer edit in the device)
                If txt_ItemNo.Text = "" Then
                    Exit Sub
                End If
                '
                If (m_ClientInfo.ProductCheckdigitFlag = "Y") Or
                   (m_ClientInfo.ProductCheckdigitFlag = "T") Then
                    strItemNo = txt_ItemNo.Text
                    If clsCheckdigit.VerifyCheckdigit(strItemNo, _
                                        m_ClientInfo.SerialCheckdigitType, _
                                        IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False)) = False Then
                        Sound_Error()
                        ErrorMsgBox(txt_ItemNo.Text & " Checkdigit Error!", Me.Text)
                        txt_ItemNo.Text = ""
                        SetFocusTextbox(txt_ItemNo)
                        Exit Sub
                    Else
                        If strItemNo <> txt_ItemNo.Text Then
                            ' Checkdigit was stripped
                            txt_ItemNo.Text = strItemNo
                        End If
                    End If
                End If
                '
                ' ++ START GS1-128 logic
                If clsGS1_128.ProcessingEnabled Then
                    '
                    clsGS1_128.Parse(txt_ItemNo.Text)
                    clsGS1_128.UpdateItemNoTextBox(txt_ItemNo)
                    '
                End If
                ' ++ END GS1-128 logic
                '
                If (m_ProductInfo.Client <> txt_Client.Text) Or (m_ProductInfo.ItemNo <> txt_ItemNo.Text) Then
                    m_ProductInfo.Client = txt_Client.Text
                    m_ProductInfo.ItemNo = txt_ItemNo.Text
                    ' When no product matches, the text is tried as an SKU. On a hit the box is
                    ' replaced with the SKU's product item number.
                    If m_ProductInfo.RecordExists = False Then
                        ' Does an SKU entry exist? If yes, then default the item no to the SKU
                        m_SkuInfo.Client = txt_Client.Text
                        m_SkuInfo.SkuNo = txt_ItemNo.Text
                        If m_SkuInfo.RecordExists = False Then
                            ' No item and ,no SKU
                            m_ProductInfo.ItemNo = ""
                            m_SkuInfo.SkuNo = ""
                            Sound_Error()
                            ErrorMsgBox("No such Item No " & txt_ItemNo.Text & " has been defined for client " & txt_Client.Text & ".", Me.Text)
                            SetFocusTextbox(txt_ItemNo)
                            Exit Sub
                        Else
                            ' Let's work with the product code and not the SKU from now on
                            txt_ItemNo.Text = m_SkuInfo.ItemNo
                            m_ProductInfo.ItemNo = m_SkuInfo.ItemNo
                        End If
                    Else
                        ' Loaded ProductInfo, clear the m_SkuInfo.SkuNo
                        m_SkuInfo.SkuNo = ""
                    End If

                End If
                '
            End If      ' End of valid format
            '
            If (m_ProductInfo.SerialNoFlag <> "R") And _
               (m_ProductInfo.SerialNoFlag <> "D") And _
               (m_ProductInfo.SerialNoFlag <> "O") Then
                Sound_Error()
                ErrorMsgBox("Item No " & txt_ItemNo.Text & " is not a Serial Recording product (R/D/O).", Me.Text)
                SetFocusTextbox(txt_ItemNo)
                Exit Sub
            Else
                '
                SetFocusTextbox(txt_OldSerialNo)
            End If
        End If
    End Sub

    Private Sub txt_OldSerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_OldSerialNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txt_OldSerialNo)
            ' False means the data identifier is enabled but the scanned text lacks the serial
            ' prefix.
            If DI_ProcessText(txt_OldSerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" & txt_OldSerialNo.Text & """" & " must start with Data Identifier " & """" & m_ClientInfo.DataIdentifier.DI_SerialNo & """" & "!", Me.Text)
                SetFocusTextbox(txt_OldSerialNo)
                Exit Sub
            Else
                SetFocusTextbox(txt_NewSerialNo)
            End If
        End If
    End Sub

    Private Sub txt_NewSerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_NewSerialNo.KeyUp
        ' Handle Data Identifier search
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txt_NewSerialNo)
            ' On success focus stays on the new serial box; the swap is started from the button or
            ' menu, not by Enter.
            If DI_ProcessText(txt_NewSerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" & txt_NewSerialNo.Text & """" & " must start with Data Identifier " & """" & m_ClientInfo.DataIdentifier.DI_SerialNo & """" & "!", Me.Text)
                SetFocusTextbox(txt_NewSerialNo)
                Exit Sub
            End If

        End If

    End Sub


    ''' <summary>
    ''' Clear menu item; it resets every field except the client.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        '
        ClearAll()
        '
    End Sub

    Private Sub txt_ItemNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_ItemNo.TextChanged

    End Sub
End Class
