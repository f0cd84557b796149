' Handles the location tab of the relocate screen, where a pallet is moved from one validated
' location to another. The Load handler scales the embedded panels, loads label and print
' settings, and sets the starting state. Input then flows by Enter key from client to source
' location to destination location, and each field is checked before focus moves on. A scanned
' pallet number also fills the warehouse and source location. Validated locations are held in
' m_SourceLocation and m_DestinationLocation, and RF3_RELOCATE_RELOCATE_PALLET later reads the
' destination from that shared state.
Option Explicit On

Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary
Imports System.Data.SqlClient  'add reference to System.Data.dll
Imports System.Data.SqlServerCe 'add reference to System.Data.SqlServerCe.dll

Partial Public Class frmRelocate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. Screen sizing and menu setup come first, and ML_InitCaptions
    ''' comes last, after every caption and text on the form has been set here.
    ''' </summary>
    Private Sub frmRelocatePallet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitFormSize(Me)
        InitMainMenu1(Me.mainMenu1, Me.PanelA, Me.PanelB)

        ' Every scanned-input textbox on all tabs gets the same EscCodeEnabled setting from the
        ' device, so they all handle escape codes the same way on a given terminal.
        Me.txtL_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Me.txtL_SourceLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Me.txtL_DestinationLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Me.txtI_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Me.txtI_DestinationPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Me.txtS_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Me.txtS_DestinationPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Me.txtS_DestinationSerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Me.txtP_DestinationPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        ' The warehouse box starts with the user's warehouse, and every later location lookup and
        ' location popup on this tab reads its warehouse from that box.
        Me.txtL_Client.Text = g_Client
        Me.txtL_Warehouse.Text = g_UserProfile.Warehouse
        Me.lblL_SourceQtyStatus.Text = ""
        Me.lblL_DestinationQtyStatus.Text = ""


        'Reset all embedded panel sizes
        Me.pnlP_Source.Size = New System.Drawing.Size(CInt(240 * g_DeviceInfo.XScaling), CInt(181 * g_DeviceInfo.YScaling))
        ' Each source and destination panel is designed at 240x181 with its top at 36, then scaled
        ' per device. For example, XScaling 1.5 and YScaling 2 give a 360x362 panel placed at
        ' y=72, because CInt rounds each product.
        Me.pnlP_Source.Location = New Point(0, CInt(36 * g_DeviceInfo.YScaling))
        Me.pnlP_Destination.Size = New System.Drawing.Size(CInt(240 * g_DeviceInfo.XScaling), CInt(181 * g_DeviceInfo.YScaling))
        Me.pnlP_Destination.Location = New Point(0, CInt(36 * g_DeviceInfo.YScaling))
        ' ClearFields reads these Source radio buttons to decide which side of the pallet, item or
        ' serial tab to clear, so each tab starts with its source side selected.
        Me.rbP_Source.Checked = True

        Me.pnlI_Source.Size = New System.Drawing.Size(CInt(240 * g_DeviceInfo.XScaling), CInt(181 * g_DeviceInfo.YScaling))
        Me.pnlI_Source.Location = New Point(0, CInt(36 * g_DeviceInfo.YScaling))
        Me.pnlI_Destination.Size = New System.Drawing.Size(CInt(240 * g_DeviceInfo.XScaling), CInt(181 * g_DeviceInfo.YScaling))
        Me.pnlI_Destination.Location = New Point(0, CInt(36 * g_DeviceInfo.YScaling))
        Me.rbI_Source.Checked = True

        Me.pnlS_Source.Size = New System.Drawing.Size(CInt(240 * g_DeviceInfo.XScaling), CInt(181 * g_DeviceInfo.YScaling))
        Me.pnlS_Source.Location = New Point(0, CInt(36 * g_DeviceInfo.YScaling))
        Me.pnlS_Destination.Size = New System.Drawing.Size(CInt(240 * g_DeviceInfo.XScaling), CInt(181 * g_DeviceInfo.YScaling))
        Me.pnlS_Destination.Location = New Point(0, CInt(36 * g_DeviceInfo.YScaling))
        Me.rbS_Source.Checked = True

        'make the last few tabs invisible - by setting the text to nothing
        Me.TabControl1.TabPages(4).Text = ""
        ' Blanking the captions of tab pages 4 and 5 hides only their tab labels. The pages stay
        ' in TabControl1, which is why the clear menu checks for indexes 0 to 3.
        Me.TabControl1.TabPages(5).Text = ""

        Call InitListView()
        ' Both grade checkboxes are unchecked before their enable/disable routines run, so the
        ' grade controls always start in the state that matches an unchecked box.
        Me.chkP_Grade.Checked = False
        EnableDisablePalletGradeChange()

        Me.chkI_Grade.Checked = False
        EnableDisableItemGradeChange()

        ' Element (1) of the config row is used as the value. In ALT mode the ALT label name is
        ' used exactly as read, even when it is empty. In any other mode the STD name is used, and
        ' the built-in default replaces it when it is empty; for example, an empty mode and an
        ' empty STD setting give the default carton label.
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        If m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then
                m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
            End If
        End If

        ' The pallet label name is chosen the same way as the carton label name above, and it has
        ' its own mode and its own fallback name.
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        If m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then
                m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL"
            End If
        End If

        ' Retrieve the PRINT option from SQL CE and set the checkbox
        m_PrintMode = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE")
        ' Only the exact stored value "TRUE" ticks the box; any other value, including an empty
        ' one, leaves it unchecked. Ticking the box raises chkPrintLabel_CheckStateChanged1, which
        ' writes "TRUE" back to the user config.
        If m_PrintMode = "TRUE" Then
            Me.chkPrintLabel.Checked = True
        Else
            Me.chkPrintLabel.Checked = False
        End If

        If clsDebugInfo.DebugEnabled = True Then
        End If

        ML_InitCaptions(Me)

    End Sub

    ''' <summary>
    ''' PanelA does the same as the Clear button and PanelB does the same as the Details button, so
    ''' each action gives the same result whichever control starts it.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearFields()
    End Sub

    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        DisplayDestPalletContents()
    End Sub

    Private Sub MenuItem1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Clearing runs only on tabs 0 to 3. On the hidden pages 4 and 5 this menu item does
        ' nothing.
        Select Case Me.TabControl1.SelectedIndex
            Case 0 To 3
                ClearFields()
                Exit Select
        End Select
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        DisplayDestPalletContents()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_Clear.Click
        ClearFields()
    End Sub

    Private Sub btnDetails_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_Details.Click
        DisplayDestPalletContents()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, and unlike MenuItem1_Click1 it does not check which tab
    ''' is selected before clearing.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearFields()
    End Sub

    ''' <summary>
    ''' What is cleared depends on the selected tab. Tab 0 resets the location fields and also the
    ''' pallet and item tab lists and inputs, then puts focus on the source location. Tabs 1 and 2
    ''' clear only the side picked by their radio button. Any other tab index clears nothing.
    ''' </summary>
    Private Sub ClearFields()
        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Me.txtL_SourceLocation.Text = ""
                Me.txtL_DestinationLocation.Text = ""
                Me.lblL_SourceQtyStatus.Text = ""
                Me.lblL_DestinationQtyStatus.Text = ""

                Me.lvwP_Source.Items.Clear()
                BoldOff(Me.btnP_SourceMoveToDestination)
                Me.lvwP_Destination.Items.Clear()
                Me.rbP_Source.Checked = True
                Me.lvwI_Source.Items.Clear()
                BoldOff(Me.btnI_SourceMoveToDestination)
                Me.lvwI_Destination.Items.Clear()
                Me.txtI_SourcePalletNo.Text = ""
                Me.txtI_SourceQtyToMove.Text = ""
                Me.txtI_DestinationPalletNo.Text = ""
                Me.rbI_Source.Checked = True

                Call SetFocusTextbox(Me.txtL_SourceLocation, False)
                Exit Select
            Case 1
                If Me.rbP_Source.Checked = True Then
                    Me.lvwP_Source.Items.Clear()
                    Me.txtI_SourcePalletNo.Text = ""
                    BoldOff(Me.btnP_SourceMoveToDestination)
                Else
                    Me.lvwP_Destination.Items.Clear()
                    Me.txtP_DestinationPalletNo.Text = ""
                End If
                Exit Select
            Case 2 'items
                If Me.rbI_Source.Checked = True Then
                    Me.txtI_SourcePalletNo.Text = ""
                    Me.txtI_SourceQtyToMove.Text = ""
                    Me.lvwI_Source.Items.Clear()
                    BoldOff(Me.btnI_SourceMoveToDestination)
                    ' Besides the visible fields, the PalletNo held in the source or destination
                    ' pallet info object is reset, so the stored pallet matches the empty textbox.
                    m_SourcePalletInfo.PalletNo = ""
                    Call SetFocusTextbox(Me.txtI_SourcePalletNo, False)
                Else
                    Me.txtI_DestinationPalletNo.Text = ""
                    Me.lvwI_Destination.Items.Clear()
                    m_DestinationPalletInfo_I.PalletNo = ""
                    Call SetFocusTextbox(Me.txtI_DestinationPalletNo, False)
                End If
                Exit Select
        End Select

    End Sub

    Private Sub btnL_Client_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_Client.Click
        ' The name of the button that opened the popup is saved in m_LastActiveControlName, and
        ' the popup receives the form and the textbox that should get the chosen client.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, Me.txtL_Client, Me.txtPalletNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub DisplayDestPalletContents()
        ' The literal "btnDetails" is saved in place of a sender name, so every way of opening the
        ' details (button, menu or panel) records the same control name.
        m_LastActiveControlName = "btnDetails"
        g_frmPopup.PopupPalletItems(Me, Me.txtL_DestinationLocation, Me.txtL_Client.Text, Me.txtPalletNo.Text)
    End Sub

    ''' <summary>
    ''' Runs the relocate stored procedure for one pallet and returns its status. The result is 0 on
    ''' success, the procedure's own sqlstatus on a reported failure, -888 when no row comes back,
    ''' or -999 when the call throws. InNewGrade defaults to empty when no grade change is wanted.
    ''' </summary>
    Private Function RF3_RELOCATE_RELOCATE_PALLET(ByVal InPalletNo As String, Optional ByVal InNewGrade As String = "") As Integer

        Dim objCommand As New SqlCommand
        Dim strOutValue5 As String
        Dim objDataReader As SqlDataReader = Nothing

        'get a live SQL connection - TestConnection will check if the global SQL connection is live and if not it will recreate the connection
        'this is needed because the global SQL connection could time out and one needs to have live connection before each stored procedure executes
        TestConnection(objCommand)

        'put a WaitCursor on the screen
        ShowWaitCursor()

        'Set up command object for executing a stored procedure
        objCommand.CommandType = CommandType.StoredProcedure
        objCommand.CommandText = "rf3_relocate_relocate_pallet" 'name of the stored procedure

        'Add parameters to command object
        objCommand.Parameters.Add(New SqlParameter("@client", Me.txtL_Client.Text))
        objCommand.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        ' The destination is taken from m_DestinationLocation, not from the textbox, so it is the
        ' location that txtL_DestinationLocation_KeyUp validated. When check digits are used, this
        ' is the location without its check digit.
        objCommand.Parameters.Add(New SqlParameter("@dest_location", m_DestinationLocation.Location))
        objCommand.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        objCommand.Parameters.Add(New SqlParameter("@grade", InNewGrade))

        'the stored procedure returns its status and message in a row read through a sqldatareader object

        Dim intStatusValue As Integer = -888
        Dim strStatusMessage As String = "No records found."
        Dim strOutValue3 As String = ""
        strOutValue5 = ""

        Try
            objDataReader = objCommand.ExecuteReader()

            'then retrieve the status values from the datareader(object)
            While objDataReader.Read()
                ' Only the first row is read; Exit While ignores any further rows. CInt fails on a
                ' non-numeric sqlstatus, and the Catch block below turns that failure into -999.
                intStatusValue = CInt(objDataReader.Item("sqlstatus"))
                strStatusMessage = objDataReader.Item("sqlmsg").ToString
                Exit While
            End While
            objDataReader.Close()

        Catch err As System.Exception
            ' Any exception, whether from the connection, the procedure or the conversion, is
            ' reported as status -999 with the exception's message added.
            intStatusValue = -999
            strStatusMessage = "SQL Server error: " & err.Message

        End Try

        ' The status message is shown in every outcome, including success, so the last result
        ' always stays visible on the form.
        Me.txtStatusMessage.Text = strStatusMessage

        HideWaitCursor()

        ' Any nonzero status, including the -888 and -999 values set here, plays the error sound
        ' and shows the code and message. Only zero plays the OK sound.
        If intStatusValue <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & intStatusValue.ToString & vbNewLine & vbNewLine & strStatusMessage, Me.Text)

        Else
            Sound_OK()
        End If

        Return intStatusValue

    End Function

    Private Sub txtPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPalletNo.KeyUp
        Dim strText As String = CType(sender, System.Windows.Forms.TextBox).Text
        Dim strName As String = CType(sender, System.Windows.Forms.TextBox).Name.ToString

        ' Enter on an empty pallet number does nothing; otherwise the pallet's location is looked
        ' up.
        If (e.KeyCode = Keys.Enter) Then
            If Me.txtPalletNo.Text = "" Then
            Else
                GetPalletInfo()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up where the pallet is stored and copies the warehouse and location into the location
    ''' fields, overwriting what was typed there. The pallet counts as invalid only when both values
    ''' come back empty; if just one is empty, focus still moves on to the destination location.
    ''' </summary>
    Private Sub GetPalletInfo()

        If Me.txtPalletNo.Text = "" Then
            Exit Sub
        End If

        ' Status and Grade are set here but never used in this routine.
        Dim Status As String = ""
        Dim warehouse As String
        Dim location As String
        Dim Grade As String

        warehouse = ""
        location = ""
        Grade = ""

        Me.txtStatusMessage.Text = ""

        SP_RF3_QUERY_PALLET_LOCATION(Me.txtL_Client.Text, Me.txtPalletNo.Text, warehouse, location)

        Me.txtL_Warehouse.Text = warehouse
        Me.txtL_SourceLocation.Text = location

        If (Me.txtL_Warehouse.Text = "" And Me.txtL_SourceLocation.Text = "") Then
            Sound_Error()
            ErrorMsgBox("Invalid Pallet No!", Me.Text)
            Call SetFocusTextbox(Me.txtPalletNo, False)
            Exit Sub
        Else
            Call SetFocusTextbox(Me.txtL_DestinationLocation, False)
        End If

    End Sub

    Private Sub txtL_DestinationLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtL_DestinationLocation.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            ' ProcessText2 runs before the empty check, so the emptiness test applies to the
            ' processed text.
            ProcessText2(Me.txtL_DestinationLocation)

            If Me.txtL_DestinationLocation.Text = "" Then
                Exit Sub
            Else
                ' With check digits on, the scan is first read as location plus check digit, and
                ' on success the box is rewritten to the bare location. If that lookup fails, the
                ' text is tried again as a plain location. The input is rejected only when both
                ' lookups fail.
                If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                    m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                    m_DestinationLocation.LocationWithCheckdigit = txtL_DestinationLocation.Text
                    If Not m_DestinationLocation.LocationExists Then
                        m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                        m_DestinationLocation.Location = txtL_DestinationLocation.Text
                        If Not m_DestinationLocation.LocationExists Then
                            Sound_Error()
                            ErrorMsgBox("Incorrect checkdigit or invalid destination location specified.", Me.Text)
                            SetFocusTextbox(Me.txtL_DestinationLocation, False)
                            Exit Sub
                        End If
                    Else
                        txtL_DestinationLocation.Text = m_DestinationLocation.Location
                    End If
                Else
                    m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                    m_DestinationLocation.Location = txtL_DestinationLocation.Text
                    If Not m_DestinationLocation.LocationExists Then
                        Sound_Error()
                        ErrorMsgBox("Location " & txtL_DestinationLocation.Text & " is invalid.", Me.Text)
                        SetFocusTextbox(Me.txtL_DestinationLocation, False)
                        Exit Sub
                    End If
                End If

                ' The stock lookup runs only after the destination has been validated, and focus
                ' then stays on the destination box for the next scan.
                GetDestinationLocationStockInfo()

                Call SetFocusTextbox(Me.txtL_DestinationLocation, False)

            End If
        End If

    End Sub

    ''' <summary>
    ''' The chosen grade goes into txtP_Grade, and the button name is saved in the same way as for
    ''' the other popups.
    ''' </summary>
    Private Sub btnGrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP_Grade.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupGrade(Me, Me.txtP_Grade)
    End Sub

    Private Sub chkP_Grade_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkP_Grade.CheckStateChanged
        EnableDisablePalletGradeChange()
    End Sub

    ''' <summary>
    ''' The pallet list popup is limited to the current client text and the user's ID, and it writes
    ''' its choice into txtPalletNo.
    ''' </summary>
    Private Sub btnPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPalletNo.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupPalletNos(Me, Me.txtPalletNo, Me.txtL_Client.Text, g_UserProfile.UserID)
    End Sub

    ''' <summary>
    ''' Every check or uncheck writes the new value to the user config at once, so the next Load
    ''' restores the last choice.
    ''' </summary>
    Private Sub chkPrintLabel_CheckStateChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintLabel.CheckStateChanged

        ' Synchronize the print mode with SQL CE anytime it is changed.
        If chkPrintLabel.Checked = True Then
            m_PrintMode = "TRUE"
        Else
            m_PrintMode = "FALSE"
        End If

        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE", m_PrintMode)

    End Sub


    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtL_Client.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            ProcessText2(Me.txtL_Client)

            ' The client is looked up only when the text has changed. Pressing Enter again on the
            ' same valid client skips the name check and moves on to the source location.
            If m_ClientInfo.Client <> Me.txtL_Client.Text Then
                m_ClientInfo.Client = Me.txtL_Client.Text
                If Me.txtL_Client.Text <> "" Then
                    If m_ClientInfo.ClientName = "" Then
                        m_ClientInfo.Client = ""
                        Sound_Error()
                        SetFocusTextbox(Me.txtL_Client, False)
                        Exit Sub
                    End If
                End If
                ' Both a valid client and an empty one are remembered here; an unknown client
                ' leaves the routine before this point.
                Call RememberClient(Me.txtL_Client.Text)
            End If

            If Me.txtL_Client.Text = "" Then
                'txtL_Client is not mandatory so don't show errorbeep
            Else
                SetFocusTextbox(Me.txtL_SourceLocation, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Source validation follows the same steps as destination validation, but it uses
    ''' m_SourceLocation, fills the source pallet list, and then moves focus on to the destination
    ''' box.
    ''' </summary>
    Private Sub txtL_SourceLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtL_SourceLocation.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            ProcessText2(Me.txtL_SourceLocation)

            If Me.txtL_SourceLocation.Text = "" Then
                Exit Sub
            Else
                ' With check digits on, a scan that matches as location plus check digit is
                ' replaced by the bare location. Otherwise the text is tried as a plain location
                ' before it is rejected.
                If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                    m_SourceLocation.Warehouse = txtL_Warehouse.Text
                    m_SourceLocation.LocationWithCheckdigit = txtL_SourceLocation.Text
                    If Not m_SourceLocation.LocationExists Then
                        m_SourceLocation.Warehouse = txtL_Warehouse.Text
                        m_SourceLocation.Location = txtL_SourceLocation.Text
                        If Not m_SourceLocation.LocationExists Then
                            Sound_Error()
                            ErrorMsgBox("Incorrect checkdigit or invalid source location specified.", Me.Text)
                            SetFocusTextbox(Me.txtL_SourceLocation, False)
                            Exit Sub
                        End If
                    Else
                        txtL_SourceLocation.Text = m_SourceLocation.Location
                    End If
                Else
                    m_SourceLocation.Warehouse = txtL_Warehouse.Text
                    m_SourceLocation.Location = txtL_SourceLocation.Text
                    If Not m_SourceLocation.LocationExists Then
                        Sound_Error()
                        ErrorMsgBox("Location " & txtL_SourceLocation.Text & " is invalid.", Me.Text)
                        SetFocusTextbox(Me.txtL_SourceLocation, False)
                        Exit Sub
                    End If
                End If

                GetSourceLocationStockInfo()

                SetFocusTextbox(Me.txtL_DestinationLocation, False)
            End If
        End If

    End Sub

    Private Sub btnL_SourceLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_SourceLocation.Click

        ' When the warehouse box is empty, the user's warehouse is written into it, so the popup
        ' and later location checks use the same warehouse.
        If txtL_Warehouse.Text = "" Then
            txtL_Warehouse.Text = g_UserProfile.Warehouse
        End If
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupLocations(Me, Me.txtL_SourceLocation, Me.txtL_Warehouse.Text)
    End Sub

    Private Sub btnL_DestLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_DestinationLocation.Click
        ' The destination popup uses the same warehouse fallback as the source popup.
        If txtL_Warehouse.Text = "" Then
            txtL_Warehouse.Text = g_UserProfile.Warehouse
        End If
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupLocations(Me, Me.txtL_DestinationLocation, Me.txtL_Warehouse.Text)
    End Sub


    ''' <summary>
    ''' Fills the pallet list on the pallet tab with the pallets at the validated source location.
    ''' Client, warehouse and location are set on m_SourceLocationStockInfo before PalletListCount
    ''' is read, so the count applies to the current location.
    ''' </summary>
    Private Sub GetSourceLocationStockInfo()

        Me.lblL_SourceQtyStatus.Text = ""
        ShowWaitCursor()

        m_SourceLocationStockInfo.Client = Me.txtL_Client.Text
        ' Warehouse and location come from m_SourceLocation, which holds the bare location even
        ' when a check digit was scanned.
        m_SourceLocationStockInfo.Warehouse = m_SourceLocation.Warehouse
        m_SourceLocationStockInfo.Location = m_SourceLocation.Location

        Me.lvwP_Source.Items.Clear()
        Dim intCtr As Integer = 0
        Dim intPalletCount As Integer = 0
        Dim intTotalLoc As Integer = 0
        Dim objListViewItem As ListViewItem

        ' The move button is un-bolded along with clearing the list, so it starts plain for the
        ' new location.
        BoldOff(Me.btnP_SourceMoveToDestination)

        intTotalLoc = m_SourceLocationStockInfo.PalletListCount

        If intTotalLoc > 0 Then
            ' Rows are numbered from 1 while the items are read from index 0. For example, a count
            ' of 3 gives rows 1, 2 and 3, holding items 0, 1 and 2.
            While intPalletCount <= (intTotalLoc - 1)
                objListViewItem = New ListViewItem
                intCtr += 1
                With objListViewItem
                    .Text = intCtr
                    .SubItems.Add(m_SourceLocationStockInfo.Item(intPalletCount).ToString)
                End With
                Me.lvwP_Source.Items.Add(objListViewItem)
                intPalletCount = intPalletCount + 1
            End While

            ' The status label reads "OK" when the location holds at least one pallet and "EMPTY"
            ' when the count is zero or less.
            Me.lblL_SourceQtyStatus.Text = "OK"

        Else
            Me.lblL_SourceQtyStatus.Text = "EMPTY"

        End If

        HideWaitCursor()

    End Sub

End Class
