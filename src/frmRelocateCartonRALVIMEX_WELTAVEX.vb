Imports WMS_RF3_ControlLibrary

''' <summary>
''' Moves one carton onto another pallet, an existing one or a new one created in a given location,
''' optionally changing its grade (procedure rf3a_relocate_relocate_carton).
''' </summary>
Public Class frmRelocateCartonRALVIMEX_WELTAVEX

    ''' <summary>
    ''' Holds the name of the button that last opened a popup, so that the Activated handler knows
    ''' which result to collect when the form comes back to the front.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    ''' <summary>
    ''' Shared by the load-time client check, the Enter handler on txtClient and the return from the
    ''' client popup, so all three work on the same client state.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo
    ' True when the destination pallet number was made by New and the pallet is still to be created.
    Private m_CreateDestPallet As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    ''' <summary>
    ''' Activated also fires for reasons other than a popup closing. The button name saved in a
    ''' click handler is what decides whether there is a popup result to collect.
    ''' </summary>
    Private Sub frmRelocateCartonRALVIMEX_WELTAVEX_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Select Case m_LastActiveControlName
            Case "btnClient"
                m_LastActiveControlName = ""
                Process_frm_Activated_btnClient(txtClient, txtCartonNo, m_ClientInfo, Me)
            Case "btnGrade"
                m_LastActiveControlName = ""
                ' The grade is copied only when the popup reports a selection, so cancelling the
                ' popup leaves the typed grade as it was.
                If g_frmPopup.IsSelected Then
                    txtGrade.Text = g_frmPopup.SelectedResult
                End If
                g_FocusControl = txtGrade
        End Select
        ' Cleared on every activation so that a later activation with no popup open does not act
        ' on an old name.
        m_LastActiveControlName = ""
    End Sub

    Private Sub frmRelocateCartonRALVIMEX_WELTAVEX_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmRelocateCartonRALVIMEX_WELTAVEX_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmRelocateCartonRALVIMEX_WELTAVEX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtCartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtDestPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtDestLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtGrade.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        ' Checked is set and then EnableDisableGradeChange is called directly, because setting
        ' Checked to the value it already has does not raise CheckStateChanged.
        chkGrade.Checked = False
        EnableDisableGradeChange()
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        ' If the client check filled in a client, scanning starts at the carton; otherwise the
        ' operator must enter a client first.
        If txtClient.Text <> "" Then
            SetFocusTextbox(txtCartonNo, False)
        Else
            SetFocusTextbox(txtClient, False)
        End If
        ML_InitCaptions(Me)
    End Sub

#End Region

    ''' <summary>
    ''' The grade text is not cleared here. RelocateCarton reads txtGrade only while chkGrade is
    ''' checked, so text left behind in a disabled box is ignored.
    ''' </summary>
    Private Sub EnableDisableGradeChange()
        btnGrade.Enabled = chkGrade.Checked
        txtGrade.ReadOnly = Not chkGrade.Checked
        txtGrade.Enabled = chkGrade.Checked
    End Sub

    Private Sub GetCartonLocation()
        Dim Warehouse As String = ""
        Dim Location As String = ""
        Dim PalletNo As String = ""

        ' The current location and pallet are cleared first, so a blank scan or an unknown carton
        ' leaves no values from the previous carton on screen.
        txtCurrentLocation.Text = ""
        txtCurrentPalletNo.Text = ""
        If txtCartonNo.Text = "" Then
            Exit Sub
        End If
        SP_RF3_QUERY_CARTON_LOCATION(txtClient.Text, txtCartonNo.Text, Warehouse, Location, PalletNo)
        ' An empty Location from the query is treated as "carton not found". The carton box is
        ' then cleared so the operator can scan again.
        If Location = "" Then
            Sound_Error()
            ErrorMsgBox("Carton " & txtCartonNo.Text & " does not exist!", Me.Text)
            txtCartonNo.Text = ""
            SetFocusTextbox(txtCartonNo, False)
            Exit Sub
        End If
        txtCurrentLocation.Text = Location
        txtCurrentPalletNo.Text = PalletNo
        SetFocusTextbox(txtDestPalletNo, False)
    End Sub

    Private Sub GetDestPalletLocation()
        Dim Warehouse As String = ""
        Dim Location As String = ""

        ' Each lookup resets the New flag. Entering or scanning an existing pallet after pressing
        ' New therefore switches back to relocating onto an existing pallet.
        m_CreateDestPallet = False
        ' The location is cleared before the lookup because txtDestPalletNo_KeyUp treats an empty
        ' location as the signal not to relocate.
        txtDestLocation.Text = ""
        If txtDestPalletNo.Text = "" Then
            Exit Sub
        End If
        SP_RF3_QUERY_PALLET_LOCATION(txtClient.Text, txtDestPalletNo.Text, Warehouse, Location)
        If Location = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtDestPalletNo.Text & " does not exist!", Me.Text)
            txtDestPalletNo.Text = ""
            SetFocusTextbox(txtDestPalletNo, False)
            Exit Sub
        End If
        txtDestLocation.Text = Location
    End Sub

    Private Sub NewDestPallet()
        Dim PalletNo As String = ""

        If txtClient.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtClient, False)
            Exit Sub
        End If
        PalletNo = SP_RF3_GET_NEW_PALLET_NO(txtClient.Text)
        ' An empty number means the procedure gave no pallet. The flag and the pallet box keep
        ' their earlier values.
        If PalletNo = "" Then
            Sound_Error()
            ErrorMsgBox("Cannot get a new pallet no.", Me.Text)
            Exit Sub
        End If
        txtDestPalletNo.Text = PalletNo
        m_CreateDestPallet = True
        ' A new pallet is created in the location given here.
        txtDestLocation.Text = txtCurrentLocation.Text
        ' Focus moves to the location box so the operator can accept or change the proposed
        ' location. Pressing Enter there starts the relocation.
        SetFocusTextbox(txtDestLocation, False)
    End Sub

    ''' <summary>
    ''' The checks run in screen order: carton, pallet, new-pallet location, then grade. The first
    ''' failure sounds an error, shows a message, focuses its field and stops, so the procedure is
    ''' called only once all checks pass.
    ''' </summary>
    Private Sub RelocateCarton()
        Dim ErrorMsg As String = ""
        Dim ReturnValue As Integer
        Dim Grade As String = ""

        If txtCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtCartonNo, False)
            Exit Sub
        End If
        If txtDestPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Destination pallet must be specified.", Me.Text)
            SetFocusTextbox(txtDestPalletNo, False)
            Exit Sub
        End If
        ' The location is required only for a new pallet. For an existing pallet, the location
        ' found by the lookup is passed without a check.
        If m_CreateDestPallet And txtDestLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location of the new pallet must be specified.", Me.Text)
            SetFocusTextbox(txtDestLocation, False)
            Exit Sub
        End If
        If chkGrade.Checked Then
            ' A grade is valid only if it is a key in clsGradeList.GradeList. When the box is
            ' unchecked, Grade stays empty and that empty value is what is passed.
            If txtGrade.Text = "" Or Not clsGradeList.GradeList.ContainsKey(txtGrade.Text) Then
                Sound_Error()
                ErrorMsgBox(txtGrade.Text & " is an invalid grade.", Me.Text)
                SetFocusTextbox(txtGrade, False)
                Exit Sub
            End If
            Grade = txtGrade.Text
        End If

        ReturnValue = SP_RF3A_RELOCATE_RELOCATE_CARTON(txtClient.Text, txtCartonNo.Text, txtDestPalletNo.Text, m_CreateDestPallet, txtDestLocation.Text, Grade, ErrorMsg)
        ' Only a negative return counts as a failure; zero or any positive value is treated as
        ' success. For example, -3 shows "Error : -3" followed by ErrorMsg.
        If ReturnValue < 0 Then
            Sound_Error()
            txtStatusMessage.Text = "Error : " & ReturnValue.ToString & vbNewLine & ErrorMsg
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbNewLine & vbNewLine & ErrorMsg, Me.Text)
            ' On failure every field is kept, so the operator can correct one value and retry from
            ' the carton box.
            SetFocusTextbox(txtCartonNo, False)
            Exit Sub
        End If

        Sound_Beep()
        txtStatusMessage.Text = "Carton " & txtCartonNo.Text & " moved to pallet " & txtDestPalletNo.Text & "."
        ' The pallet now exists: more cartons go onto it.
        m_CreateDestPallet = False
        ' The destination pallet and location are kept, so several cartons can go onto the same
        ' pallet one scan after another.
        txtCartonNo.Text = ""
        txtCurrentLocation.Text = ""
        txtCurrentPalletNo.Text = ""
        SetFocusTextbox(txtCartonNo, False)
    End Sub

    ''' <summary>
    ''' The client and its info are kept. Unchecking chkGrade raises CheckStateChanged when the box
    ''' was checked, which disables the grade controls again.
    ''' </summary>
    Private Sub ClearAll()
        txtCartonNo.Text = ""
        txtCurrentLocation.Text = ""
        txtCurrentPalletNo.Text = ""
        txtDestPalletNo.Text = ""
        txtDestLocation.Text = ""
        txtStatusMessage.Text = ""
        m_CreateDestPallet = False
        chkGrade.Checked = False
        txtGrade.Text = ""
        SetFocusTextbox(txtCartonNo, False)
    End Sub

#Region "Control Events"

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        ' Saved for the Activated handler, which collects the client choice when the popup closes.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtCartonNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        BoldOff(txtClient)
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtCartonNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtCartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCartonNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtCartonNo)
            GetCartonLocation()
        End If
    End Sub

    ''' <summary>
    ''' Enter here always resets the New flag through the lookup, so a number made by New must be
    ''' confirmed in txtDestLocation, not here. A relocation runs only when the lookup found a
    ''' location.
    ''' </summary>
    Private Sub txtDestPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDestPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtDestPalletNo)
            GetDestPalletLocation()
            If txtDestLocation.Text <> "" Then
                RelocateCarton()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the only Enter path that relocates while the New flag is set. The location typed
    ''' here becomes the location of the new pallet.
    ''' </summary>
    Private Sub txtDestLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDestLocation.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtDestLocation)
            RelocateCarton()
        End If
    End Sub

    Private Sub btnNewPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewPallet.Click
        NewDestPallet()
    End Sub

    Private Sub chkGrade_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGrade.CheckStateChanged
        EnableDisableGradeChange()
    End Sub

    Private Sub btnGrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrade.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupGrade(Me, txtGrade)
    End Sub

    Private Sub btnRelocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelocate.Click
        RelocateCarton()
    End Sub

    ''' <summary>
    ''' The menu items and panels are shortcuts. MenuItem1 and PanelA clear the screen, while
    ''' MenuItem2 and PanelB relocate the carton.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearAll()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        RelocateCarton()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        RelocateCarton()
    End Sub

#End Region

End Class
