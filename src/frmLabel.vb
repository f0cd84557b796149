Imports WMS_RF3_ControlLibrary

''' <summary>
''' Prints location, item and serialised pallet labels through the print queue (rf3_print_queue),
''' with the report each label uses in Setup's Reports tab: RPT_LOCATION_LABEL_*,
''' RPT_ITEM_LABEL_* and RPT_SERIALISED_PALLET_LABEL_* (mode STD, ALT or OFF).
''' </summary>
Public Class frmLabel

    ''' <summary>
    ''' Set to "btnClient" by btnClient_Click, so that the next Activated, which follows the client
    ''' popup closing, knows to take up the chosen client; Activated resets it first, so later
    ''' activations do nothing.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    ''' <summary>
    ''' Filled by the client validation on load and on Enter in txtClient, and passed to the same
    ''' shared client routines from each of those paths.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    Private Sub frmLabel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_LastActiveControlName = "btnClient" Then
            m_LastActiveControlName = ""
            Process_frm_Activated_btnClient(txtClient, txtLabelNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub frmLabel_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' CloseForm is called only when MinimizeBox is False.
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmLabel_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmLabel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtLabelNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        ' Validation runs before ShowLabelType because ShowLabelType puts the focus on txtClient
        ' only while its text is empty, so a client filled in here sends the focus to txtLabelNo
        ' instead.
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        ShowLabelType()
        ML_InitCaptions(Me)
    End Sub

#End Region

    ''' <summary>
    ''' The configuration key prefix of the label chosen.
    ''' </summary>
    Private Function LabelKey() As String
        ' Item is tested before pallet, so when neither is checked the location key is used; with
        ' rbPallet checked PrintLabel reads RPT_SERIALISED_PALLET_LABEL_MODE, and then _ALT or
        ' _STD.
        If rbItem.Checked Then
            Return "RPT_ITEM_LABEL"
        ElseIf rbPallet.Checked Then
            Return "RPT_SERIALISED_PALLET_LABEL"
        Else
            Return "RPT_LOCATION_LABEL"
        End If
    End Function

    Private Sub ShowLabelType()
        If rbItem.Checked Then
            lblLabelNo.Text = "Item No"
        ElseIf rbPallet.Checked Then
            lblLabelNo.Text = "Pallet No"
        Else
            lblLabelNo.Text = "Location"
        End If
        ' A location label needs no client.
        btnClient.Enabled = Not rbLocation.Checked
        ' The client text is kept while disabled; a location print passes the warehouse instead,
        ' so the text is simply unused.
        txtClient.Enabled = Not rbLocation.Checked
        ' Switching the label type wipes the previous print's message so it is not read as
        ' belonging to the new type.
        txtStatusMessage.Text = ""
        ' And evaluates both sides, but both are plain property reads, so nothing extra runs.
        If txtClient.Enabled And txtClient.Text = "" Then
            SetFocusTextbox(txtClient, False)
        Else
            SetFocusTextbox(txtLabelNo, False)
        End If
    End Sub

    Private Sub PrintLabel()
        Dim ReportMode As String = ""
        Dim ReportName As String = ""
        Dim Copies As Integer = 0
        Dim ReturnValue As Integer

        ' Checks run in order label number, client (not for location labels), then copies, and
        ' each failure stops with the focus on the field at fault.
        If txtLabelNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox(lblLabelNo.Text & " must be specified.", Me.Text)
            SetFocusTextbox(txtLabelNo, False)
            Exit Sub
        End If
        If Not rbLocation.Checked And txtClient.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtClient, False)
            Exit Sub
        End If
        ' Any value CInt2 gives below 1 is refused by the same test, whatever text produced it.
        Copies = CInt2(txtCopies.Text)
        If Copies < 1 Then
            Sound_Error()
            ErrorMsgBox("Number of copies must be at least 1.", Me.Text)
            SetFocusTextbox(txtCopies, False)
            Exit Sub
        End If

        ' Element 1 of the returned value is used as the setting; any mode other than OFF or ALT,
        ' an empty one included, takes the STD path.
        ReportMode = CE_SYSTEM_CONFIG_ReadOne(LabelKey() & "_MODE")(1)
        If ReportMode = "OFF" Then
            Sound_Error()
            ErrorMsgBox("Printing of this label is switched off in Setup.", Me.Text)
            Exit Sub
        End If
        If ReportMode = "ALT" Then
            ' The ALT name has no default, so an empty one reaches the check below and stops the
            ' print.
            ReportName = CE_SYSTEM_CONFIG_ReadOne(LabelKey() & "_ALT")(1)
        Else
            ReportName = CE_SYSTEM_CONFIG_ReadOne(LabelKey() & "_STD")(1)
            ' The standard reports Setup's Reports tab fills in when none is kept.
            If ReportName = "" Then
                If rbItem.Checked Then
                    ReportName = "SYSRPT - RF ITEM LABEL"
                ElseIf rbPallet.Checked Then
                    ReportName = "SYSRPT - RF SERIALISED PALLET LABEL"
                Else
                    ReportName = "SYSRPT - RF LOCATION LABEL"
                End If
            End If
        End If
        ' Only the ALT path can arrive here with an empty name, since the STD path always falls
        ' back to a default.
        If ReportName = "" Then
            Sound_Error()
            ErrorMsgBox("No report is set up for this label.", Me.Text)
            Exit Sub
        End If

        ' A location label passes the user's warehouse where the other labels pass the client;
        ' ReportMode is passed on as well.
        If rbLocation.Checked Then
            ReturnValue = SP_RF_PRINT_QUEUE(Copies, ReportName, g_UserProfile.Warehouse, txtLabelNo.Text, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, ReportMode)
        Else
            ReturnValue = SP_RF_PRINT_QUEUE(Copies, ReportName, txtClient.Text, txtLabelNo.Text, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, ReportMode)
        End If
        ' Only codes below -1 count as failures, so -1, 0 and positive codes all give the queued
        ' message.
        If ReturnValue < -1 Then
            Sound_Error()
            txtStatusMessage.Text = "Error : " & ReturnValue.ToString
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbNewLine & vbNewLine & "Label not queued for printing.", Me.Text)
            Exit Sub
        End If
        Sound_Beep()
        ' For example 2 copies of an item label for item X reads "2 x SYSRPT - RF ITEM LABEL",
        ' then "X queued for printing." on the next line.
        txtStatusMessage.Text = Copies.ToString & " x " & ReportName & vbNewLine & txtLabelNo.Text & " queued for printing."
        ' The client, copies and label type stay set, so the next label of the same kind needs
        ' only its number.
        txtLabelNo.Text = ""
        SetFocusTextbox(txtLabelNo, False)
    End Sub

    Private Sub ClearAll()
        txtLabelNo.Text = ""
        ' Copies go back to 1, while the client and the label type are kept.
        txtCopies.Text = "1"
        txtStatusMessage.Text = ""
        SetFocusTextbox(txtLabelNo, False)
    End Sub

#Region "Control Events"

    Private Sub rbLabel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLocation.CheckedChanged, rbItem.CheckedChanged, rbPallet.CheckedChanged
        ' Each switch fires CheckedChanged on the button losing the check and on the one gaining
        ' it; testing Checked runs ShowLabelType once per switch.
        If CType(sender, RadioButton).Checked Then
            ShowLabelType()
        End If
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        ' txtLabelNo is handed over as the field that follows the client.
        g_frmPopup.PopupClient(Me, txtClient, txtLabelNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        BoldOff(txtClient)
        If e.KeyCode = Keys.Enter Then
            ' The scanned text is processed before the shared client handler reads it.
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtLabelNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtLabelNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLabelNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtLabelNo)
            ' Enter on the label number moves on to copies; printing starts from there or from the
            ' print controls.
            SetFocusTextbox(txtCopies, False)
        End If
    End Sub

    Private Sub txtCopies_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCopies.KeyUp
        If e.KeyCode = Keys.Enter Then
            PrintLabel()
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintLabel()
    End Sub

    ''' <summary>
    ''' MenuItem1 and PanelA clear the screen, and MenuItem2, PanelB, btnPrint and Enter in
    ''' txtCopies all print.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearAll()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        PrintLabel()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        PrintLabel()
    End Sub

#End Region

End Class
