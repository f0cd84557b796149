Imports WMS_RF3_ControlLibrary

''' <summary>
''' Moves one serial number onto another pallet, which gives the warehouse and location it goes to
''' (procedure rf3a_relocate_relocate_serial).
''' </summary>
Public Class frmRelocateSerialRALVIMEX_WELTAVEX

    ''' <summary>
    ''' Set by btnClient_Click and consumed by the Activated handler when the client popup returns.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    Private m_ClientInfo As New clsClientInfo
    ''' <summary>
    ''' The client and serial keys are set on this object before SerialExists is read. Afterwards it
    ''' supplies the serial's item, location and pallet.
    ''' </summary>
    Private m_SerialInfo As New clsSerialInfo
    ''' <summary>
    ''' Filled by the destination pallet lookup and passed to the relocation. It is cleared together
    ''' with the location so that a warehouse from an older pallet is never sent.
    ''' </summary>
    Private m_DestWarehouse As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    Private Sub frmRelocateSerialRALVIMEX_WELTAVEX_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This form has only the client popup, so only that button name is handled.
        If m_LastActiveControlName = "btnClient" Then
            m_LastActiveControlName = ""
            Process_frm_Activated_btnClient(txtClient, txtSerialNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub frmRelocateSerialRALVIMEX_WELTAVEX_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmRelocateSerialRALVIMEX_WELTAVEX_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmRelocateSerialRALVIMEX_WELTAVEX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtSerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtDestPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtDestLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        If txtClient.Text <> "" Then
            SetFocusTextbox(txtSerialNo, False)
        Else
            SetFocusTextbox(txtClient, False)
        End If
        ML_InitCaptions(Me)
    End Sub

#End Region

    Private Sub GetSerialInfo()
        ' The item, location and pallet are cleared first, so a blank or unknown serial leaves
        ' nothing stale on screen.
        txtItemNo.Text = ""
        txtCurrentLocation.Text = ""
        txtCurrentPalletNo.Text = ""
        If txtSerialNo.Text = "" Then
            Exit Sub
        End If
        m_SerialInfo.Client = txtClient.Text
        ' The item is blanked so the lookup uses client and serial alone. After a match, the
        ' serial's own item number is read back into txtItemNo.
        m_SerialInfo.ItemNo = ""
        m_SerialInfo.SerialNo = txtSerialNo.Text
        If Not m_SerialInfo.SerialExists Then
            Sound_Error()
            ErrorMsgBox("Serial " & txtSerialNo.Text & " does not exist!", Me.Text)
            txtSerialNo.Text = ""
            SetFocusTextbox(txtSerialNo, False)
            Exit Sub
        End If
        txtItemNo.Text = m_SerialInfo.ItemNo
        txtCurrentLocation.Text = m_SerialInfo.Location
        txtCurrentPalletNo.Text = m_SerialInfo.PalletNo
        SetFocusTextbox(txtDestPalletNo, False)
    End Sub

    Private Sub GetDestPalletLocation()
        Dim Location As String = ""

        m_DestWarehouse = ""
        txtDestLocation.Text = ""
        If txtDestPalletNo.Text = "" Then
            Exit Sub
        End If
        ' The warehouse is written straight into m_DestWarehouse. If the lookup fails it may still
        ' hold whatever the call returned, but RelocateSerial refuses to run while the location is
        ' empty.
        SP_RF3_QUERY_PALLET_LOCATION(txtClient.Text, txtDestPalletNo.Text, m_DestWarehouse, Location)
        If Location = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtDestPalletNo.Text & " does not exist!", Me.Text)
            txtDestPalletNo.Text = ""
            SetFocusTextbox(txtDestPalletNo, False)
            Exit Sub
        End If
        txtDestLocation.Text = Location
    End Sub

    Private Sub RelocateSerial()
        Dim ErrorMsg As String = ""
        Dim ReturnValue As Integer

        If txtSerialNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Serial No must be specified.", Me.Text)
            SetFocusTextbox(txtSerialNo, False)
            Exit Sub
        End If
        ' Both values are needed, and the location is filled only by a successful pallet lookup.
        ' For example, a pallet number typed without pressing Enter leaves the location empty and
        ' stops here.
        If txtDestPalletNo.Text = "" Or txtDestLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Destination pallet must be specified.", Me.Text)
            SetFocusTextbox(txtDestPalletNo, False)
            Exit Sub
        End If

        ' The argument order here is warehouse, location, then pallet, which differs from the
        ' carton relocation call. Keep it in step with the procedure's parameters.
        ReturnValue = SP_RF3A_RELOCATE_RELOCATE_SERIAL(txtClient.Text, txtSerialNo.Text, m_DestWarehouse, txtDestLocation.Text, txtDestPalletNo.Text, ErrorMsg)
        ' Only a negative return is a failure; zero or a positive value counts as success.
        If ReturnValue < 0 Then
            Sound_Error()
            txtStatusMessage.Text = "Error : " & ReturnValue.ToString & vbNewLine & ErrorMsg
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbNewLine & vbNewLine & ErrorMsg, Me.Text)
            SetFocusTextbox(txtSerialNo, False)
            Exit Sub
        End If

        Sound_Beep()
        txtStatusMessage.Text = "Serial " & txtSerialNo.Text & " moved to pallet " & txtDestPalletNo.Text & "."
        ' The destination pallet, location and warehouse are kept, so several serials can be moved
        ' onto the same pallet in a row.
        txtSerialNo.Text = ""
        txtItemNo.Text = ""
        txtCurrentLocation.Text = ""
        txtCurrentPalletNo.Text = ""
        SetFocusTextbox(txtSerialNo, False)
    End Sub

    ''' <summary>
    ''' The client and m_SerialInfo are kept; clearing m_DestWarehouse with the location keeps the
    ''' two in step.
    ''' </summary>
    Private Sub ClearAll()
        txtSerialNo.Text = ""
        txtItemNo.Text = ""
        txtCurrentLocation.Text = ""
        txtCurrentPalletNo.Text = ""
        txtDestPalletNo.Text = ""
        txtDestLocation.Text = ""
        txtStatusMessage.Text = ""
        m_DestWarehouse = ""
        SetFocusTextbox(txtSerialNo, False)
    End Sub

#Region "Control Events"

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtSerialNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        BoldOff(txtClient)
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtSerialNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtSerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSerialNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtSerialNo)
            GetSerialInfo()
        End If
    End Sub

    ''' <summary>
    ''' The serial moves as soon as the pallet lookup finds a location. A failed or blank lookup
    ''' leaves the location empty and nothing runs.
    ''' </summary>
    Private Sub txtDestPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDestPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtDestPalletNo)
            GetDestPalletLocation()
            If txtDestLocation.Text <> "" Then
                RelocateSerial()
            End If
        End If
    End Sub

    Private Sub btnRelocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelocate.Click
        RelocateSerial()
    End Sub

    ''' <summary>
    ''' MenuItem1 and PanelA clear the screen, while MenuItem2 and PanelB relocate the serial.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearAll()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        RelocateSerial()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        RelocateSerial()
    End Sub

#End Region

End Class
