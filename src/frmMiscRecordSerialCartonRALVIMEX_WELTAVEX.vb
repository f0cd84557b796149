Imports WMS_RF3_ControlLibrary

''' <summary>
''' Takes a carton of an ASN and its serial numbers: the carton and each serial are looked up on the
''' ASN (rf3_query_product_serial_asn, rf3_query_carton SERIAL_ASN_COUNT); each serial must be one
''' the ASN lists for the carton, and Done wants them all. Done leaves the item and carton in
''' ce_user_config under frmMiscRecordSerialCarton_ITEM_NO and _CARTON_NO, from where the receiving
''' screens receive the carton when they come back.
''' </summary>
Public Class frmMiscRecordSerialCartonRALVIMEX_WELTAVEX

    ''' <summary>
    ''' Set to "btnClient" by btnClient_Click so the Activated after the client popup takes up the
    ''' chosen client, then reset so later activations do nothing.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    Private m_ClientInfo As New clsClientInfo
    ''' <summary>
    ''' Serials the ASN expects in the carton, set by LookupCarton; Done needs at least this many
    ''' scanned, so a count of 0 lets a found carton finish with no serials.
    ''' </summary>
    Private m_SerialASNCount As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    Private Sub frmMiscRecordSerialCartonRALVIMEX_WELTAVEX_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_LastActiveControlName = "btnClient" Then
            m_LastActiveControlName = ""
            Process_frm_Activated_btnClient(txtClient, txtCartonNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub frmMiscRecordSerialCartonRALVIMEX_WELTAVEX_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmMiscRecordSerialCartonRALVIMEX_WELTAVEX_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmMiscRecordSerialCartonRALVIMEX_WELTAVEX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtCartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtSerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        ' AddSerial finds duplicates by reading subitem 1, so the serial must stay the second
        ' column.
        With lvwSerials.Columns
            .Clear()
            .Add(LV_GridColumnHeader("#", -1, ""))
            .Add(LV_GridColumnHeader("Serial No", -1, ""))
        End With
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        ' The focus skips to the carton when validation left a client in the box.
        If txtClient.Text <> "" Then
            SetFocusTextbox(txtCartonNo, False)
        Else
            SetFocusTextbox(txtClient, False)
        End If
        ML_InitCaptions(Me)
    End Sub

#End Region

    Private Sub GetCartonItem()
        ' Item, list and count are cleared before any lookup, so any Enter on the carton field, an
        ' empty one too, discards the serials scanned so far.
        txtItemNo.Text = ""
        lvwSerials.Items.Clear()
        m_SerialASNCount = 0
        lblCount.Text = ""
        If txtCartonNo.Text = "" Then
            Exit Sub
        End If
        ' LookupCarton sets m_SerialASNCount through its ByRef argument even when no item comes
        ' back, which is why the failure path below resets it.
        txtItemNo.Text = LookupCarton(m_SerialASNCount)
        If txtItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton " & txtCartonNo.Text & NotFoundText(False), Me.Text)
            txtCartonNo.Text = ""
            m_SerialASNCount = 0
            SetFocusTextbox(txtCartonNo, False)
            Exit Sub
        End If
        ' For example a carton expecting 5 serials shows "0 of 5 serials".
        ShowCount()
        SetFocusTextbox(txtSerialNo, False)
    End Sub

    Private Sub AddSerial()
        Dim ItemNo As String = ""
        Dim li As ListViewItem

        ' An empty scan is ignored without a message.
        If txtSerialNo.Text = "" Then
            Exit Sub
        End If
        ' A carton typed but never looked up has an empty item; a found serial always has an item,
        ' so that case fails the item comparison below.
        If txtCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtCartonNo, False)
            Exit Sub
        End If
        ' Duplicates are matched on the exact serial text against every row scanned for this
        ' carton.
        For Each li In lvwSerials.Items
            If li.SubItems(1).Text = txtSerialNo.Text Then
                Sound_Error()
                ErrorMsgBox("Serial " & txtSerialNo.Text & " is already scanned.", Me.Text)
                SetFocusTextbox(txtSerialNo, False)
                Exit Sub
            End If
        Next
        ' The checks go from broad to narrow: on any ASN, the carton's item, then the carton's own
        ' ASN, and each is its own query, so the first failing one picks the message.
        ItemNo = LookupSerial(txtSerialNo.Text)
        If ItemNo = "" Then
            Sound_Error()
            ErrorMsgBox("Serial " & txtSerialNo.Text & NotFoundText(True), Me.Text)
            SetFocusTextbox(txtSerialNo, False)
            Exit Sub
        End If
        If ItemNo <> txtItemNo.Text Then
            Sound_Error()
            ErrorMsgBox("Serial " & txtSerialNo.Text & " is for item " & ItemNo & ", not " & txtItemNo.Text & ".", Me.Text)
            SetFocusTextbox(txtSerialNo, False)
            Exit Sub
        End If
        ' Only whether an item comes back is tested; the item itself was already checked above.
        If LookupSerialInCarton(txtSerialNo.Text) = "" Then
            Sound_Error()
            ErrorMsgBox("Serial " & txtSerialNo.Text & " is not on the ASN of carton " & txtCartonNo.Text & "!", Me.Text)
            SetFocusTextbox(txtSerialNo, False)
            Exit Sub
        End If

        ' Rows are never removed singly, so numbering by count plus one keeps them in sequence;
        ' the third serial gets "3".
        lvwSerials.Items.Add(New ListViewItem(New String() {CStr(lvwSerials.Items.Count + 1), txtSerialNo.Text}))
        Sound_Beep()
        ' Nothing caps the list at the expected count; Done tests only for too few.
        ShowCount()
        txtSerialNo.Text = ""
        SetFocusTextbox(txtSerialNo, False)
    End Sub

    Private Sub ShowCount()
        lblCount.Text = lvwSerials.Items.Count.ToString & " of " & m_SerialASNCount.ToString & " serials"
    End Sub

    Private Sub Done()
        If txtCartonNo.Text = "" Or txtItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtCartonNo, False)
            Exit Sub
        End If
        ' With 5 expected and 4 scanned the message reads "Serials missing: 4 of 5 serials scanned
        ' for carton", then the carton number.
        If lvwSerials.Items.Count < m_SerialASNCount Then
            Sound_Error()
            ErrorMsgBox("Serials missing: " & lblCount.Text & " scanned for carton " & txtCartonNo.Text & ".", Me.Text)
            SetFocusTextbox(txtSerialNo, False)
            Exit Sub
        End If
        ' HandOn reads the item and carton boxes, so it must run before ClearAll empties them.
        HandOn()
        ClearAll()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The item the carton is expected as on the receipt ASNs ("" if on none) and the number of serials
    ''' expected in it.
    ''' </summary>
    Protected Overridable Function LookupCarton(ByRef SerialCount As Integer) As String
        ' The count comes from its own query, and the item from the item query given the carton
        ' and an empty serial.
        SerialCount = SP_RF3_QUERY_CARTON_SERIAL_ASN_COUNT(txtClient.Text, txtCartonNo.Text)
        Return SP_RF3_QUERY_PRODUCT_SERIAL_ASN(txtClient.Text, "", txtCartonNo.Text)
    End Function

    ''' <summary>
    ''' The item the serial is expected as on the receipt ASNs ("" if on none).
    ''' </summary>
    Protected Overridable Function LookupSerial(ByVal SerialNo As String) As String
        ' The empty carton argument leaves the serial free to be on any ASN.
        Return SP_RF3_QUERY_PRODUCT_SERIAL_ASN(txtClient.Text, SerialNo, "")
    End Function

    ''' <summary>
    ''' The item the serial is expected as on the ASN of the carton scanned ("" if not).
    ''' </summary>
    Protected Overridable Function LookupSerialInCarton(ByVal SerialNo As String) As String
        Return SP_RF3_QUERY_PRODUCT_SERIAL_ASN(txtClient.Text, SerialNo, txtCartonNo.Text)
    End Function

    ''' <summary>
    ''' How the message for a carton or serial that the lookups did not find ends.
    ''' </summary>
    Protected Overridable Function NotFoundText(ByVal IsSerial As Boolean) As String
        ' IsSerial goes unused here, so carton and serial messages end alike unless an override
        ' tells them apart.
        Return " is not on any ASN!"
    End Function

    ''' <summary>
    ''' Leaves the item and carton for the receiving screens, which receive the carton when they come back.
    ''' </summary>
    Protected Overridable Sub HandOn()
        ' Both values are kept under the user ID, and each Done overwrites that user's previous
        ' carton.
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_ITEM_NO", txtItemNo.Text)
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_CARTON_NO", txtCartonNo.Text)
    End Sub

    Private Sub ClearAll()
        ' The client is kept so the next carton needs only its number.
        txtCartonNo.Text = ""
        txtItemNo.Text = ""
        txtSerialNo.Text = ""
        lvwSerials.Items.Clear()
        m_SerialASNCount = 0
        lblCount.Text = ""
        SetFocusTextbox(txtCartonNo, False)
    End Sub

#Region "Control Events"

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        ' txtCartonNo is handed over as the field that follows the client.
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
            ' Each Enter looks the carton up again, even the same number, and starts its serial
            ' list afresh.
            GetCartonItem()
        End If
    End Sub

    Private Sub txtSerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSerialNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtSerialNo)
            ' The scan is processed before AddSerial compares it with the list and the ASN.
            AddSerial()
        End If
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Done()
    End Sub

    ''' <summary>
    ''' MenuItem1 and PanelA clear the carton, while MenuItem2, PanelB and btnDone finish it.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearAll()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Done()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        Done()
    End Sub

#End Region

End Class
