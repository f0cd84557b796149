' Moves a pallet to a new warehouse location from an RF handheld form, with an optional grade
' change and optional reprint of carton and pallet labels. The operator confirms a client, then
' enters a pallet number by scanning it, picking it from a popup or searching by item.
' GetPalletInfo resolves the entry into m_PalletInfo and shows the pallet's warehouse and current
' location. RelocatePallet then checks the destination against the pallet's weight, volume and
' height before it calls the relocation stored procedure. Popups return through the Activated
' event, which reads m_LastActiveControlName to learn which button opened the popup. GetPalletInfo
' must succeed before RelocatePallet, because the capacity checks read the pallet's figures from
' m_PalletInfo.
Option Explicit On

Imports WMS_RF3_ClassLibrary
Imports System.Data.SqlClient


Public Class frmRelocatePallet

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Name of the button that opened the most recent popup. Each button handler sets it before the
    ''' popup is shown, and Activated reads it and clears it so each popup result is handled only
    ''' once.
    ''' </summary>
    Private m_LastActiveControlName As String
    ''' <summary>
    ''' Label settings are read from system configuration in Load and used after a successful
    ''' relocation when label printing is ticked.
    ''' </summary>
    Private m_CartonLabelMode As String
    Private m_CartonLabelName As String
    Private m_PalletLabelMode As String
    Private m_PalletLabelName As String
    ''' <summary>
    ''' Mirrors chkPrintLabel as "TRUE" or "FALSE" and is saved per user, so the checkbox keeps its
    ''' state between sessions.
    ''' </summary>
    Private m_PrintMode As String
    Private m_Warehouse As String = g_WarehouseInfo.Warehouse
    Private m_Location As String = ""
    ''' <summary>
    ''' Filled in RelocatePallet. It supplies the availability status, capacity, dimensions and
    ''' current pallet list for every destination check.
    ''' </summary>
    Private m_DestinationLocation As New clsLocation
    Private m_ClientInfo As New clsClientInfo
    ''' <summary>
    ''' Client and pallet number are set in GetPalletInfo. Its location, weight and dimensions feed
    ''' the checks in RelocatePallet.
    ''' </summary>
    Private m_PalletInfo As New clsPalletInfo("")
    ''' <summary>
    ''' Used only when the scanned pallet number is not a known pallet, so the scan can be tried as
    ''' a location label instead.
    ''' </summary>
    Private m_SourceLocation As New clsLocation
    ''' <summary>
    ''' Created on the first item search and reused afterwards, so the Activated handler reads its
    ''' selection from the same instance.
    ''' </summary>
    Private m_frmSelectByItem As frmSelectByItem = Nothing

    ''' <summary>
    ''' Runs each time the form regains focus, including on return from a popup. Each branch clears
    ''' the stored button name before acting, so a later activation does not replay the same result.
    ''' </summary>
    Private Sub frmRelocatePallet_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If m_LastActiveControlName = "" Then Exit Sub

        Select Case m_LastActiveControlName
            Case "btnClient"
                m_LastActiveControlName = ""
                ' When the shared client handler returns True, the pallet and location fields are
                ' emptied.
                If Process_frm_Activated_btnClient(txtClient, txtPalletNo, m_ClientInfo, Me) = True Then
                    ClearTextboxes()
                End If

            Case "btnDetails"
                m_LastActiveControlName = ""

                ' After the contents popup, focus moves to the destination only if a pallet lookup
                ' has already filled the warehouse and current location.
                If txtPalletNo.Text <> "" And txtWarehouse.Text <> "" And txtCurrentLocation.Text <> "" Then
                    g_FocusControl = txtNewLocation
                Else
                    g_FocusControl = txtPalletNo
                End If

            Case "btnGrade"
                m_LastActiveControlName = ""

                ' Only a confirmed popup selection changes the grade. A cancelled popup leaves the
                ' existing text as it is.
                If g_frmPopup.IsSelected Then
                    If txtGrade.Text <> g_frmPopup.SelectedResult Then
                        txtGrade.Text = g_frmPopup.SelectedResult
                    End If
                End If

                g_FocusControl = txtGrade

            Case "btnPalletNo"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    ' The lookup reruns only when the selected pallet differs from the one already
                    ' shown.
                    If txtPalletNo.Text <> g_frmPopup.SelectedResult Then
                        txtPalletNo.Text = g_frmPopup.SelectedResult
                        GetPalletInfo()
                    End If
                End If
                If txtPalletNo.Text = "" Then
                    g_FocusControl = txtPalletNo
                Else
                    g_FocusControl = txtNewLocation
                End If
            Case "btnFindByItem"

                m_LastActiveControlName = ""

                ' When a new pallet is taken from the item search, the selector form is told that
                ' focus is handled and that focus should go to the destination field. If nothing
                ' is selected, focus returns to the pallet number.
                If m_frmSelectByItem.IsSelected Then
                    If m_frmSelectByItem.SelectedResult <> txtPalletNo.Text Then
                        txtPalletNo.Text = m_frmSelectByItem.SelectedResult
                        GetPalletInfo()
                        m_frmSelectByItem.CallingFormFocusControlHandled = True
                        m_frmSelectByItem.CallingFormAlternateFocusControl = txtNewLocation
                    End If
                    If txtPalletNo.Text = "" Then
                        g_FocusControl = txtPalletNo
                    Else
                        g_FocusControl = txtNewLocation
                    End If
                Else
                    g_FocusControl = txtPalletNo
                End If
        End Select

        ' Final reset also covers any stored name that matches none of the cases.
        m_LastActiveControlName = ""
    End Sub

    Private Sub frmRelocatePallet_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' CloseForm is called only when the form's MinimizeBox is off.
        If Me.MinimizeBox = False Then CloseForm((Me))
    End Sub

    Private Sub frmRelocatePallet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm((Me), e)
    End Sub


    ''' <summary>
    ''' The grade textbox and grade popup button can be used only while chkGrade is ticked. This
    ''' runs on load and on every change of the checkbox.
    ''' </summary>
    Private Sub EnableDisableGradeChange()

        If chkGrade.Checked = True Then
            btnGrade.Enabled = True
            txtGrade.ReadOnly = False
            txtGrade.Enabled = True
        Else
            btnGrade.Enabled = False
            txtGrade.ReadOnly = True
            txtGrade.Enabled = False
        End If
    End Sub

    Private Sub frmRelocatePallet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtNewLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        'Grade
        chkGrade.Checked = False
        ' Each load starts with grade change turned off.
        EnableDisableGradeChange()

        ' If validation leaves a client filled in, entry starts at the pallet number. Otherwise it
        ' starts at the client field.
        Call Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        If txtClient.Text <> "" Then
            SetFocusTextbox(txtPalletNo)
        Else
            SetFocusTextbox(txtClient)
        End If

        ' Element 1 of the configuration read result is used as the setting's value.
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        ' In "ALT" mode the ALT name is used as is. An empty ALT name makes the check in
        ' RelocatePallet skip carton labels. In any other mode an empty standard name falls back
        ' to the built-in report name, so carton labels still print.
        If m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
        End If

        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        If m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL"
        End If

        ' Only the exact stored value "TRUE" ticks the print checkbox. Any other value, including
        ' an empty one, leaves it unticked.
        m_PrintMode = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE")

        If m_PrintMode = "TRUE" Then
            chkPrintLabel.Checked = True
        Else
            chkPrintLabel.Checked = False
        End If

        Call ML_InitCaptions(Me)

        ' Sets the list processing mode that m_PalletInfo uses.
        m_PalletInfo.ListProcessingMode = RF_REPACK_LIST_PROCESSING_MODES.WAREHOUSE
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearTextboxes()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        DisplayDestPalletContents()
    End Sub

    Private Sub MenuItem1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Clear()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        DisplayDestPalletContents()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Clear()
    End Sub

    ''' <summary>
    ''' Clearing works in two steps. The first press empties only a filled destination and keeps the
    ''' pallet. A press with the destination already empty clears all the pallet fields.
    ''' </summary>
    Private Sub Clear()
        txtStatusMessage.Text = ""

        If txtNewLocation.Text <> "" Then
            txtNewLocation.Text = ""
            SetFocusTextbox(txtNewLocation)
        Else
            ClearTextboxes()
        End If
    End Sub

    Private Sub btnDetails_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click
        DisplayDestPalletContents()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearTextboxes()
    End Sub

    ''' <summary>
    ''' Keeps the client and clears the pallet number, warehouse, current location and destination.
    ''' </summary>
    Private Sub ClearTextboxes()
        Dim lastClient As String = txtClient.Text
        txtPalletNo.Text = ""
        txtWarehouse.Text = ""
        txtCurrentLocation.Text = ""
        txtNewLocation.Text = ""

        If lastClient <> "" And txtClient.Text = "" Then
            SetFocusTextbox(txtClient)
        Else
            SetFocusTextbox(txtPalletNo)
        End If
    End Sub

    '****************************************************************************
    ' Client
    '****************************************************************************
    Private Sub btnClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClient.Click
        ' Records which button opened the popup so Activated can route the result.
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtPalletNo, g_UserProfile.UserID)
    End Sub

    ''' <summary>
    ''' The client's CustomisationCode picks the contents popup: "CARTONSTOCK" gets the pallet items
    ''' view and every other code gets the standard view. Storing "btnDetails" lets Activated set
    ''' focus afterwards.
    ''' </summary>
    Private Sub DisplayDestPalletContents()
        m_LastActiveControlName = "btnDetails"
        If m_ClientInfo.CustomisationCode = "CARTONSTOCK" Then
            g_frmPopup.PopupPalletItems(Me, txtNewLocation, txtClient.Text, txtPalletNo.Text)
        Else
            g_frmPopup.PopupPalletItemStandard(Me, txtNewLocation, txtClient.Text, txtPalletNo.Text, False, False)
        End If
    End Sub

    Private Sub txtLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            RelocatePallet()
        End If
    End Sub

    Private Sub btnRelocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelocate.Click
        RelocatePallet()
    End Sub

#Region "Relocation"
    ''' <summary>
    ''' Validates and then relocates in a fixed order: required fields, grade, destination
    ''' resolution, availability, weight, volume, height, merge prompt, stored procedure, then
    ''' labels. Every failed check sounds an error, shows a message, sets focus and exits with
    ''' nothing changed.
    ''' </summary>
    Private Sub RelocatePallet()
        Dim result As Integer
        Dim labelPalletNo As String

        txtStatusMessage.Text = ""

        If txtPalletNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Pallet No must be specified.", Me.Text)
            SetFocusTextbox(txtPalletNo)
            Exit Sub
        End If

        If txtNewLocation.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("A destination Location must be specified!", Me.Text)
            SetFocusTextbox(txtNewLocation)
            Exit Sub
        End If

        'Grade
        If chkGrade.Checked = True Then
            If txtGrade.Text = "" Then
                Call Sound_Error()
                Call ErrorMsgBox("To change grade, a destination grade must be specified!", Me.Text)
                SetFocusTextbox(txtGrade)
                Exit Sub
            ElseIf Not clsGradeList.GradeList.ContainsKey(txtGrade.Text) Then
                Call Sound_Error()
                Call ErrorMsgBox(txtGrade.Text & " is an invalid grade.", Me.Text)
                txtGrade.Text = ""
                SetFocusTextbox(txtGrade)
                Exit Sub
            End If
        End If

        ' The pallet number is saved before the stored procedure runs, because a successful call
        ' clears the textboxes but the labels still need it.
        labelPalletNo = txtPalletNo.Text

        m_Location = txtNewLocation.Text

        ' With check digits enabled, the scanned text is given to LocationWithCheckdigit. An empty
        ' Location afterwards is reported as a wrong check digit.
        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            m_DestinationLocation.Warehouse = g_UserProfile.Warehouse
            m_DestinationLocation.LocationWithCheckdigit = m_Location

            If m_DestinationLocation.Location = "" Then
                Call Sound_Error()
                Call ErrorMsgBox("Incorrect checkdigit specified for destination location.", Me.Text)
                SetFocusTextbox(txtNewLocation)
                Exit Sub
            End If
        Else
            m_DestinationLocation.Warehouse = g_UserProfile.Warehouse
            m_DestinationLocation.Location = m_Location
        End If

        ' The resolved location code replaces the typed text, so later messages and the stored
        ' procedure use the code without its check digit.
        m_Location = m_DestinationLocation.Location

        ' Any status other than "AVAIL" blocks the move. An empty status is reported as an invalid
        ' location in the user's warehouse.
        If m_DestinationLocation.AvailStatus <> "AVAIL" Then
            Call Sound_Error()
            If m_DestinationLocation.AvailStatus = "" Then
                Call Sound_Error()
                Call ErrorMsgBox(m_Location & " is an invalid location in the " & m_DestinationLocation.Warehouse & " warehouse!", Me.Text)

            Else
                Call Sound_Error()
                Call ErrorMsgBox(m_Location & " is a " & m_DestinationLocation.AvailStatus & " location and cannot be used.", Me.Text)
            End If

            SetFocusTextbox(txtNewLocation)
            Exit Sub
        End If

        ' Check max weight
        'Existing Pallet Laden Wt
        Dim maxWeight As Double

        ' The weight check is skipped when the destination is the pallet's current location.
        ' Negative weights count as 0. Example: a 400 kg pallet going to a location that already
        ' holds 700 kg with a 1000 kg limit gives 1100 > 1000, so the move is rejected.
        If m_DestinationLocation.Location <> m_PalletInfo.Location Then

            Dim existingPalletWt As Double = m_PalletInfo.LadenWeight
            'New Location Laden Wt
            Dim newLocationWt As Double = m_DestinationLocation.LadenWeight

            If existingPalletWt < 0 Then existingPalletWt = 0
            If newLocationWt < 0 Then newLocationWt = 0

            'Max Weight
            maxWeight = newLocationWt + existingPalletWt

            If maxWeight > m_DestinationLocation.Weight Then
                Call Sound_Error()
                ErrorMsgBox("Location Allowed Weight: " & m_DestinationLocation.Weight & " KG" & ControlChars.CrLf & ControlChars.CrLf & _
                "Total Laden Weight: " & (existingPalletWt + newLocationWt).ToString & " KG" & ControlChars.CrLf & ControlChars.CrLf & _
                "Please choose another location.", "OVERLOAD ERROR")
                SetFocusTextbox(txtNewLocation)
                Exit Sub
            End If

        End If

        ' Rack storage types ("RACKS", "DDRACKS") compare the pallet's volume with the location
        ' volume. All other storage types compare the cargo volume.
        If m_DestinationLocation.StorageType = "RACKS" Or m_DestinationLocation.StorageType = "DDRACKS" Then
            If m_PalletInfo.PalletVolume > m_DestinationLocation.Volume Then
                Call Sound_Error()
                ErrorMsgBox("Pallet dimensions exceed Location dimensions!" & ControlChars.CrLf & ControlChars.CrLf & _
                "Pallet " & m_PalletInfo.PalletNo & " / Location " & m_DestinationLocation.Location & ControlChars.CrLf & _
                "Height : " & m_PalletInfo.PalletHeight.ToString & " / " & m_DestinationLocation.Height.ToString & ControlChars.CrLf & _
                "Width  : " & m_PalletInfo.PalletWidth.ToString & " / " & m_DestinationLocation.Width.ToString & ControlChars.CrLf & _
                "Depth  : " & m_PalletInfo.PalletDepth.ToString & " / " & m_DestinationLocation.Depth.ToString & ControlChars.CrLf & _
                "Volume : " & m_PalletInfo.PalletVolume.ToString & " / " & m_DestinationLocation.Volume.ToString, "SIZE ERROR")
                SetFocusTextbox(txtNewLocation)
                Exit Sub
            End If
        Else
            If m_PalletInfo.CargoVolume > m_DestinationLocation.Volume Then
                Call Sound_Error()
                ErrorMsgBox("Cargo volume exceeds Location physical volume!" & ControlChars.CrLf & ControlChars.CrLf & _
                "Pallet " & m_PalletInfo.PalletNo & " / Location " & m_DestinationLocation.Location & ControlChars.CrLf & _
                "Volume : " & m_PalletInfo.CargoVolume.ToString & " / " & m_DestinationLocation.Volume.ToString & ControlChars.CrLf & _
                "VOLUME ERROR", "Error!")
                SetFocusTextbox(txtNewLocation)
                Exit Sub
            End If
        End If

        ' The height limit applies to every storage type, after the volume check.
        If m_PalletInfo.PalletHeight > m_DestinationLocation.Height Then
            Call Sound_Error()
            ErrorMsgBox("Pallet height exceeds Location height!" & ControlChars.CrLf & ControlChars.CrLf & _
            "Pallet Height: " & m_PalletInfo.PalletHeight.ToString & ControlChars.CrLf & _
            "Location Height: " & m_DestinationLocation.Height.ToString, "HEIGHT ERROR")
            SetFocusTextbox(txtNewLocation)
            Exit Sub
        End If

        'Check for destination pallet merge
        If g_WarehouseInfo.PromptPalletMerge = "Y" Then
            If m_DestinationLocation.PalletLimit = 1 Then
                Dim palletNoList As List(Of String)
                Dim msgResult As MsgBoxResult

                palletNoList = m_DestinationLocation.PalletList

                If palletNoList.Count > 0 Then
                    If txtPalletNo.Text <> palletNoList(0) Then
                        Call Sound_Error()
                        msgResult = YesNoMsgBox("Pallet " & txtPalletNo.Text & " will be merged into pallet " & palletNoList(0) & " that already exists in location " & m_DestinationLocation.Location & "." & ControlChars.CrLf & ControlChars.CrLf & _
                                                "Do you want to continue with the pallet relocation?", "Pallet Merge Warning")
                        If msgResult <> MsgBoxResult.Yes Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Labels print only when the stored procedure returns exactly 0. A positive status is
        ' still treated as success in RF3_RELOCATE_RELOCATE_PALLET but prints no labels.
        result = RF3_RELOCATE_RELOCATE_PALLET()

        If result = 0 Then
            If chkPrintLabel.Checked = True Then
                'CARTON

                If m_CartonLabelName <> "" Then
                    Dim palletCartonList As New ArrayList
                    Dim palletCarton As String

                    ' Every carton on the pallet gets its own label. The Zebra path prints
                    ' directly, and the other path queues the configured report with its mode.
                    palletCartonList = SP_RF3_QUERY_PALLET_CARTON(txtClient.Text, labelPalletNo)

                    For Each palletCarton In palletCartonList
                        If g_ZebraNetbridgePrinting Then
                            SP_RF3_PRINT_ZEBRA_RECEIPT_CARTON(1, txtClient.Text, palletCarton)
                        Else
                            SP_RF_PRINT_QUEUE(1, m_CartonLabelName, txtClient.Text, palletCarton, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, m_CartonLabelMode)
                        End If
                    Next

                End If

                'PALLET
                If m_PalletLabelName <> "" Then
                    If g_ZebraNetbridgePrinting Then
                        SP_RF3_PRINT_ZEBRA_RECEIPT_PALLET(1, labelPalletNo)
                    Else
                        SP_RF_PRINT_QUEUE(1, m_PalletLabelName, labelPalletNo, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, m_PalletLabelMode)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calls the relocation stored procedure and returns the sqlstatus from its first row. A
    ''' negative status means failure. If no row comes back, the defaults -888 and "No records
    ''' found." are returned and reported as an error.
    ''' </summary>
    Private Function RF3_RELOCATE_RELOCATE_PALLET() As Integer
        Dim cmdTemp As New SqlClient.SqlCommand
        Dim dar As SqlClient.SqlDataReader = Nothing
        Dim strResult As String

        Call TestConnection(cmdTemp)
        Call ShowWaitCursor()

        ' The SQL statement returns only one record

        cmdTemp.CommandType = CommandType.StoredProcedure
        cmdTemp.CommandText = "rf3_relocate_relocate_pallet"

        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@client", txtClient.Text))
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", txtPalletNo.Text))
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@dest_location", m_Location))
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        Dim grade As String = ""
        ' When grade change is off, an empty grade is sent.
        If chkGrade.Checked = True Then grade = txtGrade.Text
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@grade", grade))


        Dim iStatus As Integer = -888
        Dim strError As String = "No records found."
        Dim strHelp As String = ""

        strResult = ""

        Try
            dar = cmdTemp.ExecuteReader()
        Catch sqlex As SqlException
            ' Execution failures set -996 for SQL errors and -997 for any other error. GoTo skips
            ' the reading block because no reader exists.
            iStatus = -996
            strError = ExceptionMessage("SQL Exception", sqlex, cmdTemp)
            GoTo TryExit

        Catch ex As Exception
            iStatus = -997
            strError = ExceptionMessage("Timeout Error", ex, cmdTemp)
            GoTo TryExit
        End Try

        Try
            While dar.Read
                iStatus = dar("sqlstatus")
                strError = dar("sqlmsg").ToString
                ' Only the first row is read.
                Exit While
            End While

            dar.Close()

        Catch sqlex As SqlException
            ' Failures while reading set -999 for SQL errors and -998 for any other error.
            iStatus = -999
            strError = ExceptionMessage("SQL Exception", sqlex, cmdTemp)

        Catch ex As Exception
            iStatus = -998
            strError = ExceptionMessage("Visual Basic error", ex)
        End Try

TryExit:
        ' The procedure's message, or the error text, is shown in the status box whatever the
        ' outcome.
        txtStatusMessage.Text = strError
        Call HideWaitCursor()

        ' Any status of zero or above sounds OK and clears the pallet fields for the next move.
        If iStatus < 0 Then
            Call Sound_Error()
            ErrorMsgBox("Error : " & iStatus.ToString & ControlChars.CrLf & ControlChars.CrLf & strError, Me.Text)
        Else
            Call Sound_OK()
            ClearTextboxes()
        End If

        Return iStatus
    End Function
#End Region


    ''' <summary>
    ''' On Enter, the scan is processed and then checked for the client's pallet Data Identifier
    ''' prefix, using the client's DI settings. A rejected scan stops before any lookup.
    ''' </summary>
    Private Sub txtPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPalletNo.KeyUp

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtPalletNo)

            If DI_ProcessText(txtPalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" & txtPalletNo.Text & """ must start with Data Identifier """ & _
                    m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                SetFocusTextbox(txtPalletNo)
                Exit Sub
            End If

            If txtPalletNo.Text <> "" Then
                GetPalletInfo()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs a client. If the entry is not a known pallet, it is tried as a location label, first
    ''' as typed and then with a check digit when that is enabled. That location must hold exactly
    ''' one pallet, which then replaces the entry. Example: a location holding two pallets gives
    ''' "Invalid Pallet No!".
    ''' </summary>
    Private Sub GetPalletInfo()
        If txtClient.Text = "" Then
            ErrorMsgBox("Client must be specified.", "Error!")
            Sound_Error()
            Exit Sub
        End If

        If txtPalletNo.Text = "" Then
            Exit Sub
        End If


        txtStatusMessage.Text = ""

        m_PalletInfo.Client = txtClient.Text
        m_PalletInfo.PalletNo = txtPalletNo.Text

        If m_PalletInfo.PalletExists = False Then

            'Try for existing location label

            m_SourceLocation.Warehouse = g_UserProfile.Warehouse
            m_SourceLocation.Location = txtPalletNo.Text
            'Check whether the location exists, without and then with the checkdigit
            If m_SourceLocation.LocationExists = False Then
                If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                    m_SourceLocation.LocationWithCheckdigit = txtPalletNo.Text

                    If m_SourceLocation.LocationExists = False Then
                        Call Sound_Error()
                        ErrorMsgBox("Invalid Pallet No!", Me.Text)
                        SetFocusTextbox(txtPalletNo)
                        Exit Sub
                    End If

                End If
            End If

            Dim palletNoList As List(Of String)

            palletNoList = m_SourceLocation.PalletList

            If palletNoList.Count <> 1 Then
                Call Sound_Error()
                ErrorMsgBox("Invalid Pallet No!", Me.Text)
                SetFocusTextbox(txtPalletNo)
                Exit Sub
            End If

            ' The pallet found at the location replaces the scanned location text and is checked
            ' again as a pallet.
            txtPalletNo.Text = palletNoList(0)
            m_PalletInfo.PalletNo = txtPalletNo.Text

            If m_PalletInfo.PalletExists = False Then
                Call Sound_Error()
                ErrorMsgBox("Invalid Pallet No!", Me.Text)
                SetFocusTextbox(txtPalletNo)
                Exit Sub
            End If
        End If

        ' The warehouse and current location shown always come from m_PalletInfo.
        txtWarehouse.Text = m_PalletInfo.Warehouse
        txtCurrentLocation.Text = m_PalletInfo.Location

        SetFocusTextbox(txtNewLocation)
    End Sub

#Region "OBSOLETE"
    Private Sub GetPalletInfo_BACKUP()
        Dim location As String

        If txtPalletNo.Text = "" Then
            Exit Sub
        End If

        Dim warehouse As String = ""
        location = ""

        txtStatusMessage.Text = ""

        Dim pallet_id As String
        pallet_id = ""

        SP_RF3_QUERY_PALLET_LOCATION(txtClient.Text, txtPalletNo.Text, warehouse, location)
        txtWarehouse.Text = warehouse
        txtCurrentLocation.Text = location

        If txtWarehouse.Text = "" And txtCurrentLocation.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Invalid Pallet No!", Me.Text)
            SetFocusTextbox(txtPalletNo)
            Exit Sub
        End If

        SetFocusTextbox(txtNewLocation)
    End Sub
#End Region

    ''' <summary>
    ''' On Enter with a destination filled in: if grade change is ticked with no grade, focus moves
    ''' to the grade field. If the grade is ticked and filled, Enter here does not relocate and
    ''' btnRelocate is used. With grade change off, the relocation runs at once.
    ''' </summary>
    Private Sub txtNewLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewLocation.KeyUp
        Dim nResult As Integer = 0
        Dim strID As String = ""
        Dim lastKnownLocation As String = ""

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtNewLocation)

            If txtNewLocation.Text <> "" Then
                If chkGrade.Checked = True And txtGrade.Text = "" Then
                    SetFocusTextbox(txtGrade)
                    Exit Sub
                End If
                If chkGrade.Checked = False Then
                    RelocatePallet()
                End If
            End If
        End If
    End Sub

    '****************************************************************************
    ' Grade
    '****************************************************************************
    Private Sub btnGrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrade.Click
        ' Records the grade button so Activated copies the chosen grade into txtGrade.
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        g_frmPopup.PopupClientGrades(Me, txtGrade, m_ClientInfo)
    End Sub

    Private Sub chkGrade_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGrade.CheckStateChanged
        EnableDisableGradeChange()
    End Sub

    '****************************************************************************
    ' Pallet	
    '****************************************************************************
    Private Sub btnPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPalletNo.Click
        ' The client must pass validation before the pallet list popup can open.
        If Process_btn_Click_ClientInfoValidation(txtClient, m_ClientInfo, Me) = False Then
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        g_frmPopup.PopupPalletNos(Me, txtPalletNo, txtClient.Text, g_UserProfile.UserID)
    End Sub

    Private Sub chkPrintLabel_CheckStateChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintLabel.CheckStateChanged
        If chkPrintLabel.Checked = True Then
            m_PrintMode = "TRUE"
        Else
            m_PrintMode = "FALSE"
        End If

        ' Every change to the checkbox is saved for the current user, and Load restores it.
        Call CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE", m_PrintMode)
    End Sub

    ''' <summary>
    ''' On Enter, a grade not found in the grade list is cleared and refocused. RelocatePallet
    ''' repeats this check before the move.
    ''' </summary>
    Private Sub txtGrade_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrade.KeyUp
        If e.KeyCode = Keys.Enter Then
            'Force user to scan/select a valid Grade
            If txtGrade.Text <> "" Then
                If Not clsGradeList.GradeList.ContainsKey(txtGrade.Text) Then
                    Call Sound_Error()
                    Call ErrorMsgBox(txtGrade.Text & " is an invalid grade.", Me.Text)
                    txtGrade.Text = ""
                    SetFocusTextbox(txtGrade)
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub txtStatusMessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStatusMessage.TextChanged
    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        ' Bold styling is turned off on every key release, not only on Enter.
        BoldOff((txtClient))

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtPalletNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub btnFindLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindLocation.Click
        Dim strWarehouse As String
        Dim strLocation As String
        Dim strInboundID As String
        strWarehouse = g_UserProfile.Warehouse
        strLocation = ""
        strInboundID = ""
        ' Asks for a putaway location for this client and pallet in the user's warehouse. The
        ' suggestion is only shown in the status box and the destination field is left unchanged.
        SP_GET_PUTAWAY_LOCATION(txtClient.Text, txtPalletNo.Text, strWarehouse, strLocation, strInboundID)
        txtStatusMessage.Text = "Proposed Location : " & ControlChars.CrLf & strLocation
    End Sub

    Private Sub btnFindByItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindByItem.Click
        ' The item search needs a validated client, because the selector uses the client code and
        ' its carton method.
        If Process_btn_Click_ClientInfoValidation(txtClient, m_ClientInfo, Me) = False Then
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name


        ' Created once and reused, so the same instance is read in Activated.
        If m_frmSelectByItem Is Nothing Then
            m_frmSelectByItem = New frmSelectByItem()
        End If

        With m_frmSelectByItem
            .BinType = frmSelectByItem.BinTypeEnum.PALLET
            .Client = txtClient.Text
            .CartonMethod = m_ClientInfo.CartonMethod
            .CallingForm = Me
            .CallingFormFocusControl = txtPalletNo
            .ShowForm()
        End With
    End Sub

End Class
