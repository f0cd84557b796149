' Drives the pallet putaway screen. The operator picks a client, then scans or picks a pallet
' number, and FindLocation asks the database for a suggested location, which is shown in
' txtSuggestedLocation. Entering a location, or pressing Putaway, runs PutawayPallet. It checks
' the location against the suggestion, its availability, weight, volume, height and the
' pallet-merge rules, then calls the putaway stored procedure. m_LastActiveControlName links each
' popup button to the Activated handler that reads the popup's result, and m_Location carries the
' validated location into the database call. When CalledFromReceivingFlag is set before the form
' loads, the lookup runs at once and a putaway returning 0 hides the form.
#Region " frmPutaway "

Imports System.Data.SqlClient

Public Class frmPutaway


#Region " Windows Control Code "

    ''' <summary>
    ''' Name of the button whose g_frmPopup was opened last. Buttons set it before showing the
    ''' popup, and the Activated handler reads it and clears it, so the popup's result goes to the
    ''' matching textbox.
    ''' </summary>
    Private m_LastActiveControlName As String
    ''' <summary>
    ''' Location sent to the putaway procedure. It starts as the typed text, then is replaced by the
    ''' Location that m_PutawayLocation reports after assignment, so later checks and the database
    ''' call use that value.
    ''' </summary>
    Private m_Location As String = ""
    ''' <summary>
    ''' Reused for every putaway attempt. Assigning Warehouse and then Location or
    ''' LocationWithCheckdigit fills the values PutawayPallet checks: AvailStatus, LadenWeight,
    ''' Weight, StorageType, dimensions, PalletLimit and PalletList.
    ''' </summary>
    Private m_PutawayLocation As New clsLocation
    ''' <summary>
    ''' Remembers the client last checked in txtClient_KeyUp. Comparing its Client with the textbox
    ''' lets Enter skip checking again for an unchanged client that is known to exist.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo

   
    ''' <summary>
    ''' Pallet data for the pallet being put away. PutawayPallet sets Client and then PalletNo
    ''' before reading its weight, volume and dimensions.
    ''' </summary>
    Private m_PalletInfo As New clsPalletInfo("")

    ''' <summary>
    ''' When True, Load keeps the pallet number already in txtPalletNo and ends by running
    ''' FindLocation. After a putaway that returns 0, the flag is reset and the form is hidden
    ''' instead of staying open.
    ''' </summary>
    Private m_CalledFromReceivingFlag As Boolean = False
    Public WriteOnly Property CalledFromReceivingFlag() As Boolean
        Set(ByVal Value As Boolean)
            m_CalledFromReceivingFlag = Value
        End Set
    End Property

    ''' <summary>
    ''' Activated fires again when a popup closes, and it does work only if a button recorded its
    ''' name first. A newly chosen client clears the pallet and location fields before the client is
    ''' stored. A newly chosen pallet triggers FindLocation, and focus then goes to the location
    ''' only when a pallet number is present. The details popup needs no follow-up.
    ''' </summary>
    Private Sub frmPutaway_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case btnClient.Name
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        'Check for row change
                        If g_frmPopup.SelectedResult <> txtClient.Text Then
                            ClearTextboxes()
                            txtClient.Text = g_frmPopup.SelectedResult
                            RememberClient(txtClient.Text)
                        End If
                    End If
                    g_FocusControl = txtPalletNo
                Case btnDetails.Name
                    m_LastActiveControlName = ""

                Case btnPalletNo.Name
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        'Check for row change
                        If g_frmPopup.SelectedResult <> txtPalletNo.Text Then
                            txtPalletNo.Text = g_frmPopup.SelectedResult
                            FindLocation()
                        End If
                    End If
                    If txtPalletNo.Text <> "" Then
                        g_FocusControl = txtLocation
                    Else
                        g_FocusControl = txtPalletNo
                    End If

            End Select
            ' Cleared for every name, including any that no Case matches, so a later activation
            ' that did not come from a popup does nothing.
            m_LastActiveControlName = ""
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form from global settings: the client comes from g_Client, and ESC-code
    ''' handling follows g_DeviceInfo.
    ''' </summary>
    Private Sub frmPutaway_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtPalletNo.EscCodeEnabled() = g_DeviceInfo.EscCodeEnabled
        txtLocation.EscCodeEnabled() = g_DeviceInfo.EscCodeEnabled
        txtClient.Text = g_Client
        m_ClientInfo.Client() = g_Client

        txtSuggestedLocation.Text = ""
        txtLocation.Text = ""

        ' A pallet number set by the caller before showing the form is kept; otherwise the field
        ' starts empty.
        If m_CalledFromReceivingFlag = False Then
            txtPalletNo.Text = ""
        End If

        ' The label shows whether the operator may type a location other than the suggestion.
        ' PutawayPallet enforces the same PutawayAllowLocationChange setting.
        If g_SiteInfo.PutawayAllowLocationChange = True Then
            lblSuggestedLocation.Text = "Suggested Location"
        Else
            lblSuggestedLocation.Text = "Location"
        End If

        If clsDebugInfo.DebugEnabled Then
        End If

        ' Focus starts on the client when none is known, otherwise on the pallet number.
        If txtClient.Text = "" Then
            SetFocusTextbox(txtClient, False)
        Else
            SetFocusTextbox(txtPalletNo, False)
        End If

        ML_InitCaptions(Me)

        ' Runs after the captions and focus are set, so a pallet passed in by the caller gets its
        ' suggested location without the operator pressing Enter.
        If m_CalledFromReceivingFlag = True Then
            FindLocation()
        End If

    End Sub
    Private Sub frmPutaway_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Me.MinimizeBox = True Then Exit Sub
        CloseForm(Me)
    End Sub
    Private Sub frmPutaway_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearTextboxes()
    End Sub
    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        DisplayPalletContents()
    End Sub

#End Region

    Private Sub MenuItem1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearTextboxes()
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        DisplayPalletContents()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearTextboxes()
    End Sub
    Private Sub btnDetails_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click
        DisplayPalletContents()
    End Sub

    Private Sub btnFindLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindLocation.Click
        FindLocation()
    End Sub

    Private Sub btnPutaway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPutaway.Click
        PutawayPallet()
    End Sub

    ''' <summary>
    ''' ProcessText2 is applied to the location text before PutawayPallet reads it, so every
    ''' validation sees the processed value.
    ''' </summary>
    Private Sub txtLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLocation.KeyUp
        Dim KeyCode As System.Windows.Forms.Keys = CType(e.KeyCode, System.Windows.Forms.Keys)
        If KeyCode = Keys.Enter Then
            ProcessText2(txtLocation)
            PutawayPallet()
        End If
    End Sub

    ''' <summary>
    ''' Records the button name so the Activated handler applies the chosen pallet and runs
    ''' FindLocation.
    ''' </summary>
    Private Sub btnPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPalletNo.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupPalletsPendingPutaway(Me, txtPalletNo, "", g_UserProfile.Warehouse)
    End Sub

    ''' <summary>
    ''' Runs the guards in order, and each failure sounds an error, shows a message and exits before
    ''' any database call. Only when every check passes does it call RF3_PUTAWAY_PUTAWAY_PALLET.
    ''' </summary>
    Private Sub PutawayPallet()
        If txtPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified!", Me.Text)
            Exit Sub
        End If
        ' txtSuggestedLocation is filled only by a lookup with a non-negative status, and Load and
        ' ClearTextboxes empty it. An empty value therefore means no successful lookup has
        ' happened since the last clear.
        If txtSuggestedLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No has not been verified. Please click Find Location to verify the Pallet No first.", Me.Text)
            Exit Sub
        End If
        If txtLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Putaway location must be specified.", Me.Text)
            SetFocusTextbox(txtLocation, False)
            Exit Sub
        End If
        m_Location = txtLocation.Text

        'Validate location
        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            m_PutawayLocation.Warehouse() = g_UserProfile.Warehouse
            m_PutawayLocation.LocationWithCheckdigit() = m_Location
            If m_PutawayLocation.Location = "" Then
                Sound_Error()
                ErrorMsgBox("Incorrect checkdigit specified for Putaway location.", Me.Text)
                SetFocusTextbox(txtLocation, False)
                Exit Sub
            End If
        Else
            m_PutawayLocation.Warehouse = g_UserProfile.Warehouse
            m_PutawayLocation.Location() = m_Location
        End If
        ' Both branches take the location back from the object, so the comparison below and
        ' @location_to use the object's value rather than the raw text.
        m_Location = m_PutawayLocation.Location

        ' When changes are not allowed, the location must equal the suggested location exactly.
        If g_SiteInfo.PutawayAllowLocationChange = False Then
            'Ensure Putaway location does not change
            If m_Location <> txtSuggestedLocation.Text Then
                Sound_Error()
                ErrorMsgBox("Putaway location cannot be changed.", Me.Text)
                SetFocusTextbox(txtLocation, False)
                Exit Sub
            End If
        End If

        ' Only "AVAIL" passes. An empty status is reported as an invalid location, and any other
        ' status is named in the message.
        If m_PutawayLocation.AvailStatus <> "AVAIL" Then
            Sound_Error()
            If m_PutawayLocation.AvailStatus = "" Then
                Sound_Error()
                ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox(m_Location & " is a " & m_PutawayLocation.AvailStatus & " location and cannot be used.", Me.Text)
            End If

            SetFocusTextbox(txtLocation, False)
            Exit Sub
        End If

        m_PalletInfo.Client = txtClient.Text
        m_PalletInfo.PalletNo() = txtPalletNo.Text

        ' Negative weights are clamped to zero so one cannot offset the other. Example: pallet 400
        ' plus location 700 gives 1100, which exceeds an allowed 1000, so the putaway is rejected.
        ' A total equal to the limit passes.
        Dim curPalletLadenWeight As Double = m_PalletInfo.LadenWeight
        Dim curLocationLadenWeight As Double = m_PutawayLocation.LadenWeight

        If curPalletLadenWeight < 0 Then curPalletLadenWeight = 0
        If curLocationLadenWeight < 0 Then curLocationLadenWeight = 0


        If (curPalletLadenWeight + curLocationLadenWeight) > m_PutawayLocation.Weight Then
            'Overload!
            Sound_Error()
            ErrorMsgBox("Location Allowed Weight: " & m_PutawayLocation.Weight & " KG" & vbNewLine & vbNewLine & _
                        "Total Laden Weight: " & (curPalletLadenWeight + curLocationLadenWeight).ToString & " KG" & vbNewLine & vbNewLine & _
                         "Please choose another location.", "OVERLOAD ERROR")

            SetFocusTextbox(txtLocation, False)
            Exit Sub
        End If

        'Check Volume of pallet versus Location Rack.

        If m_PutawayLocation.StorageType = "RACKS" Or m_PutawayLocation.StorageType = "DDRACKS" Then
            If m_PalletInfo.PalletVolume > m_PutawayLocation.Volume Then
                Sound_Error()
                ErrorMsgBox("Pallet dimensions exceed Location dimensions!" & vbNewLine & vbNewLine & "Pallet " & m_PalletInfo.PalletNo & " / Location " & m_PutawayLocation.Location & vbNewLine & _
                        "Height : " & m_PalletInfo.PalletHeight.ToString & " / " & m_PutawayLocation.Height.ToString & vbNewLine & _
                        "Width  : " & m_PalletInfo.PalletWidth.ToString & " / " & m_PutawayLocation.Width.ToString & vbNewLine & _
                        "Depth  : " & m_PalletInfo.PalletDepth.ToString & " / " & m_PutawayLocation.Depth.ToString & vbNewLine & _
                        "Volume : " & m_PalletInfo.PalletVolume.ToString & " / " & m_PutawayLocation.Volume.ToString, "SIZE ERROR")

                SetFocusTextbox(txtLocation, False)
                Exit Sub
            End If
        Else
            'Check volume of pallet agaist location.
            If m_PalletInfo.CargoVolume > m_PutawayLocation.Volume Then
                Sound_Error()
                ErrorMsgBox("Cargo volume exceeds Location physical volume!" & vbNewLine & vbNewLine & _
                        "Pallet " & m_PalletInfo.PalletNo & " / Location " & m_PutawayLocation.Location & vbNewLine & _
                        "Volume : " & m_PalletInfo.CargoVolume.ToString & " / " & m_PutawayLocation.Volume.ToString & vbNewLine & _
                        "VOLUME ERROR", "Error!")

                SetFocusTextbox(txtLocation, False)
                Exit Sub
            End If

        End If

        ''Height check for both Racks and DD racks using pallet height.
        If m_PalletInfo.PalletHeight > m_PutawayLocation.Height Then
            Sound_Error()
            ErrorMsgBox("Pallet height exceeds Location height!" & vbNewLine & vbNewLine & _
                        "Pallet Height: " & m_PalletInfo.PalletHeight.ToString & vbNewLine & _
                        "Location Height: " & m_PutawayLocation.Height.ToString, _
                        "HEIGHT ERROR")
            SetFocusTextbox(txtLocation, False)
            Exit Sub
        End If

        ' A merge prompt appears only when the warehouse sets PromptPalletMerge to "Y", the
        ' location's PalletLimit is exactly 1 and the location already lists a pallet. The message
        ' names the first listed pallet, and any answer but Yes cancels the putaway.
        If g_WarehouseInfo.PromptPalletMerge = "Y" Then
            If m_PutawayLocation.PalletLimit = 1 Then
                Dim alPallet As List(Of String) = m_PutawayLocation.PalletList()
                If alPallet.Count > 0 Then
                    Sound_Error()
                    If YesNoMsgBox("Pallet " & txtPalletNo.Text & " will be merged into pallet " & _
                                alPallet.Item(0) & " that already exists in location " & m_PutawayLocation.Location & "." & vbNewLine & vbNewLine & _
                                "Do you want to continue with the putaway?", "Pallet Merge Warning", 1) <> MsgBoxResult.Yes Then
                        SetFocusTextbox(txtLocation, False)
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' A status of 0 with the flag set hides the form. A status of 1 or a negative status
        ' leaves it open.
        Dim intRC As Integer = RF3_PUTAWAY_PUTAWAY_PALLET()

        If intRC = 0 And Me.m_CalledFromReceivingFlag = True Then
            Me.m_CalledFromReceivingFlag = False
            Hide()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Runs the putaway procedure and reads only sqlstatus and sqlmsg from the first row. Status
    ''' meanings: -888 means no row was returned; -996 and -997 mean execution failed; -999 and -998
    ''' mean reading failed, and those also show a frmError dialog. A negative status shows an
    ''' error; a non-negative one clears the form.
    ''' </summary>
    Private Function RF3_PUTAWAY_PUTAWAY_PALLET() As Integer
        ' Returns < 0 : Error
        '         = 0 : Success
        '         = 1 : Success with warning msg

        Dim cmdToExecute As SqlCommand = New SqlCommand
        Dim sqlReader As SqlDataReader = Nothing

        TestConnection(cmdToExecute)

        ShowWaitCursor()
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.CommandText = "rf3_putaway_putaway_pallet"

        ' @client is always sent as an empty string; txtClient is not passed here.
        cmdToExecute.Parameters.Add(New SqlParameter("@client", ""))
        cmdToExecute.Parameters.Add(New SqlParameter("@pallet_no", txtPalletNo.Text))
        cmdToExecute.Parameters.Add(New SqlParameter("@warehouse_to", g_UserProfile.Warehouse))
        cmdToExecute.Parameters.Add(New SqlParameter("@location_to", m_Location))
        cmdToExecute.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        ' Stays -888 with "No records found." when the procedure returns no row.
        Dim intSQLStatus As Integer = -888
        Dim strSQLMsg As String = "No records found."
        Dim strLocation As String = ""

        Dim strWarehouse As String = ""

        Dim frmErrorDialog As frmError

        ' When execution fails, sqlReader is still Nothing, so GoTo skips the reading block and
        ' goes straight to reporting.
        Try
            sqlReader = cmdToExecute.ExecuteReader()

        Catch sqlEx As SqlException
            intSQLStatus = -996
            strSQLMsg = ExceptionMessage("SQL Exception", sqlEx, cmdToExecute)
            GoTo Process_Reply

        Catch Timeoutex As Exception
            intSQLStatus = -997
            strSQLMsg = ExceptionMessage("Timeout Error", Timeoutex, cmdToExecute)
            GoTo Process_Reply

        End Try
        Try
            ' Only the first row is used; Exit While stops after it.
            While sqlReader.Read()
                intSQLStatus = CInt(sqlReader.Item("sqlstatus"))
                strSQLMsg = sqlReader.Item("sqlmsg").ToString
                Exit While
            End While
            sqlReader.Close()

        Catch ExSQL As SqlException
            HideWaitCursor()
            frmErrorDialog = New frmError
            frmErrorDialog.txtErrorMsg.Text = ErrorSPAssignmentErrorMsg(cmdToExecute, ExSQL.Message, If(ExSQL.InnerException Is Nothing, "", ExSQL.InnerException.Message))
            frmErrorDialog.ShowDialog()
            intSQLStatus = -999
            strSQLMsg = ExceptionMessage("SQL Exception", ExSQL, cmdToExecute)

        Catch Ex As Exception
            HideWaitCursor()
            frmErrorDialog = New frmError
            frmErrorDialog.txtErrorMsg.Text = ErrorSPAssignmentErrorMsg(cmdToExecute, Ex.Message, If(Ex.InnerException Is Nothing, "", Ex.InnerException.Message))
            frmErrorDialog.ShowDialog()
            intSQLStatus = (-998)
            strSQLMsg = ExceptionMessage("Visual Basic error", Ex)

        Finally
            If sqlReader IsNot Nothing Then sqlReader.Close()
        End Try

Process_Reply:
        HideWaitCursor()
        ' On error, the pallet and suggested location are kept, and g_ClearTextboxAfterErrorTrx
        ' decides whether the typed location is also emptied, so the operator can retry with
        ' another location.
        If intSQLStatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & intSQLStatus.ToString & vbNewLine & vbNewLine & strSQLMsg, Me.Text)
            If g_ClearTextboxAfterErrorTrx Then txtLocation.Text = ""
            SetFocusTextbox(txtLocation, False)

        Else
            ' InStr gives a 1-based position, or 0 when the text is absent. Example: status 0 with
            ' "Pallet merged into ..." plays the attention sound and shows the message, as status
            ' 1 does.
            If intSQLStatus = 1 Or (intSQLStatus = 0 And InStr(strSQLMsg, "merged") > 0) Then
                'Merge message
                Sound_Attention()
                InfoMsgBox(strSQLMsg, "Pallet Merged!")
            Else
                Sound_OK()
            End If


            ' Clearing also empties the suggested location, so the next putaway needs a new
            ' FindLocation.
            ClearTextboxes()
        End If
        Return intSQLStatus
    End Function
    ''' <summary>
    ''' Opens the item popup for the pallet. btnDetails is recorded only so that the Activated
    ''' handler clears the name; no result is applied.
    ''' </summary>
    Private Sub DisplayPalletContents()
        If txtPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            SetFocusTextbox(txtPalletNo, False)
            Exit Sub
        End If

        m_LastActiveControlName = btnDetails.Name
        g_frmPopup.PopupPalletItemStandard(Me, txtLocation, "", txtPalletNo.Text, False, False)
    End Sub
    ''' <summary>
    ''' Resets the pallet fields and returns focus to the pallet number. txtClient and m_ClientInfo
    ''' are left untouched.
    ''' </summary>
    Private Sub ClearTextboxes()
        txtPalletNo.Text = ""
        txtSuggestedLocation.Text = ""
        txtLocation.Text = ""
        SetFocusTextbox(txtPalletNo, False)
    End Sub
    ''' <summary>
    ''' Friend, so other forms can trigger the lookup. The function's return value is ignored, and
    ''' the result shows only through txtSuggestedLocation or the error path.
    ''' </summary>
    Friend Sub FindLocation()
        If txtPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            SetFocusTextbox(txtPalletNo, False)
            Exit Sub
        End If

        RF3_PUTAWAY_GET_PALLET_PUTAWAY_LOCATION()


    End Sub
   
    ''' <summary>
    ''' Gets the suggested location for the pallet. It reads warehouse, location and the carton and
    ''' serial counts from the first row, but only location_to is used. The status starts at -999,
    ''' so a procedure returning no row is reported as error -999 with an empty message. Unlike the
    ''' putaway call, a read failure shows no frmError dialog.
    ''' </summary>
    Private Function RF3_PUTAWAY_GET_PALLET_PUTAWAY_LOCATION() As Integer
        ' Returns < 0 : Error
        '         = 0 : Success
        '         = 1 : Success with warning msg

        Dim cmdToExecute As SqlCommand = New SqlCommand
        Dim sqlReader As SqlDataReader = Nothing

        TestConnection(cmdToExecute)

        ShowWaitCursor()
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.CommandText = "rf3_putaway_get_pallet_putaway_location"

        cmdToExecute.Parameters.Add(New SqlParameter("@client", ""))
        cmdToExecute.Parameters.Add(New SqlParameter("@pallet_no", txtPalletNo.Text))
        cmdToExecute.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        Dim intSQLStatus As Integer = -999
        Dim strSQLMsg As String = ""
        Dim strWarehouse As String = ""
        Dim strLocation As String = ""
        Dim intCartonCount As Integer = 0
        Dim intSerialCount As Integer = 0

        Try
            sqlReader = cmdToExecute.ExecuteReader()

        Catch sqlEx As SqlException
            intSQLStatus = -996
            strSQLMsg = ExceptionMessage("SQL Exception", sqlEx, cmdToExecute)
            GoTo Process_Reply

        Catch Timeoutex As Exception
            intSQLStatus = -997
            strSQLMsg = ExceptionMessage("Timeout Error", Timeoutex, cmdToExecute)
            GoTo Process_Reply

        End Try
        Try
            While sqlReader.Read()
                intSQLStatus = CInt(sqlReader.Item("sqlstatus"))
                strSQLMsg = sqlReader.Item("sqlmsg").ToString
                strWarehouse = sqlReader.Item("warehouse_to").ToString
                strLocation = sqlReader.Item("location_to").ToString
                ' CInt on a DBNull column value throws, which the general handler below turns into
                ' status -998.
                intCartonCount = CInt(sqlReader.Item("carton_count"))
                intSerialCount = CInt(sqlReader.Item("serial_count"))
                Exit While
            End While

            sqlReader.Close()

        Catch ExSQL As SqlException
            intSQLStatus = -999
            strSQLMsg = ExceptionMessage("SQL Exception", ExSQL, cmdToExecute)

        Catch Ex As Exception
            intSQLStatus = (-998)
            strSQLMsg = ExceptionMessage("Visual Basic error", Ex)

        Finally
            If sqlReader IsNot Nothing Then sqlReader.Close()
        End Try

Process_Reply:
        HideWaitCursor()

        ' Any error clears all the pallet fields, including the pallet number. On success, the
        ' suggestion is shown even if it is empty.
        If intSQLStatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & intSQLStatus.ToString & vbNewLine & vbNewLine & strSQLMsg, "Find Putaway Location")
            ClearTextboxes()
        Else
            txtSuggestedLocation.Text = strLocation
            If clsDebugInfo.DebugEnabled Then
            End If
            SetFocusTextbox(txtLocation, False)

        End If

        Return intSQLStatus
    End Function

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtPalletNo, g_UserProfile.UserID, "")
    End Sub

    ''' <summary>
    ''' Enter processes the scanned text, then lets the GS1-128 parser rewrite the pallet number
    ''' when parsing is enabled, and then looks up the location.
    ''' </summary>
    Private Sub txtPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPalletNo.KeyUp
        Dim KeyCode As System.Windows.Forms.Keys = CType(e.KeyCode, System.Windows.Forms.Keys)
        If KeyCode = Keys.Enter Then
            ProcessText2(txtPalletNo)
            If clsGS1_128.ProcessingEnabled Then
                clsGS1_128.Parse(txtPalletNo.Text)
                clsGS1_128.UpdatePalletNoTextBox(txtPalletNo)
            End If
            FindLocation()
        End If
    End Sub
    ''' <summary>
    ''' Example: if m_ClientInfo holds "ABC" and the text is "ABC" for a client that exists, there
    ''' is no check and focus simply moves on. If the text is "XYZ", it is assigned and checked, and
    ''' if the client is not found the error sound plays and focus stays on the client. An empty
    ''' text is assigned and remembered without an existence check, and focus does not move.
    ''' </summary>
    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        Dim KeyCode As System.Windows.Forms.Keys = CType(e.KeyCode, System.Windows.Forms.Keys)
        If KeyCode = Keys.Enter Then
            ' The client is checked when it has changed or was not found before.
            If m_ClientInfo.Client <> txtClient.Text OrElse (txtClient.Text <> "" AndAlso m_ClientInfo.ClientExists = False) Then
                m_ClientInfo.Client = txtClient.Text
                If txtClient.Text <> "" Then
                    If m_ClientInfo.ClientExists = False Then
                        Sound_Error()
                        SetFocusTextbox(txtClient, False)
                        Exit Sub
                    End If
                End If
                RememberClient(txtClient.Text)
            End If
            If txtClient.Text <> "" Then
                SetFocusTextbox(txtPalletNo, False)
            End If
        End If
    End Sub

End Class
#End Region
