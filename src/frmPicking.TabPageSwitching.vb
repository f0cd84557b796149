Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Tab pages and transaction modes"
    ''' <summary>
    ''' Serial flags whose items are picked in the line's own UOM (quantity and UOM are read-only
    ''' for them on the quantity page).
    ''' </summary>
    Private Const SERIAL_NO_FLAG_LIST_ANY_UOM As String = "YTRO"

    ''' <summary>
    ''' Names for the tab pages (TAB_ constants) the picking pages switch to.
    ''' </summary>
    Private Enum TabPageEnum As Integer
        tabMain = TAB_HEADER
        Details = TAB_DETAILS
        Task_Qty = TAB_TRX_QTY
        tabTQ_PalletQty = TAB_TRX_QTY
        Task_SKU = TAB_TRX_SKU
        WO_Attributes = TAB_TRX_BELDAVIK
    End Enum

    Private Enum Tab As Integer
        tabPageTaskDetail2 = TAB_DETAILS
        tabPageTaskStart = TAB_TRX_SKU
    End Enum

    ''' <summary>
    ''' The transaction page a line is picked on; m_SelectedTrxTab holds its tab page.
    ''' </summary>
    Private Enum TrxStateEnum As Integer
        ITEMQTY = TAB_TRX_QTY
        SKU = TAB_TRX_SKU
        ITEMSERIAL = TAB_TRX_ITEM_SERIAL
    End Enum

    ''' <summary>
    ''' The pallet's carton, serial and item lists are not loaded when a pick line is shown.
    ''' </summary>
    Private Enum ListProcessingMode As Integer
        NotYetLoaded = clsPalletInfo.ListProcessingModes.None
    End Enum

    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        ' This function builds the menu according to the tab page displayed.

        ' Pages after Undo are not used: revert back to the previous tab page.
        If InTargetTabPage > TAB_UNDO Then
            TabControl1.SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage
            Exit Function
        End If

        Select Case InTargetTabPage
            Case TAB_HEADER
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

            Case TAB_TRX, TAB_TRX_ITEM_SERIAL
                MenuItem1.Text = ML_Text("Header")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False

            Case Else
                MenuItem1.Text = ML_Text("Header")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
        End Select

        ' The transaction pages remember which one the lines are picked on.
        If InTargetTabPage >= TAB_TRX_QTY And InTargetTabPage <= TAB_TRX_BELDAVIK Then
            m_SelectedTrxTab = InTargetTabPage
        End If

        If InSetSelectedIndexFlag Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If

        m_CurrentTabControlPage = TabControl1.SelectedIndex

    End Function

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Select Case TabControl1.SelectedIndex
            Case TAB_HEADER
                btnH_Clear_Click(sender, e)
            Case Else
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_HEADER, True)
        End Select
    End Sub
#End Region

#Region "THB - carton page"
    Private Sub btnTHB_Pick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTHB_Pick.Click
        PickItem_BELDAVIK()
    End Sub

    Private Sub txtTHB_Qty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTHB_Qty.KeyUp
        ProcessText2(txtTHB_Qty)
        If e.KeyCode = Keys.Enter Then
            If txtTHB_Qty.Text = "" Then Exit Sub
            If Not IsValidNumeric(txtTHB_Qty.Text) Then
                Sound_Error()
                SetFocusTextbox(txtTHB_Qty)
                Exit Sub
            End If
            PickItem_BELDAVIK()
        End If
    End Sub
#End Region

#Region "UDF pages"
    Private Sub ClearSOUDFPage()
        txtSO_UDF1.Text = ""
        txtSO_UDF2.Text = ""
        txtSO_UDF3.Text = ""
        txtSO_UDF4.Text = ""
        txtSO_UDF5.Text = ""
        txtSO_UDF6.Text = ""
        txtSO_UDF7.Text = ""
        txtSO_UDF8.Text = ""
        txtSO_UDF9.Text = ""
        txtSO_UDF10.Text = ""
    End Sub

    Private Sub ClearSDUDFPage()
        txtSD_UDF1.Text = ""
        txtSD_UDF2.Text = ""
        txtSD_UDF3.Text = ""
        txtSD_UDF4.Text = ""
        txtSD_UDF5.Text = ""
        txtSD_UDF6.Text = ""
        txtSD_UDF7.Text = ""
        txtSD_UDF8.Text = ""
        txtSD_UDF9.Text = ""
        txtSD_UDF10.Text = ""
    End Sub
#End Region

End Class
