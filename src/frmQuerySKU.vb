Imports WMS_RF3_ControlLibrary

''' <summary>
''' Looks up one SKU (barcode) of a client (clsSkuInfo: rf3_get_sku_info) and lists the item,
''' pack and units it stands for and its attributes.
''' </summary>
Public Class frmQuerySKU

    ''' <summary>
    ''' Holds the Name of the button that opened a popup. btnClient_Click sets it, and the Activated
    ''' handler empties it before applying the result, so the client from the popup is taken only
    ''' once.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    Private m_ClientInfo As New clsClientInfo
    Private m_SkuInfo As New clsSkuInfo

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    ''' <summary>
    ''' Activated also fires when the form becomes active for other reasons. Only the "btnClient"
    ''' value set by the click handler applies the popup's client, with txtSkuNo passed as the next
    ''' field.
    ''' </summary>
    Private Sub frmQuerySKU_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_LastActiveControlName = "btnClient" Then
            m_LastActiveControlName = ""
            Process_frm_Activated_btnClient(txtClient, txtSkuNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub frmQuerySKU_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' CloseForm is called only when MinimizeBox is False.
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmQuerySKU_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmQuerySKU_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtSkuNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        ' Column order matters: AddListviewDetail puts the attribute name in column 0 and its
        ' value in the first subitem, which falls under "Value".
        With lvwDetails.Columns
            .Clear()
            .Add(LV_GridColumnHeader("Attr", -1, ""))
            .Add(LV_GridColumnHeader("Value", -1, ""))
        End With
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        ' When the client validation has filled the client field, the cursor starts on the SKU so
        ' the user can scan straight away.
        If txtClient.Text <> "" Then
            SetFocusTextbox(txtSkuNo, False)
        Else
            SetFocusTextbox(txtClient, False)
        End If
        ML_InitCaptions(Me)
    End Sub

#End Region

    Private Sub GetSkuInfo()
        ' An empty SKU returns before the grid is cleared, so the previous result stays on screen.
        If txtSkuNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("SKU No must be specified!", Me.Text)
            SetFocusTextbox(txtSkuNo, False)
            Exit Sub
        End If
        ' The grid is cleared before the lookup, so a SKU that is not found leaves it empty
        ' instead of showing the last SKU's attributes.
        lvwDetails.Items.Clear()

        ShowWaitCursor()
        ' Client is assigned before SkuNo, and only these two assignments sit inside the wait
        ' cursor. RecordExists and the fields below are then read from m_SkuInfo.
        m_SkuInfo.Client = txtClient.Text
        m_SkuInfo.SkuNo = txtSkuNo.Text
        HideWaitCursor()

        If Not m_SkuInfo.RecordExists Then
            Sound_Attention()
            ErrorMsgBox("SKU " & txtSkuNo.Text & " does not exist!", Me.Text)
            SetFocusTextbox(txtSkuNo, False)
            Exit Sub
        End If

        ' One row is added per attribute, in this order. Numeric quantities are turned into text
        ' with ToString, and the flag values are shown as they come.
        With m_SkuInfo
            AddListviewDetail("Item No", .ItemNo)
            AddListviewDetail("Description", .ItemDescription)
            AddListviewDetail("Status", .ItemStatus)
            AddListviewDetail("Pack UOM", .PackUOM)
            AddListviewDetail("Base UOM", .BaseUOM)
            AddListviewDetail("Convert Qty", .ConvertQty.ToString)
            AddListviewDetail("Lowest UOM", .LowestUOM)
            AddListviewDetail("LUOM Qty", .LUOMQty.ToString)
            AddListviewDetail("Size", .ItemSize)
            AddListviewDetail("Color", .ItemColor)
            AddListviewDetail("Class", .ItemClass)
            AddListviewDetail("Country", .CountryOrigin)
            AddListviewDetail("SKUICCS", .SKUICCS)
            AddListviewDetail("Serial No", .SerialNoFlag)
            AddListviewDetail("Batch No", .BatchNoFlag)
            AddListviewDetail("Lot No", .LotNoFlag)
            AddListviewDetail("Expiry Date", .ExpiryDateFlag)
            AddListviewDetail("Mfg Date", .MfgDateFlag)
        End With
    End Sub

    ''' <summary>
    ''' Each call adds one two-column row, with InParam under "Attr" and InValue under "Value".
    ''' </summary>
    Private Sub AddListviewDetail(ByVal InParam As String, ByVal InValue As String)
        Dim li As New ListViewItem
        With li
            .Text = InParam
            .SubItems.Add(InValue)
        End With
        lvwDetails.Items.Add(li)
    End Sub

    Private Sub ClearAll()
        ' As in the other queries: the first Clear empties the SKU, the next one the client too.
        If txtSkuNo.Text = "" Then
            txtClient.Text = ""
        End If
        txtSkuNo.Text = ""
        lvwDetails.Items.Clear()
        ' Focus follows what is left. After the first Clear the client remains, so focus goes to
        ' the SKU. After the second Clear both fields are empty, so focus returns to the client.
        If txtClient.Text = "" Then
            SetFocusTextbox(txtClient, False)
        Else
            SetFocusTextbox(txtSkuNo, False)
        End If
    End Sub

#Region "Control Events"

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        ' The clicked button's Name is stored so the Activated handler knows to take the chosen
        ' client when this form becomes active again after the popup.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtSkuNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        BoldOff(txtClient)
        ' BoldOff runs on every key release. The client is processed only on Enter, with txtSkuNo
        ' passed as the next field.
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtSkuNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtSkuNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSkuNo.KeyUp
        ' Enter in the SKU field runs the same lookup as the Query button, the second menu item
        ' and PanelB.
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtSkuNo)
            GetSkuInfo()
        End If
    End Sub

    Private Sub btnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuery.Click
        GetSkuInfo()
    End Sub

    ''' <summary>
    ''' The first menu item and PanelA clear, and the second menu item and PanelB query, matching
    ''' the panels passed to InitMainMenu1 on load.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearAll()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GetSkuInfo()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetSkuInfo()
    End Sub

#End Region

End Class
