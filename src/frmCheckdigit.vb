Imports WMS_RF3_ControlLibrary

''' <summary>
''' Checks the check digit of a serial or item number the way the client's scans are checked
''' (clsCheckdigit with the client's check-digit type and flags) and shows the number without it.
''' </summary>
Public Class frmCheckdigit

    ''' <summary>
    ''' Holds the name of the button that opened a popup, so Activated knows to take the popup's
    ''' result; it is cleared once used.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    ''' <summary>
    ''' Filled for the client in txtClient by the shared client-validation helpers; its check-digit
    ''' type and flags drive every verification here.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    Private Sub frmCheckdigit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated also fires on other returns to the form, so the client is only reprocessed
        ' after btnClient opened the popup.
        If m_LastActiveControlName = "btnClient" Then
            m_LastActiveControlName = ""
            Process_frm_Activated_btnClient(txtClient, txtNumber, m_ClientInfo, Me)
            ' The type and flag line is redrawn because the client may have changed.
            ShowCheckdigitType()
        End If
    End Sub

    Private Sub frmCheckdigit_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmCheckdigit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmCheckdigit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtNumber.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        ShowCheckdigitType()
        ' Focus skips to the number when load-time validation left a client in place.
        If txtClient.Text <> "" Then
            SetFocusTextbox(txtNumber, False)
        Else
            SetFocusTextbox(txtClient, False)
        End If
        ML_InitCaptions(Me)
    End Sub

#End Region

    ''' <summary>
    ''' The client's flag for the number chosen: "Y" check digit last, "T" check digit first.
    ''' </summary>
    Private Function CheckdigitFlag() As String
        ' The Item radio picks the product flag; any other state uses the serial flag.
        If rbItem.Checked Then
            Return m_ClientInfo.ProductCheckdigitFlag
        Else
            Return m_ClientInfo.SerialCheckdigitFlag
        End If
    End Function

    Private Sub ShowCheckdigitType()
        ' With no client the label is blanked rather than showing the last client's flags.
        If txtClient.Text = "" Then
            lblType.Text = ""
        Else
            ' The type shown is the serial check-digit type in both modes, the same type
            ' VerifyNumber passes.
            lblType.Text = "Type " & m_ClientInfo.SerialCheckdigitType & ", flag " & CheckdigitFlag()
        End If
    End Sub

    Private Sub VerifyNumber()
        Dim Number As String = txtNumber.Text

        ' Earlier results are wiped first so an empty-number error leaves nothing stale on screen.
        txtResultNo.Text = ""
        lblResult.Text = ""
        If txtNumber.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Number must be specified.", Me.Text)
            SetFocusTextbox(txtNumber, False)
            Exit Sub
        End If
        ' The third argument is True only for flag "T" (check digit first); "Y" or any other flag
        ' passes False, so flag "Y" checks the digit as the last one.
        If clsCheckdigit.VerifyCheckdigit(Number, m_ClientInfo.SerialCheckdigitType, IIf(CheckdigitFlag() = "T", True, False)) Then
            Sound_Beep()
            txtResultNo.Text = Number
            lblResult.Text = "Checkdigit OK."
        Else
            Sound_Error()
            lblResult.Text = txtNumber.Text & " Checkdigit Error!"
        End If
        ' A flag other than "Y" or "T", such as "N" or empty, is still verified with False as the
        ' third argument, and the note says the client's scans are not checked.
        If CheckdigitFlag() <> "Y" And CheckdigitFlag() <> "T" Then
            lblResult.Text = lblResult.Text & vbNewLine & "The client's scans are not checked."
        End If
        ' Selecting the text lets the next scan replace it.
        txtNumber.SelectAll()
        txtNumber.Focus()
    End Sub

    Private Sub ClearAll()
        txtNumber.Text = ""
        txtResultNo.Text = ""
        lblResult.Text = ""
        SetFocusTextbox(txtNumber, False)
    End Sub

#Region "Control Events"

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        ' The button's Name is stored for Activated, which runs when the form is shown again after
        ' the popup.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtNumber, g_UserProfile.UserID, "")
    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        BoldOff(txtClient)
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtNumber, m_ClientInfo, Me)
            ' Runs after the client is processed so the label reflects the client just entered.
            ShowCheckdigitType()
        End If
    End Sub

    ''' <summary>
    ''' One handler for both radio buttons, since either changing switches which flag applies.
    ''' </summary>
    Private Sub rbNumber_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSerial.CheckedChanged, rbItem.CheckedChanged
        ShowCheckdigitType()
    End Sub

    Private Sub txtNumber_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumber.KeyUp
        If e.KeyCode = Keys.Enter Then
            VerifyNumber()
        End If
    End Sub

    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        VerifyNumber()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearAll()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        VerifyNumber()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        VerifyNumber()
    End Sub

#End Region

End Class
