' A test form for the handheld control library. Load wires the date box's error events to one
' handler, copies the device escape-code setting to the upper-case boxes and seeds
' m_ClientInfo.Client from txt_Client. Buttons show the parsed date, open the select-by-location
' form and inspect or change the form's auto-scale mode. Quantity and item entry are checked on
' Enter against the client's data identifier settings in m_ClientInfo. Focus then moves from
' txt_Qty to txt_ItemNo to TextBox1.
Imports WMS_RF3_ControlLibrary

Partial Public Class frmTest

    ''' <summary>
    ''' Created on the first Button2 click and reused after that, so the same instance gets its
    ''' settings assigned again on each click.
    ''' </summary>
    Private m_frmSelectByLocation As frmSelectByLocation = Nothing
    Private m_ReceiptASN As clsReceiptASN = New clsReceiptASN("", "")
    Private m_ClientInfo As New clsClientInfo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Conversion and configuration errors share one handler, which reads the error code and
        ' message back from the sending DateTextBox.
        AddHandler txt_DateTextBox.DateConversionError, AddressOf DateTextBoxErrorHandler
        AddHandler txt_DateTextBox.DateConfigError, AddressOf DateTextBoxErrorHandler

        UpperCaseTextBox1.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        UpperCaseComboBox1.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        UpperCaseComboBox2.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        ' The client is set here and again only when Enter is pressed in txt_Client, so an edit
        ' without Enter leaves the quantity and item checks using the earlier client.
        m_ClientInfo.Client = txt_Client.Text

        modUI.InitFormSize(Me)
        modUI.InitMainMenu1(mainMenu1, PanelA, PanelB)
    End Sub

    Private Sub DateTextBoxErrorHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Sound_Error()
        ' The cast relies on sender being a DateTextBox, which holds for the two events wired in
        ' Load.
        ErrorMsgBox(CType(sender, DateTextBox).ErrorCode & " - " & CType(sender, DateTextBox).ErrorMsg, Me.Text)
    End Sub

    Private Sub btnH_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnH_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txt_DateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox1.Text = ""
        ' Shows the box's parsed DateValue rather than the text as typed.
        TextBox1.Text = txt_DateTextBox.DateValue.ToString
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The popup is built lazily, so repeated clicks do not create a new form each time.
        If m_frmSelectByLocation Is Nothing Then
            m_frmSelectByLocation = New frmSelectByLocation
        End If

        With m_frmSelectByLocation
            ' The radio button picks the bin type, while client and carton method are fixed test
            ' values.
            If rbPallet.Checked Then
                .BinType = frmSelectByLocation.BinTypeEnum.PALLET
            Else
                .BinType = frmSelectByLocation.BinTypeEnum.CARTON
            End If
            .Client = "DEMO-CLT"
            .CartonMethod = "PL"
            .CallingForm = Me
            ' The result control is passed so the popup knows where focus should return when it is
            ' done.
            .CallingFormFocusControl = txtResult
            .ShowForm()
        End With

    End Sub

    Private Sub UpperCaseTextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ProcessText2(Me.UpperCaseTextBox1)
        End If
    End Sub

    Private Sub UpperCaseTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UpperCaseComboBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ProcessText2(Me.UpperCaseComboBox1)
        End If
    End Sub

    Private Sub UpperCaseComboBox2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ProcessText2(Me.UpperCaseComboBox2)
        End If
    End Sub

    Private Sub btnGetAutoScaleMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetAutoScaleMode.Click
        Me.lblAutoScaleMode.Text = Me.AutoScaleMode.ToString
    End Sub

    Private Sub btnAutoScaleSetNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoScaleSetNone.Click
        ' The label is cleared so it does not show a stale mode until the Get button is pressed
        ' again.
        Me.AutoScaleMode = AutoScaleMode.None
        Me.lblAutoScaleMode.Text = ""
    End Sub

    Private Sub btnAutoScaleSetDPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoScaleSetDPI.Click
        Me.AutoScaleMode = AutoScaleMode.Dpi
        Me.lblAutoScaleMode.Text = ""
    End Sub

    Private Sub btnPerformAutoScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPerformAutoScale.Click
        ' Applies scaling under whatever mode was last set by the buttons above.
        Me.PerformAutoScale()
    End Sub

    Private Sub txt_Qty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Qty.KeyUp
        Dim li_ret As Integer = 0
        Dim ls_ErrorMsg As String = ""

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txt_Qty)
            ' The entry is captured before the DI call because that call receives the box and may
            ' change its text, and the error message should show what the user entered.
            ls_ErrorMsg = txt_Qty.Text

            li_ret = DI_ProcessQtyText(txt_Qty, m_ClientInfo.DataIdentifier.DI_Qty, m_ClientInfo.DIEnabledFlag, _
                                  m_ClientInfo.CustomisationCode)
            If li_ret <> 0 Then
                Sound_Error()
                ' A return of -1 means the data identifier prefix was missing, and any other
                ' nonzero value means the number was invalid. Only the invalid-number case clears
                ' the box.
                If li_ret = -1 Then
                    ErrorMsgBox("""" & ls_ErrorMsg & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_Qty & """!", Me.Text)
                Else
                    ErrorMsgBox("""" & ls_ErrorMsg & """ does not contain a valid numeric value!", Me.Text)
                    txt_Qty.Text = ""
                End If
                SetFocusTextbox(txt_Qty, False)
                Exit Sub
            End If

            ' A zero return with an empty box keeps focus here instead of moving on.
            If txt_Qty.Text = "" Then Exit Sub

            SetFocusTextbox(txt_ItemNo, False)
        End If

    End Sub

    Private Sub txt_ItemNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_ItemNo.KeyUp
        Dim li_ret As Integer = 0
        Dim ls_ErrorMsg As String = ""

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txt_ItemNo)
            ls_ErrorMsg = txt_ItemNo.Text
            ' The client code is passed as well, unlike the quantity check, so the product check
            ' can depend on the current client.
            li_ret = DI_ProcessProductText(txt_ItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, _
                                        m_ClientInfo.CustomisationCode, m_ClientInfo.Client)

            If li_ret <> 0 Then
                Sound_Error()
                If li_ret = -1 Then
                    ErrorMsgBox("""" & ls_ErrorMsg & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
                Else
                    ' Unlike the quantity path, the bad entry is left in the box for correction.
                    ErrorMsgBox("""" & ls_ErrorMsg & """ does not contain a valid Product Item Number!", Me.Text)
                End If
                SetFocusTextbox(txt_ItemNo, False)
                Exit Sub
            End If
            ' An empty box after a zero return stops the focus from moving on.
            If txt_ItemNo.Text = "" Then Exit Sub

            SetFocusTextbox(TextBox1, False)
        End If
    End Sub

    Private Sub txt_Client_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Client.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Updates the client used by later quantity and item checks.
            m_ClientInfo.Client = txt_Client.Text
        End If
    End Sub
End Class
