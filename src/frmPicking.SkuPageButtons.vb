' Handles the picking form's client entry on the header tab and the Location, Pallet and Clear
' buttons on the task tab. Pressing Enter in the client box passes the client to a shared routine,
' which targets the SO number box or the WO number box depending on the pick mode. It then
' refreshes the order options and the client variables. In pick-by-WO mode, both lookup buttons
' only remember the current page and switch to page 1. In SO mode, they open a popup of pallets
' matching the current pick line and write the choice into the location or pallet box.
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modUI
Imports WMS_RF3.modDB
Imports WMS_RF3.modGlobalErrorHandling

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Declarations"

#End Region

#Region "Header Tabs Events"

    Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_Client.KeyUp
        modUI.BoldOff(txtH_Client)

        If e.KeyCode = Keys.Enter Then
            modUI_EscCode.ProcessText2(txtH_Client)

            ' The client routine is given the SO number box when picking by SO and the WO number
            ' box otherwise.
            If Me.rbH_PickBySO.Checked = True Then
                modUI.Process_txtClient_KeyUp_Event(Me.txtH_Client, Me.txtH_SONo, Me.m_ClientInfo, Me)
            Else
                modUI.Process_txtClient_KeyUp_Event(Me.txtH_Client, Me.txtH_WONo, Me.m_ClientInfo, Me)
            End If

            EnableDisablePickByOrderOptions()

            ' Assign client variables that come with the client
            AssignClientVariables()
        End If
    End Sub

#End Region

#Region "TaSK Tab Events"

    Private Sub btnTSK_Location_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_Location.Click
        If rbH_PickByWO.Checked = True Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(1, True)
        Else
            ' An empty ItemNo means no sales detail line has been chosen, so the user is sent back
            ' to page 1 to select one.
            If m_PickLine.ItemNo = "" Then
                Sound_Error()
                modUI.ErrorMsgBox("Please select a Sales Detail line.", Me.Text)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(1, True)
                Exit Sub
            End If

            ' Update last control clicked
            m_LastActiveControlName = CType(sender, Button).Name
            ' The popup is keyed by client, SO number and the pick line's TaskActivityNo, and
            ' writes its selection into txtTSK_Location.
            g_frmPopup.PopupPickSOLineMatchingPallets(Me, Me.txtTSK_Location, Me.txtH_Client.Text, Me.txtH_SONo.Text, Me.m_PickLine.TaskActivityNo)

        End If
    End Sub

    Private Sub btnTSK_PalletFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_PalletFrom.Click
        If rbH_PickByWO.Checked = True Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(1, True)
        Else
            If Me.txtTSK_Location.Text = "" Then
                Sound_Error()
                modUI.ErrorMsgBox("Location must be specified!", Me.Text)
                Exit Sub
            End If

            ' With check digits enabled, typed text is not enough: m_PickingLocation must hold a
            ' location whose AvailStatus is AVAIL, or the pallet popup is blocked.
            If g_WarehouseInfo.CheckDigit_Flag = "Y" And (m_PickingLocation.Location = "" Or m_PickingLocation.AvailStatus <> "AVAIL") Then
                Sound_Error()
                modUI.ErrorMsgBox("Location with valid checkdigit must be specified!", Me.Text)
                Exit Sub
            End If

            ' Update last control clicked
            m_LastActiveControlName = CType(sender, Button).Name
            ' This is the same popup as for location, but its result goes into the pallet box.
            g_frmPopup.PopupPickSOLineMatchingPallets(Me, Me.txtTSK_PalletNo, Me.txtH_Client.Text, Me.txtH_SONo.Text, Me.m_PickLine.TaskActivityNo)

        End If
    End Sub

    Private Sub btnTSK_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSK_Clear.Click
        ClearTrxSKU()
    End Sub

    ''' <summary>
    ''' With the SKU panel enabled, only the scan fields and listview are reset, and the header
    ''' fields are left alone.
    ''' </summary>
    Private Sub ClearTrxSKU()
        If Me.Panel_TSK.Enabled = True Then
            Me.txtTSK_SkuNo.Text = ""
            Me.txtTSK_ScanQtyTotal.Text = ""
            Me.lvwTSK_Listview.Items.Clear()
            Exit Sub
        Else
            ' Each press clears just the first non-empty field, so repeated presses clear the
            ' pallet, then the location with its WO zone, then the pack/pallet number.
            If Me.txtTSK_PalletNo.Text <> "" Then
                Me.txtTSK_PalletNo.Text = ""
                SetFocusTextbox(Me.txtTSK_PalletNo, False)
            ElseIf Me.txtTSK_Location.Text <> "" Then
                Me.txtTSK_Location.Text = ""
                Me.txtTSK_WOZoneFrom.Text = ""
                SetFocusTextbox(Me.txtTSK_Location, False)
            ElseIf Me.cboTSK_PackPalletNo.Text <> "" Then
                Me.cboTSK_PackPalletNo.Text = "" ' Scan Pack/Pallet No
                ' Setting SelectedIndex to -1 also drops the list selection, not only the text.
                Me.cboTSK_PackPalletNo.SelectedIndex = -1
                Me.cboTSK_PackPalletNo.Focus()
            End If
        End If

    End Sub

#End Region

End Class
