' Drives the pallet relocation screen: form lifecycle events, returns from lookup popups, enabling
' of the grade fields, start-up configuration, clearing per tab, and one stored-procedure call
' that moves a pallet. Buttons record their own name in m_LastActiveControlName and then open
' g_frmPopup. When the form is activated again, the Activated handler reads that name, copies any
' chosen value into the matching textbox, runs the follow-up lookup and sets g_FocusControl. The
' source and destination details are held in m_SourceLocation and m_DestinationLocation, and the
' client's settings in m_ClientInfo, so the popups, lookups and the relocation call all work from
' the same values.
Option Explicit On

Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary

Partial Public Class frmRelocate1
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------
    '  Form-level variables
    '-----------------------------------------------------------------------

#Region "frmRelocatePallet_Event_Handlers"

    '-----------------------------------------------------------------------
    '   Name :      frmRelocatePallet_Activated
    '   Purpose :   To set focus on the last active control.
    '   Inputs :    Non required
    '   Outputs :   Void
    '   Notes :     Only call this function at the end of OnActivated events
    '-----------------------------------------------------------------------
    Private Sub frmRelocatePallet_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' has a LastActiveButton name been set?
        If m_LastActiveControlName = "" Then Exit Sub

        ' Each case clears the stored name first, so a later activation that did not come from a
        ' popup does not apply the same selection twice.
        Select Case m_LastActiveControlName
            Case "btnL_Client"
                m_LastActiveControlName = ""
                ' IsSelected False means the popup was dismissed without a choice, so the field
                ' keeps its value and simply gets focus back.
                If g_frmPopup.IsSelected Then
                    ' Only a different client resets the screen: ClearFields runs before the new
                    ' text is written, and RememberClient records the new client. Choosing the
                    ' same client again keeps all entered data.
                    If g_frmPopup.SelectedResult <> txtL_Client.Text Then
                        ' ClearFields acts on the current tab, and only tab 0 clears the location
                        ' fields and lists, so on other tabs a client change leaves those fields
                        ' as they were.
                        ClearFields()
                        txtL_Client.Text = g_frmPopup.SelectedResult
                        RememberClient(txtL_Client.Text)
                        g_FocusControl = txtL_SourceLocation
                    Else
                        g_FocusControl = txtL_Client
                    End If
                Else
                    g_FocusControl = txtL_Client
                End If

            Case "btnL_SourceLocation"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    If g_frmPopup.SelectedResult <> txtL_SourceLocation.Text Then
                        txtL_SourceLocation.Text = g_frmPopup.SelectedResult
                        ' The warehouse and location are copied into m_SourceLocation before the
                        ' stock lookup, so the location held there is the one just chosen.
                        m_SourceLocation.Warehouse = txtL_Warehouse.Text
                        m_SourceLocation.Location = txtL_SourceLocation.Text
                        GetSourceLocationStockInfo()
                        g_FocusControl = txtL_DestinationLocation
                    Else
                        g_FocusControl = txtL_SourceLocation
                    End If
                Else
                    g_FocusControl = txtL_SourceLocation
                End If

            Case "btnL_DestinationLocation"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    If g_frmPopup.SelectedResult <> txtL_DestinationLocation.Text Then
                        txtL_DestinationLocation.Text = g_frmPopup.SelectedResult
                        ' The relocation call reads m_DestinationLocation.Location rather than the
                        ' textbox, so this assignment is what makes a popup-chosen destination
                        ' take effect.
                        m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                        m_DestinationLocation.Location = txtL_DestinationLocation.Text
                        GetDestinationLocationStockInfo()
                    End If
                End If
                ' Unlike the client and source cases, focus returns to the destination field
                ' whether or not a value was chosen.
                g_FocusControl = txtL_DestinationLocation

            Case "btnP_Grade"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    If g_frmPopup.SelectedResult <> txtP_Grade.Text Then
                        txtP_Grade.Text = g_frmPopup.SelectedResult
                    End If
                End If
                g_FocusControl = txtP_Grade

            Case "btnI_Grade"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    If g_frmPopup.SelectedResult <> txtI_Grade.Text Then
                        txtI_Grade.Text = g_frmPopup.SelectedResult
                    End If
                End If
                g_FocusControl = txtI_Grade

            Case "btnC_Grade"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    If g_frmPopup.SelectedResult <> txtC_Grade.Text Then
                        txtC_Grade.Text = g_frmPopup.SelectedResult
                    End If
                End If
                g_FocusControl = txtC_Grade

            ' This name is set by DisplayDestPalletContents, not by a button. Focus moves on to
            ' the destination only when pallet, warehouse and source location are all filled; if
            ' any of them is empty it goes back to the pallet number.
            Case "btnDetails"
                m_LastActiveControlName = ""
                ' set focus to next control
                If txtPalletNo.Text <> "" And txtL_Warehouse.Text <> "" And txtL_SourceLocation.Text <> "" Then
                    g_FocusControl = txtL_DestinationLocation
                Else
                    g_FocusControl = txtPalletNo
                End If

            ' Pallet details are reloaded only when the chosen pallet differs from the current
            ' one. Focus then depends on whether a pallet number is present, whichever way the
            ' popup closed.
            Case "btnPalletNo"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    If g_frmPopup.SelectedResult <> txtPalletNo.Text Then
                        txtPalletNo.Text = g_frmPopup.SelectedResult
                        GetPalletInfo()
                    End If
                End If
                If txtPalletNo.Text = "" Then
                    g_FocusControl = txtPalletNo
                Else
                    g_FocusControl = txtL_DestinationLocation
                End If

        End Select

        ' reset the LastActiveButtonName
        m_LastActiveControlName = ""

    End Sub

    '-----------------------------------------------------------------------
    '   Name :      frmRelocatePallet_Closed
    '   Purpose :   To close the form and set focus on the parent form
    '   Inputs :    Non required
    '   Outputs :   Void
    '   Notes :     Only call this function at the end of OnClosed events.
    '               InitFormSize before running this code if modalbox = false.
    '-----------------------------------------------------------------------
    Private Sub frmRelocateCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Per the header notes, modUI.CloseForm runs only for forms shown with MinimizeBox False.
        If Me.MinimizeBox = False Then
            modUI.CloseForm(Me)
        End If
    End Sub

    '-----------------------------------------------------------------------
    '   Name :      frmRelocatePallet_Closing
    '   Purpose :   To control the steps to take when a form is about to close.
    '   Inputs :    Non required
    '   Outputs :   Void
    '-----------------------------------------------------------------------
    Private Sub frmRelocatePallet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The CancelEventArgs is passed on, so modUI.ClosingForm is able to cancel the close.
        modUI.ClosingForm(Me, e)

    End Sub

#End Region

#Region "Private Sub EnableDisablePalletGradeChange"
    '-----------------------------------------------------------------------
    '   Name :      EnableDisablePalletGradeChange
    '   Purpose :   Enables or disables the Pallet Grade Controls
    '               depending on the state of the checkbox (chkP_Grade)
    '   Inputs :    None
    '   Outputs :   Void
    '   Notes :     None.
    '-----------------------------------------------------------------------
    Private Sub EnableDisablePalletGradeChange()
        ' ReadOnly, Enabled and the popup button are switched together, so while the box is
        ' unchecked a grade can be neither typed nor picked.
        If chkP_Grade.Checked = True Then
            btnP_Grade.Enabled = True
            txtP_Grade.ReadOnly = False
            txtP_Grade.Enabled = True
        Else
            btnP_Grade.Enabled = False
            txtP_Grade.ReadOnly = True
            txtP_Grade.Enabled = False
        End If
    End Sub
#End Region

#Region "Private Sub EnableDisableItemGradeChange"

    '-----------------------------------------------------------------------
    '   NAME:       chkI_Grade_CheckStateChanged
    '   Calls a routine to enable or disable the item grade controls when
    '   the item grade checkbox is changed by the user.
    '   ByVal sender As System.Object
    '   ByVal e As System.EventArgs Handles chkI_Grade.CheckStateChanged
    '-----------------------------------------------------------------------
    Private Sub chkI_Grade_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkI_Grade.CheckStateChanged
        ' Runs on every check-state change, including changes made in code such as the reset
        ' during Load.
        EnableDisableItemGradeChange()
    End Sub

    '-----------------------------------------------------------------------
    '   NAME:       btnI_Grade_Click
    '-----------------------------------------------------------------------
    Private Sub btnI_Grade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnI_Grade.Click
        ' The button's name must be stored before the popup opens, because the Activated handler
        ' uses it to route the result into txtI_Grade.
        m_LastActiveControlName = DirectCast(sender, Button).Name
        ' m_ClientInfo is passed so the popup can offer the grades for the current client.
        g_frmPopup.PopupClientGrades(Me, txtI_Grade, m_ClientInfo)
    End Sub

    '-----------------------------------------------------------------------
    '   Name :      EnableDisableItemGradeChange
    '   Purpose :   Enables or disables the item Grade Controls
    '               depending on the state of the checkbox (chkI_Grade)
    '   Inputs :    None
    '   Outputs :   Void
    '   Notes :     None.
    '-----------------------------------------------------------------------

    Private Sub EnableDisableItemGradeChange()
        If chkI_Grade.Checked = True Then
            btnI_Grade.Enabled = True
            txtI_Grade.ReadOnly = False
            txtI_Grade.Enabled = True
        Else
            btnI_Grade.Enabled = False
            txtI_Grade.ReadOnly = True
            txtI_Grade.Enabled = False
        End If
    End Sub

#End Region


#Region "Private Sub frmRelocatePallet_Load"

    '-----------------------------------------------------------------------
    '   Name :      frmRelocatePallet_Load
    '   Purpose :   Loads the relocate form and initialises the controls.
    '   Inputs :    None
    '   Outputs :   Void
    '   Notes :     None.
    '-----------------------------------------------------------------------
    Private Sub frmRelocatePallet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Sizing and menu setup run first, before any controls are positioned using the device
        ' scaling factors.
        InitFormSize(Me)
        InitMainMenu1(Me.mainMenu1, Me.PanelA, Me.PanelB)

        ' Every scanned input copies the device's EscCodeEnabled setting, so all fields handle
        ' escape codes the same way.
        txtL_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtL_SourceLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtL_DestinationLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtP_DestinationPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtI_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtI_DestinationPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS_DestinationPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS_DestinationSerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtC_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtC_DestinationPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        ' The client and warehouse start from the global client and the user profile. The quantity
        ' status labels start empty until a stock lookup fills them.
        txtL_Client.Text = g_Client
        txtL_Warehouse.Text = g_UserProfile.Warehouse
        lblL_SourceQtyStatus.Text = ""
        lblL_DestinationQtyStatus.Text = ""

        ' The base 240 by 181 layout is scaled per device. For example, with XScaling 2 and
        ' YScaling 2 the size is 480 by 362 and the top is 72. Source and destination panels get
        ' the same bounds, so they occupy the same area, and each tab starts with its Source
        ' option checked.
        pnlP_Source.Size = New Size(240 * g_DeviceInfo.XScaling, 181 * g_DeviceInfo.YScaling)
        pnlP_Source.Location = New Point(0, 36 * g_DeviceInfo.YScaling)
        pnlP_Destination.Size = New Size(240 * g_DeviceInfo.XScaling, 181 * g_DeviceInfo.YScaling)
        pnlP_Destination.Location = New Point(0, 36 * g_DeviceInfo.YScaling)
        rbP_Source.Checked = True

        pnlI_Source.Size = New Size(240 * g_DeviceInfo.XScaling, 181 * g_DeviceInfo.YScaling)
        pnlI_Source.Location = New Point(0, 36 * g_DeviceInfo.YScaling)
        pnlI_Destination.Size = New Size(240 * g_DeviceInfo.XScaling, 181 * g_DeviceInfo.YScaling)
        pnlI_Destination.Location = New Point(0, 36 * g_DeviceInfo.YScaling)
        rbI_Source.Checked = True

        pnlS_Source.Size = New Size(240 * g_DeviceInfo.XScaling, 181 * g_DeviceInfo.YScaling)
        pnlS_Source.Location = New Point(0, 36 * g_DeviceInfo.YScaling)
        pnlS_Destination.Size = New Size(240 * g_DeviceInfo.XScaling, 181 * g_DeviceInfo.YScaling)
        pnlS_Destination.Location = New Point(0, 36 * g_DeviceInfo.YScaling)
        rbS_Source.Checked = True

        pnlC_Source.Size = New Size(240 * g_DeviceInfo.XScaling, 181 * g_DeviceInfo.YScaling)
        pnlC_Source.Location = New Point(0, 36 * g_DeviceInfo.YScaling)
        pnlC_Destination.Size = New Size(240 * g_DeviceInfo.XScaling, 181 * g_DeviceInfo.YScaling)
        pnlC_Destination.Location = New Point(0, 36 * g_DeviceInfo.YScaling)
        rbC_Source.Checked = True

        ' Only the caption of the sixth tab is blanked; the tab page itself stays in the control.
        TabControl1.TabPages(5).Text = "" ' hide the 6th tab

        InitListView()

        ' The enable routines are called explicitly because setting Checked to False on a box that
        ' is already unchecked may not raise CheckStateChanged, so the grade fields might
        ' otherwise stay enabled.
        chkP_Grade.Checked = False
        EnableDisablePalletGradeChange()

        chkI_Grade.Checked = False
        EnableDisableItemGradeChange()

        chkC_Grade.Checked = False
        EnableDisableCartonGradeChange()

        ' Element (1) of the config row is used as the value. In "ALT" mode the alternate label
        ' name is used as read, with no fallback. Any other mode, including empty, uses the
        ' standard name, and falls back to the built-in report name when the standard name is
        ' empty.
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        If m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then
                m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL" ' do not internationalize this
            End If
        End If

        ' The pallet label follows the same rule as the carton label: "ALT" uses the alternate
        ' name, otherwise the standard name with a built-in default.
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        If m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then
                m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL" ' do not internationalize this
            End If
        End If

        ' The print-label checkbox is restored per user. Only the exact string "TRUE" checks it;
        ' empty or any other value leaves it unchecked.
        m_PrintMode = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE")
        If m_PrintMode = "TRUE" Then
            chkPrintLabel.Checked = True
        Else
            chkPrintLabel.Checked = False
        End If

        ' Captions are applied last, after all the controls have been set up.
        ML_InitCaptions(Me)

    End Sub
#End Region

#Region "Private Sub PanelA_DoubleClick"

    ''' <summary>
    ''' A tap on PanelA clears the current tab, and a tap on PanelB opens the destination pallet
    ''' contents popup.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearFields()
    End Sub

    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        DisplayDestPalletContents()
    End Sub

#End Region

#Region "Private Sub mnuClear_Click"

    ''' <summary>
    ''' The Clear menu acts only on the pallets and items tabs; on the other tabs it does nothing.
    ''' </summary>
    Private Sub MenuItem1_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Select Case TabControl1.SelectedIndex
            Case 0, 2
                'pallets and items
                ClearFields()

        End Select

    End Sub

#End Region

#Region "Private Sub MenuItem2_Click"

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        DisplayDestPalletContents()
    End Sub

#End Region

#Region "Private Sub btnClear_Click"

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnL_Clear.Click
        ClearFields()
    End Sub

#End Region


#Region "Private Sub btnDetails_Click1"

    Private Sub btnDetails_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnL_Details.Click
        DisplayDestPalletContents()
    End Sub


#End Region

#Region "Private Sub mnuPrintLabel_Click"

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ClearFields()
    End Sub

#End Region

#Region "Private Sub ClearFields"

    ''' <summary>
    ''' What is cleared depends on the selected tab. The client, warehouse and pallet number are
    ''' never cleared here.
    ''' </summary>
    Private Sub ClearFields()
        Dim intRecordCount As Integer
        Select Case TabControl1.SelectedIndex
            Case 0 ' pallets
                ' On the pallets tab, both locations, their status labels and the lists and pallet
                ' fields of all four detail tabs are reset, and each tab returns to its Source
                ' option.
                txtL_SourceLocation.Text = ""
                txtL_DestinationLocation.Text = ""
                lblL_SourceQtyStatus.Text = ""
                lblL_DestinationQtyStatus.Text = ""
                lvwP_Source.Items.Clear()
                ' Each source move button is un-bolded along with its list.
                BoldOff(btnP_SourceMoveToDestination)
                lvwP_Destination.Items.Clear()
                rbP_Source.Checked = True

                lvwI_Source.Items.Clear()
                BoldOff(btnI_SourceMoveToDestination)
                lvwI_Destination.Items.Clear()
                txtI_SourcePalletNo.Text = ""
                txtI_SourceQtyToMove.Text = ""
                txtI_DestinationPalletNo.Text = ""
                rbI_Source.Checked = True

                lvwS_Source.Items.Clear()
                BoldOff(btnS_SourceMoveToDestination)
                lvwS_Destination.Items.Clear()
                txtS_SourcePalletNo.Text = ""
                txtS_DestinationPalletNo.Text = ""
                rbS_Source.Checked = True

                lvwC_Source.Items.Clear()
                BoldOff(btnC_SourceMoveToDestination)
                lvwC_Destination.Items.Clear()
                txtC_SourcePalletNo.Text = ""
                txtC_DestinationPalletNo.Text = ""
                rbC_Source.Checked = True

                ' Focus goes back to the source location, the first field to enter after a clear.
                SetFocusTextbox(txtL_SourceLocation)

            Case 1 ' unmanaged pallets

            Case 2 ' on-demand items
                ' On the items tab only the quantity to move is cleared, and only while the Source
                ' option is checked.
                If rbI_Source.Checked = True Then
                    txtI_SourceQtyToMove.Text = ""
                    SetFocusTextbox(txtI_SourceQtyToMove)
                End If

            Case 3 ' on-demand serial numbers

            Case 4 ' cartons

        End Select

    End Sub

#End Region

#Region "Private Sub btnClientID_Click"

    Private Sub btnL_Client_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnL_Client.Click
        ' popup only the clients we have permission to access
        m_LastActiveControlName = CType(sender, Button).Name
        ' Only clients the user is permitted to access are offered; the pallet number textbox is
        ' passed along as well.
        g_frmPopup.PopupClient(Me, txtL_Client, txtPalletNo, g_UserProfile.UserID, "")
    End Sub

#End Region

#Region "Private Sub DisplayDestPalletContents"

    Private Sub DisplayDestPalletContents()
        ' Setting this marker lets the Activated handler choose where focus goes once the contents
        ' popup closes.
        m_LastActiveControlName = "btnDetails"
        ' Clients with the CARTONSTOCK customisation get the carton-aware item popup; all other
        ' clients get the standard one.
        If m_ClientInfo.CustomisationCode = "CARTONSTOCK" Then
            g_frmPopup.PopupPalletItems(Me, txtL_DestinationLocation, txtL_Client.Text, txtPalletNo.Text)
        Else
            g_frmPopup.PopupPalletItemStandard(Me, txtL_DestinationLocation, txtL_Client.Text, txtPalletNo.Text, False, False)
        End If

    End Sub
#End Region


    Private Function RF3_RELOCATE_RELOCATE_PALLET(ByVal InPalletNo As String, Optional ByVal InNewGrade As String = "") As Integer
        Dim SPcmd As New SqlClient.SqlCommand
        Dim strUnitType As String
        Dim SPrdr As SqlClient.SqlDataReader = Nothing
        ' The connection is checked before the wait cursor is shown and the command is built.
        TestConnection(SPcmd)
        ShowWaitCursor()

        With SPcmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_relocate_relocate_pallet"

            .Parameters.Add(New SqlClient.SqlParameter("@client", txtL_Client.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@pallet_no", InPalletNo))
            .Parameters.Add(New SqlClient.SqlParameter("@dest_location", m_DestinationLocation.Location))
            .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlClient.SqlParameter("@grade", InNewGrade))
        End With

        ' Declare variables (including the three mandatory output parameters)
        Dim intReply As Integer = -888
        ' These are the defaults when no row is returned: the result stays -888, which is
        ' negative, so the user gets an error box that reads "No records found."
        Dim strReply As String = "No records found."
        Dim strInstruction As String = ""
        strUnitType = ""

        Try
            SPrdr = SPcmd.ExecuteReader()

            ' Only the first row is read; its sqlstatus and sqlmsg become the result.
            While SPrdr.Read()
                ' pick up the output parameters from the recordset
                intReply = SPrdr("sqlstatus")
                strReply = SPrdr("sqlmsg").ToString

                Exit While
            End While

            SPrdr.Close()

        Catch sqlEx As SqlException
            ' A SQL failure returns -999 and any other exception returns -998; both are negative,
            ' so both produce an error box.
            intReply = -999
            strReply = ExceptionMessage("SQL Server error", sqlEx, Nothing)

        Catch Ex As Exception
            intReply = -998
            strReply = ExceptionMessage("Visual Basic error", Ex)

        Finally
            ' This closes the reader on the exception path too; on success it has already been
            ' closed above.
            If SPrdr IsNot Nothing Then SPrdr.Close()
        End Try
        ' The status line always shows the reply text, whether the call succeeded or failed.
        txtStatusMessage.Text = strReply
        HideWaitCursor()
        ' A sound is played for every outcome, and the message box appears only for negative
        ' results.
        If intReply < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & intReply.ToString & ControlChars.CrLf & ControlChars.CrLf & strReply, Me.Text)
        Else
            Sound_OK()
        End If
        Return intReply
    End Function


    Private Sub txtPalletNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPalletNo.KeyUp
        Dim theValue As String = DirectCast(sender, TextBox).Text
        Dim strCtrlName As String = DirectCast(sender, TextBox).Name.ToString

        ' The pallet is processed only when Enter is released; other keys leave the text as typed.
        If e.KeyCode = Keys.Enter Then

            ' Update code for selected control
            ProcessText2(txtPalletNo)
            ' The text is first passed through ProcessText2 and then checked against the client's
            ' pallet Data Identifier. If the check fails, an error is shown, focus returns to the
            ' field and no lookup is made.
            If DI_ProcessText(txtPalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" & txtPalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                SetFocusTextbox(txtPalletNo)
                Exit Sub
            End If
            ' After processing, an empty pallet number does not trigger a lookup.
            If txtPalletNo.Text <> "" Then
                GetPalletInfo()
            End If
        End If
    End Sub

End Class
