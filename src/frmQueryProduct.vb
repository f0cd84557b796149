Imports WMS_RF3_ControlLibrary

''' <summary>
''' Looks up one item of a client (clsProductInfo: rf3_get_product_info, _uom, _barcode, _ppq) and
''' lists its attributes, units of measure and barcodes.
''' </summary>
Public Class frmQueryProduct

    ''' <summary>
    ''' Holds the name of the button that opened the client popup. Activated checks it to tell a
    ''' return from that popup from any other activation. An empty string means nothing is pending.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    ''' <summary>
    ''' The client state that the load, Enter-key and popup-return helpers all receive, so they work
    ''' on the same client.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo
    ''' <summary>
    ''' Reused for every query. Each query sets QueryMode, Client and ItemNo again before any result
    ''' is read.
    ''' </summary>
    Private m_ProductInfo As New clsProductInfo

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    Private Sub frmQueryProduct_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Only the name stored by btnClient_Click triggers the popup-return handling.
        If m_LastActiveControlName = "btnClient" Then
            ' Cleared before the helper runs, so a later activation, such as one after a message
            ' box closes, does not repeat the handling.
            m_LastActiveControlName = ""
            Process_frm_Activated_btnClient(txtClient, txtItemNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub frmQueryProduct_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmQueryProduct_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmQueryProduct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        ' Two columns, matching AddListviewDetail, which writes the attribute text plus one value
        ' subitem per row.
        With lvwDetails.Columns
            .Clear()
            .Add(LV_GridColumnHeader("Attr", -1, ""))
            .Add(LV_GridColumnHeader("Value", -1, ""))
        End With
        ' The client is validated before focus is chosen, because the choice depends on whether
        ' txtClient holds text afterwards.
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        If txtClient.Text <> "" Then
            SetFocusTextbox(txtItemNo, False)
        Else
            SetFocusTextbox(txtClient, False)
        End If
        ML_InitCaptions(Me)
    End Sub

#End Region

    Private Sub GetProductInfo()
        Dim i As Integer

        ' An empty item number stops here, before the list is cleared, so the earlier results stay
        ' on screen.
        If txtItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified!", Me.Text)
            SetFocusTextbox(txtItemNo, False)
            Exit Sub
        End If
        lvwDetails.Items.Clear()

        ShowWaitCursor()
        ' The wait cursor covers only these three assignments. The existence check and every
        ' displayed value are read from the same object afterwards.
        m_ProductInfo.QueryMode = clsProductInfo.QueryMode_Enum.ALL
        m_ProductInfo.Client = txtClient.Text
        m_ProductInfo.ItemNo = txtItemNo.Text
        HideWaitCursor()

        ' The list was cleared above, so an unknown item leaves it empty rather than showing the
        ' previous item.
        If Not m_ProductInfo.RecordExists Then
            Sound_Attention()
            ErrorMsgBox("Item " & txtItemNo.Text & " does not exist!", Me.Text)
            SetFocusTextbox(txtItemNo, False)
            Exit Sub
        End If

        With m_ProductInfo
            AddListviewDetail("Description", .ItemDescription)
            AddListviewDetail("Status", .Status)
            AddListviewDetail("Class", .ProductClass)
            AddListviewDetail("Group", .ProductGroup)
            AddListviewDetail("Category", .Category)
            AddListviewDetail("Lowest UOM", .LowestUOM)
            AddListviewDetail("Default Grade", .DefaultGrade)
            AddListviewDetail("Default Country", .DefaultCountryOrigin)
            AddListviewDetail("Bonded", .BondedFlag)
            AddListviewDetail("Batch No", .BatchNoFlag)
            AddListviewDetail("Lot No", .LotNoFlag)
            AddListviewDetail("Expiry Date", .ExpiryDateFlag)
            AddListviewDetail("Mfg Date", .MfgDateFlag)
            AddListviewDetail("Size", .ItemSizeFlag)
            AddListviewDetail("Color", .ItemColorFlag)
            AddListviewDetail("Class Flag", .ItemClassFlag)
            AddListviewDetail("Serial No", .SerialNoFlag)
            AddListviewDetail("Serial Length", .SerialLength.ToString)
            AddListviewDetail("Catch Weight", .CatchWeightFlag)
            AddListviewDetail("Remarks", .Remarks)
            AddListviewDetail("Remark 2", .Remark2)
            AddListviewDetail("Image", .ImageFilename)
            ' For example, a UOM CTN with ChildUOMQty 12, ChildUOM BOX and LUOMQty 144, where the
            ' lowest UOM is EA, gives the row "UOM CTN" with the value "12 BOX = 144 EA". A count
            ' of 0 adds no rows.
            For i = 0 To .UOMListCount - 1
                AddListviewDetail("UOM " & .UOMListItem(i).UOM, .UOMListItem(i).ChildUOMQty.ToString & " " & .UOMListItem(i).ChildUOM & " = " & .UOMListItem(i).LUOMQty.ToString & " " & .LowestUOM)
            Next
            ' For example, barcode 123 with LUOMQty 6 and UOM EA gives the row "Barcode 123" with
            ' the value "6 EA".
            For i = 0 To .BarcodeListCount - 1
                AddListviewDetail("Barcode " & .BarcodeList(i).BarcodeNo, .BarcodeList(i).LUOMQty.ToString & " " & .BarcodeList(i).UOM)
            Next
            ' Only the number of PPQ entries is shown, not the entries themselves.
            AddListviewDetail("PPQ Count", .PPQListCount.ToString)
        End With
    End Sub

    ''' <summary>
    ''' Adds one row: InParam fills the first column and InValue the second.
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
        ' As in the other queries: the first Clear empties the item, the next one the client too.
        If txtItemNo.Text = "" Then
            txtClient.Text = ""
        End If
        txtItemNo.Text = ""
        lvwDetails.Items.Clear()
        If txtClient.Text = "" Then
            SetFocusTextbox(txtClient, False)
        Else
            SetFocusTextbox(txtItemNo, False)
        End If
    End Sub

#Region "Control Events"

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        ' Stores the clicked button's name for the Activated handler to find when the popup
        ' closes.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtItemNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        BoldOff(txtClient)
        If e.KeyCode = Keys.Enter Then
            ' ProcessText2 runs on the client text before the shared helper validates it and moves
            ' on to txtItemNo.
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtItemNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtItemNo)
            ' Enter in the item box runs the same query as btnQuery, MenuItem2 and PanelB.
            GetProductInfo()
        End If
    End Sub

    Private Sub btnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuery.Click
        GetProductInfo()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' MenuItem1 and PanelA both clear. Each press clears one level further, as ClearAll
        ' describes.
        ClearAll()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GetProductInfo()
    End Sub

    ''' <summary>
    ''' Clicking the panel does the same as MenuItem1.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        ' Clicking the panel does the same as MenuItem2 and btnQuery.
        GetProductInfo()
    End Sub

#End Region

End Class
