Imports WMS_RF3_ControlLibrary

''' <summary>
''' Shows how a scanned barcode reads as GS1-128 with the settings of Setup's GS1-128 tab
''' (clsGS1_128): whether it is one, its GTINs, item, serial, SSCC and carton fields.
''' </summary>
Public Class frmGS1Scanner

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    Private Sub frmGS1Scanner_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmGS1Scanner_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmGS1Scanner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtScan.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        SetFocusTextbox(txtScan, False)
        ML_InitCaptions(Me)
    End Sub

#End Region

    Private Sub ParseScan()
        ' Previous results go first so fields left unset for this scan do not show the last scan's
        ' values.
        ClearResults()
        ' Parse stores its results in shared clsGS1_128 members, so every read below must follow
        ' it to see this scan.
        clsGS1_128.Parse(txtScan.Text)
        If clsGS1_128.IsGS1_128 Then
            lblIsGS1.Text = "GS1-128 barcode"
        Else
            Sound_Attention()
            lblIsGS1.Text = "Not a GS1-128 barcode"
        End If
        ' A scan that is not GS1-128 still fills the GTIN, item and serial boxes with whatever
        ' Parse left in those members.
        txtGTIN01.Text = clsGS1_128.GTIN01
        txtGTIN02.Text = clsGS1_128.GTIN02
        txtItemNo.Text = clsGS1_128.ItemNo
        txtSerialNo.Text = clsGS1_128.SerialNo
        ' Pallet and carton boxes are filled only for a GS1-128 scan; otherwise they stay blank
        ' from ClearResults.
        If clsGS1_128.IsGS1_128 Then
            clsGS1_128.UpdatePalletNoTextBox(txtPalletNo)
            clsGS1_128.UpdateCartonNoTextBox(txtCartonNo)
        End If
        ' Selected so the next scan overwrites the previous one.
        txtScan.SelectAll()
    End Sub

    Private Sub ClearResults()
        lblIsGS1.Text = ""
        txtGTIN01.Text = ""
        txtGTIN02.Text = ""
        txtItemNo.Text = ""
        txtSerialNo.Text = ""
        txtPalletNo.Text = ""
        txtCartonNo.Text = ""
    End Sub

    ''' <summary>
    ''' Unlike ClearResults, also empties the scan box and focuses it for the next scan.
    ''' </summary>
    Private Sub ClearAll()
        txtScan.Text = ""
        ClearResults()
        SetFocusTextbox(txtScan, False)
    End Sub

#Region "Control Events"

    Private Sub txtScan_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScan.KeyUp
        If e.KeyCode = Keys.Enter Then
            ParseScan()
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearAll()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

#End Region

End Class
