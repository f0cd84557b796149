' Moves a pallet to a new destination location, can change its grade at the same time, and can
' print carton and pallet labels afterwards. The user enters a client and a pallet number, either
' typed or picked from a popup. GetPalletInfo then fills in the pallet's current warehouse and
' location, and the user enters the new location. RelocatePallet checks the inputs and the
' destination and stores the resolved location in m_Location, which RF3_RELOCATE_RELOCATE_PALLET
' sends to the stored procedure. Popups are opened through g_frmPopup and their results are
' applied in the Activated handler, which uses m_LastActiveControlName to know which button opened
' them. The print checkbox is saved per user and reloaded when the form loads.
Imports System.Data.SqlClient

Public Class frmRelocateQtyRALVIMEX_WELTAVEX
    ''' <summary>
    ''' Name of the control that last opened a popup. Activated reads it to decide how to apply the
    ''' popup result, then resets it to "".
    ''' </summary>
    Private m_LastActiveControlName As String
    ''' <summary>
    ''' "ALT" selects the alternate carton label setting; any other value selects the standard
    ''' label, with a built-in fallback name.
    ''' </summary>
    Private m_CartonLabelMode As String
    Private m_CartonLabelName As String
    Private m_PalletLabelMode As String
    Private m_PalletLabelName As String
    ''' <summary>
    ''' Holds "TRUE" or "FALSE" in the per-user config; only the exact text "TRUE" ticks
    ''' chkPrintLabel on load.
    ''' </summary>
    Private m_PrintMode As String
    Private m_Warehouse As String = g_WarehouseInfo.Warehouse
    Private m_Location As String = ""

    ''' <summary>
    ''' One instance is reused for every relocation; each attempt sets Warehouse and Location again
    ''' before reading AvailStatus.
    ''' </summary>
    Private m_DestinationLocation As New clsLocation
    ''' <summary>
    ''' Remembers the last client that passed the existence check, so txtClient_KeyUp checks the
    ''' client again only when the text changes.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo
    '-----------------------------------------------------------------------------------------------------------------------------------------
    '   SUB:    Form Activated()
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmRelocatePallet_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs when the form regains focus after a popup, so the popup's selection is applied here
        ' and not in the button handlers.
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnClient"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtClient.Text Then
                            ' ClearTextboxes runs before the new client is written. If the pallet
                            ' and new location are already blank it clears txtClient, which the
                            ' next line overwrites at once.
                            Call ClearTextboxes()
                            txtClient.Text = g_frmPopup.SelectedResult
                            Call RememberClient(txtClient.Text)
                            g_FocusControl = txtPalletNo
                        Else
                            g_FocusControl = txtClient
                        End If
                    Else
                        g_FocusControl = txtClient
                    End If

                Case "btnDetails"
                    m_LastActiveControlName = ""
                    ' Focus moves to the new location only when the pallet has been looked up,
                    ' meaning the pallet, warehouse and current location are all filled.
                    If txtPalletNo.Text <> "" And txtWarehouse.Text <> "" And txtCurrentLocation.Text <> "" Then
                        g_FocusControl = txtNewLocation
                    Else
                        g_FocusControl = txtPalletNo
                    End If

                Case "btnGrade"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtGrade.Text Then
                            txtGrade.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    g_FocusControl = txtGrade

                Case "btnPalletNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' The pallet is looked up only when a different pallet was picked, so
                        ' choosing the same pallet again keeps the fields already shown.
                        If g_frmPopup.SelectedResult <> txtPalletNo.Text Then
                            txtPalletNo.Text = g_frmPopup.SelectedResult
                            Call GetPalletInfo()
                        End If
                    End If
                    If txtPalletNo.Text = "" Then
                        g_FocusControl = txtPalletNo
                    Else
                        g_FocusControl = txtNewLocation
                    End If
                Case Else
            End Select
            m_LastActiveControlName = ""
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------
    '   SUB:    Form Closing()
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmRelocateCarton_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' CloseForm is called only when the minimize box is off; otherwise closing goes no further
        ' than this handler.
        If Me.MinimizeBox = False Then
            CloseForm(Me)
        End If
    End Sub
    Private Sub frmRelocatePallet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Call ClosingForm(Me, e)
    End Sub
    ''' <summary>
    ''' Keeps the grade button and textbox in step with chkGrade: both are usable only while it is
    ''' ticked.
    ''' </summary>
    Private Sub EnableDisableGradeChange()
        If chkGrade.Checked Then
            btnGrade.Enabled = True
            txtGrade.ReadOnly = False
            txtGrade.Enabled = True
        Else
            btnGrade.Enabled = False
            txtGrade.ReadOnly = True
            txtGrade.Enabled = False
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------
    '   SUB:    Form Loads()
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmRelocatePallet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call InitFormSize(Me)
        Call InitMainMenu1(mainMenu1, PanelA, PanelB)

        ' EnableDisableGradeChange is also called directly, because setting Checked to a value it
        ' already has raises no change event, and the grade controls must start disabled.
        chkGrade.Checked = False
        Call EnableDisableGradeChange()

        '' Populate client automatically
        txtClient.Text = g_Client

        'Load the carton label information for priniting
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        ' In ALT mode there is no fallback, so an empty alternate name leaves m_CartonLabelName
        ' empty and RelocatePallet prints no carton labels.
        If m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then
                m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
            End If
        End If

        'Load the pallet label information for priniting
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        ' Same rule for pallet labels; m_PalletLabelMode is also passed on to the print queue call
        ' for the pallet label.
        If m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then
                m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL"
            End If
        End If

        ' Load the print options from the laste user config record
        m_PrintMode = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE")
        ' Changing chkPrintLabel here raises its CheckStateChanged handler, which writes the same
        ' value back to the user config.
        If m_PrintMode = "TRUE" Then
            chkPrintLabel.Checked = True
        Else
            chkPrintLabel.Checked = False
        End If


        If clsDebugInfo.DebugEnabled = True Then
        End If

        Call ML_InitCaptions(Me)
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        Call ClearTextboxes()
    End Sub
    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        Call DisplayDestPalletContents()
    End Sub
    Private Sub MenuItem1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Call ClearTextboxes()
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Call DisplayDestPalletContents()
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Call ClearTextboxes()
    End Sub
    Private Sub btnDetails_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click
        Call DisplayDestPalletContents()
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ClearTextboxes()
    End Sub
    ''' <summary>
    ''' Clears in two stages. If a pallet or new location is present, only the pallet fields are
    ''' cleared and the client is kept. A second clear, with those two fields empty, blanks the
    ''' client. txtGrade and chkGrade are never reset.
    ''' </summary>
    Private Sub ClearTextboxes()
        If txtPalletNo.Text = "" And txtNewLocation.Text = "" Then
            txtClient.Text = ""
            Exit Sub
        End If

        txtPalletNo.Text = ""
        txtWarehouse.Text = ""
        txtCurrentLocation.Text = ""
        txtNewLocation.Text = ""

        ' SetFocusTextbox is called with False here, as it is at every focus change in this form.
        SetFocusTextbox(txtPalletNo, False)
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------------
    '   SUB:    Display Popup Client(Client)
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        m_LastActiveControlName = DirectCast(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtPalletNo, g_UserProfile.UserID, "")
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------
    '   SUB:    Display Popup Pallet Items()
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub DisplayDestPalletContents()
        ' Set by name rather than from sender, because this popup is also opened from PanelB and
        ' MenuItem2, not only from btnDetails.
        m_LastActiveControlName = "btnDetails"
        g_frmPopup.PopupPalletItems(Me, txtNewLocation, txtClient.Text, txtPalletNo.Text)
    End Sub

    Private Sub txtLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Call RelocatePallet()
        End If
    End Sub
    Private Sub btnRelocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelocate.Click
        Call RelocatePallet()
    End Sub
    ''' <summary>
    ''' Checks run in order: pallet number, destination text, grade (only when chkGrade is ticked),
    ''' then the destination location itself. The first failure sounds an error, shows a message,
    ''' focuses the faulty field and stops.
    ''' </summary>
    Private Sub RelocatePallet()
        txtStatusMessage.Text = ""

        '' Check that the necesarry criterias have been met (Pallet No & New Location)
        If txtPalletNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Pallet No must be specified.", Me.Text)
            SetFocusTextbox(txtPalletNo, False)
            Exit Sub
        End If
        If txtNewLocation.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("A destination Location must be specified!", Me.Text)
            SetFocusTextbox(txtNewLocation, False)
            Exit Sub
        End If

        '------------------------------------------------------------------
        'Forza cambio grades solo se quelli previsti in LPD_GRADE
        If chkGrade.Checked Then
            If txtGrade.Text = "" Then
                Call Sound_Error()
                Call ErrorMsgBox("To change grade, a destination grade must be specified!", Me.Text)
                SetFocusTextbox(txtGrade, False)
                Exit Sub
            Else
                ' A grade not found in clsGradeList.GradeList is rejected and the textbox is
                ' emptied, so the user must enter or pick the grade again.
                If Not clsGradeList.GradeList.ContainsKey(txtGrade.Text) Then
                    Call Sound_Error()
                    Call ErrorMsgBox(txtGrade.Text & " is an invalid grade.", Me.Text)
                    txtGrade.Text = ""
                    SetFocusTextbox(txtGrade, False)
                    Exit Sub
                End If
            End If
        End If

        '------------------------------------------------------------------

        Dim PalletNo As String = txtPalletNo.Text
        m_Location = txtNewLocation.Text

        'Check Destination Location is valid.
        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            m_DestinationLocation.Warehouse = g_UserProfile.Warehouse
            m_DestinationLocation.LocationWithCheckdigit = m_Location
            If m_DestinationLocation.Location = "" Then
                Call Sound_Error()
                Call ErrorMsgBox("Incorrect checkdigit specified for destination location.", Me.Text)
                SetFocusTextbox(txtNewLocation, False)
                Exit Sub
            End If
        Else
            ' The destination warehouse comes from the user profile in both branches, not from the
            ' pallet's current warehouse shown in txtWarehouse.
            m_DestinationLocation.Warehouse = g_UserProfile.Warehouse
            m_DestinationLocation.Location = m_Location
        End If
        ' m_Location is replaced by the resolved location, so in check-digit mode the stored
        ' procedure receives the location without its check digit.
        m_Location = m_DestinationLocation.Location

        If m_DestinationLocation.AvailStatus <> "AVAIL" Then
            ' An empty AvailStatus means the location was not found. Any other status besides
            ' "AVAIL", such as "BLOCKED", is named in the message.
            If m_DestinationLocation.AvailStatus = "" Then
                Call Sound_Error()
                Call ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
            Else
                Call Sound_Error()
                Call ErrorMsgBox(m_Location & " is a " & m_DestinationLocation.AvailStatus & " location and cannot be used.", Me.Text)
            End If
            SetFocusTextbox(txtNewLocation, False)
            Exit Sub
        End If

        Dim Status As Integer = RF3_RELOCATE_RELOCATE_PALLET()

        ' Labels print only on a status of exactly 0. A positive status still clears the fields as
        ' a success in RF3_RELOCATE_RELOCATE_PALLET, but prints nothing.
        If Status = 0 Then
            If chkPrintLabel.Checked Then
                'Print the carton label
                If m_CartonLabelName <> "" Then
                    Dim CartonList As New ArrayList
                    Dim CartonID As String
                    ' Cartons are read with the client still in txtClient.Text, which
                    ' ClearTextboxes kept, and with the saved PalletNo, because txtPalletNo is
                    ' already blank.
                    CartonList = SP_RF3_QUERY_PALLET_CARTON(txtClient.Text, PalletNo)
                    For Each CartonID In CartonList
                        ' g_ZebraNetbridgePrinting chooses between the direct print routine and
                        ' the print queue with the configured label name; the same choice is made
                        ' for the pallet label below.
                        If g_ZebraNetbridgePrinting Then
                            SP_RF3_PRINT_ZEBRA_RECEIPT_CARTON(1, txtClient.Text, CartonID)
                        Else
                            SP_RF_PRINT_QUEUE(1, m_CartonLabelName, txtClient.Text, CartonID, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        End If
                    Next
                End If

                If m_PalletLabelName <> "" Then
                    If g_ZebraNetbridgePrinting Then
                        SP_RF3_PRINT_ZEBRA_RECEIPT_PALLET(1, PalletNo)
                    Else
                        SP_RF_PRINT_QUEUE(1, m_PalletLabelName, PalletNo, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, m_PalletLabelMode)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs the relocation stored procedure and returns its status: the first row's sqlstatus, -888
    ''' if no row came back, or -999 if the call threw. It also shows the message, sounds the result
    ''' and, on status 0 or more, clears the fields.
    ''' </summary>
    Private Function RF3_RELOCATE_RELOCATE_PALLET() As Integer
        Dim cmd As New SqlCommand

        ' TestConnection receives the command before any parameters are added and before it is
        ' executed.
        Call TestConnection(cmd)
        Call ShowWaitCursor()

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_relocate_relocate_pallet"

        cmd.Parameters.Add(New SqlParameter("@client", txtClient.Text))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", txtPalletNo.Text))
        cmd.Parameters.Add(New SqlParameter("@dest_location", m_Location))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        Dim GradeSelected As String = ""
        If chkGrade.Checked Then
            GradeSelected = txtGrade.Text
        End If
        ' An empty @grade is sent when chkGrade is unticked, even if txtGrade still holds a value.
        cmd.Parameters.Add(New SqlParameter("@grade", GradeSelected))

        '(6)  Call the stored procedures
        'Initialise the return values of the stored procedures
        Dim intSQLStatus As Integer = -888
        Dim strSQLErrorMsg As String = "No records found."

        'Call the stored procedure (Returns: SQLSTATUS & OUTPUT)
        Dim reader As SqlDataReader = Nothing
        Dim strProcedure As String = ""
        Dim strOutput As String = ""
        strProcedure = ""

        Try
            'Execute the SP and retrieve the return values
            reader = cmd.ExecuteReader()

            ' Only the first row is read; Exit While skips any further rows.
            While reader.Read()
                intSQLStatus = reader("sqlstatus")
                strSQLErrorMsg = reader("sqlmsg").ToString()
                Exit While
            End While

        Catch ex As Exception
            ' Any exception, including one from ExecuteReader, becomes status -999 with the
            ' exception's message added.
            intSQLStatus = -999
            strSQLErrorMsg = "SQL Server error: " & ex.Message

        End Try

        'Disply the error message (if any)
        If reader IsNot Nothing Then
            reader.Close()
        End If
        ' The message is shown in every case; on success it is whatever sqlmsg the procedure
        ' returned.
        txtStatusMessage.Text = strSQLErrorMsg

        Call HideWaitCursor()

        ' Negative statuses are errors; zero and positive statuses count as success here.
        If intSQLStatus < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error : " & intSQLStatus.ToString & vbNewLine & vbNewLine & strSQLErrorMsg, Me.Text)
        Else
            Call Sound_OK()
            Call ClearTextboxes()
        End If

        Return intSQLStatus

    End Function

    Private Sub txtPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPalletNo.KeyUp
        Dim strTextboxValue As String = DirectCast(sender, TextBox).Text
        Dim strTextboxName As String = DirectCast(sender, TextBox).Name.ToString()

        If e.KeyCode = Keys.Enter Then
            If txtPalletNo.Text <> "" Then
                Call GetPalletInfo()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up where the pallet is for the current client and fills the warehouse and current
    ''' location boxes from the values written back into CurrentWarehouse and CurrentLocation.
    ''' </summary>
    Private Sub GetPalletInfo()
        If txtPalletNo.Text = "" Then
            Exit Sub
        End If

        '' Reset the status text box
        Dim CurrentLocation As String = ""
        Dim CurrentLocationWithCheckdigit As String = ""
        Dim CurrentWarehouse As String = ""
        Dim CurrentReceiveDate As String = ""
        txtStatusMessage.Text = ""

        ' Determine warehouse & location that the entered pallet is in
        Call SP_RF3_QUERY_PALLET_LOCATION(txtClient.Text, txtPalletNo.Text, CurrentWarehouse, CurrentLocation)

        '   Populate the warehouse & current location textboxes
        txtWarehouse.Text = CurrentWarehouse
        txtCurrentLocation.Text = CurrentLocation

        ' The pallet is rejected only when both values come back empty; if either one is present,
        ' focus moves on to the new location.
        If txtWarehouse.Text = "" And txtCurrentLocation.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Invalid Pallet No!", Me.Text)
            SetFocusTextbox(txtPalletNo, False)
            Exit Sub
        End If

        '' Set focus to the next textbox
        SetFocusTextbox(txtNewLocation, False)

    End Sub
    Private Sub txtNewLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewLocation.KeyUp
        Dim TotalPallets As Integer = 0
        Dim strPLTtype As String = ""
        Dim ErrorMsg As String = ""

        If e.KeyCode = Keys.Enter Then
        End If
    End Sub


    Private Sub btnGrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrade.Click
        m_LastActiveControlName = DirectCast(sender, Button).Name
        g_frmPopup.PopupGrade(Me, txtGrade)
    End Sub

    Private Sub chkGrade_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGrade.CheckStateChanged
        EnableDisableGradeChange()
    End Sub


    Private Sub btnPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPalletNo.Click
        m_LastActiveControlName = DirectCast(sender, Button).Name
        g_frmPopup.PopupPalletNos(Me, txtPalletNo, txtClient.Text, g_UserProfile.UserID)
    End Sub

    ''' <summary>
    ''' Each toggle is saved to the user config at once, so the choice is restored the next time the
    ''' form loads.
    ''' </summary>
    Private Sub chkPrintLabel_CheckStateChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrintLabel.CheckStateChanged
        If chkPrintLabel.Checked = True Then
            m_PrintMode = "TRUE"
        Else
            m_PrintMode = "FALSE"
        End If

        Call CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE", m_PrintMode)
    End Sub

    Private Sub txtNewLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewLocation.TextChanged

    End Sub

    Private Sub txtStatusMessage_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtStatusMessage.TextChanged

    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' The client is checked only when its text differs from the last valid client checked.
            ' It is remembered only after the existence check, so an unknown client is not.
            If m_ClientInfo.Client <> txtClient.Text Then
                m_ClientInfo.Client = txtClient.Text
                If txtClient.Text <> "" Then
                    If m_ClientInfo.ClientExists = False Then
                        m_ClientInfo.Client = ""
                        Call Sound_Error()
                        Call SetFocusTextbox(txtClient, False)
                        Exit Sub
                    End If
                End If
                ' An empty client is remembered too, because the existence check is skipped for
                ' empty text.
                Call RememberClient(txtClient.Text)
            End If
            ' Focus stays on the client box when it is empty, so Enter on a blank client does not
            ' move on to the pallet.
            If txtClient.Text <> "" Then
                SetFocusTextbox(txtPalletNo, False)
            End If
        End If
    End Sub

End Class
