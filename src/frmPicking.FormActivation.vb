' When the form regains focus after a popup or option dialog closes, this code finishes that
' action. It chooses a branch from the control name held in m_LastActiveControlName and reads the
' choice from the shared g_frmPopup or g_frmOption objects. Each branch clears the name and copies
' the selected values into textboxes or location objects. Some branches also clear pages or reload
' records, and most set g_FocusControl. EnableDisablePickByOrderOptions sets which pick-by-SO/WO
' radio buttons are enabled and checked, using the client's settings or the user's saved choice.
' Activation does nothing unless a non-empty control name was recorded beforehand.
Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Properties"
#End Region

    ''' <summary>
    ''' Activated also fires on first show and when the form returns from any other window, so the
    ''' empty-name test makes those activations do nothing.
    ''' </summary>
    Private Sub frmPicking_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnTQ_ViewPallet"
                    ' The name is reset before any work so that a later activation does not run
                    ' this branch again.
                    m_LastActiveControlName = ""
                    ' SelectedResult3 is converted with CLng, which raises an exception if the
                    ' text is not numeric. The popup's MenuItem1 is then blanked and disabled, the
                    ' detail tab is marked dirty and the pick line is reloaded.
                    If g_frmPopup.IsDeleted Then
                        RF3_PICK_UNPICK_DD_QTY(CLng(g_frmPopup.SelectedResult3))
                        m_tabDetail_Dirty = True
                        g_frmPopup.MenuItem1.Text = ""
                        g_frmPopup.MenuItem1.Enabled = False
                        Call GetPickLineByItem2()
                    End If
                    ' Focus returns to the pack-pallet combo whether or not anything was deleted.
                    g_FocusControl = cboTQ_PackPalletNo

                Case "btnH_Client"
                    m_LastActiveControlName = ""
                    ' The client lookup fills the SO number box or the WO number box, depending on
                    ' which radio button is checked. Only when Process_frm_Activated_btnClient
                    ' returns True are both pages cleared and the pick-by options recomputed for
                    ' the new client, before the client variables are assigned.
                    If rbH_PickBySO.Checked Then
                        If (Process_frm_Activated_btnClient(txtH_Client, txtH_SONo, m_ClientInfo, Me)) Then
                            ClearHeaderPage()
                            ClearDetailPage()
                            EnableDisablePickByOrderOptions()

                            AssignClientVariables()
                        End If
                    Else
                        If (Process_frm_Activated_btnClient(txtH_Client, txtH_WONo, m_ClientInfo, Me)) Then
                            ClearHeaderPage()
                            ClearDetailPage()
                            EnableDisablePickByOrderOptions()

                            AssignClientVariables()
                        End If
                    End If

                Case "btnH_SONo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' Choosing the SO already shown keeps the current pages. A different SO
                        ' clears them, and the record is loaded only when both the client and the
                        ' SO text are non-empty.
                        If g_frmPopup.SelectedResult <> txtH_SONo.Text Then
                            ClearHeaderPage()
                            ClearDetailPage()

                            txtH_SONo.Text = g_frmPopup.SelectedResult
                            If txtH_Client.Text <> "" And txtH_SONo.Text <> "" Then
                                GetSORecord()
                            End If
                        End If
                    End If
                    g_FocusControl = txtH_SONo

                Case "btnH_WONo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' This mirrors the SO branch, but for WO numbers and GetWORecord.
                        If g_frmPopup.SelectedResult <> txtH_WONo.Text Then
                            ClearHeaderPage()
                            ClearDetailPage()

                            txtH_WONo.Text = g_frmPopup.SelectedResult
                            If txtH_Client.Text <> "" And txtH_WONo.Text <> "" Then
                                GetWORecord()
                            End If
                        End If
                    End If
                    g_FocusControl = txtH_WONo

                Case "btnTQ_UOM"
                    m_LastActiveControlName = ""
                    ' Focus stays on the UOM field by default and moves to the quantity field only
                    ' when a different UOM was picked.
                    g_FocusControl = txtTQ_UOM

                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTQ_UOM.Text Then
                            txtTQ_UOM.Text = g_frmPopup.SelectedResult
                            g_FocusControl = txtTQ_Qty
                        End If
                    End If

                Case "btnTQ_Location"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' The popup columns map as follows: SelectedResult is the location,
                        ' SelectedResult2 the pallet, SelectedResult3 the warehouse and
                        ' SelectedResult5 the record number. CLng raises an exception if
                        ' SelectedResult5 is not numeric.
                        If g_frmPopup.SelectedResult <> txtTQ_WOLocationFrom.Text Then
                            txtTQ_WOLocationFrom.Text = g_frmPopup.SelectedResult
                            txtTQ_WOPalletFrom.Text = g_frmPopup.SelectedResult2
                            m_TQ_Warehouse = g_frmPopup.SelectedResult3
                            m_TQ_Recnum = CLng(g_frmPopup.SelectedResult5)

                            m_TempLocation.Warehouse = m_TQ_Warehouse
                            m_TempLocation.Location = txtTQ_WOLocationFrom.Text
                            ' The zone box takes m_TempLocation.Zone after that object's Warehouse
                            ' and Location have been set from the selection.
                            txtTQ_WOZoneFrom.Text = m_TempLocation.Zone

                        End If
                    End If
                    ' Focus goes to txtTQ_Location even though the from-location box was the one
                    ' filled.
                    g_FocusControl = txtTQ_Location

                Case "btnTSK_Location"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTSK_Location.Text Then


                            ' With the check-digit flag "Y", only the zone is filled. The location
                            ' box and m_PickingLocation.Location are blanked, so the operator has
                            ' to enter the location in the field. Otherwise location, pallet and
                            ' warehouse all come from the popup, and focus moves to the SKU field
                            ' if Panel_TSK is enabled or to the pallet field if not.
                            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                                txtTSK_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                txtTSK_Location.Text = ""
                                m_PickingLocation.Location = ""
                                g_FocusControl = txtTSK_Location
                            Else
                                txtTSK_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                txtTSK_Location.Text = g_frmPopup.SelectedResult
                                txtTSK_PalletNo.Text = g_frmPopup.SelectedResult2
                                m_PickingLocation.Warehouse = g_frmPopup.SelectedResult3
                                m_PickingLocation.Location = g_frmPopup.SelectedResult

                                If Panel_TSK.Enabled Then
                                    g_FocusControl = txtTSK_SkuNo
                                Else
                                    g_FocusControl = txtTSK_PalletNo
                                End If
                            End If
                        Else
                            ' When the same location is chosen again, or the popup is cancelled,
                            ' all fields are left as they were and only the focus is reset.
                            g_FocusControl = txtTSK_Location
                        End If
                    Else
                        g_FocusControl = txtTSK_Location
                    End If

                Case "btnTIS_Location"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTIS_Location.Text Then

                            ' This is the same check-digit rule as the TSK location branch,
                            ' applied to the TIS fields, with the item number field as the next
                            ' focus.
                            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                                txtTIS_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                txtTIS_Location.Text = ""
                                m_PickingLocation.Location = ""
                                g_FocusControl = txtTIS_Location
                            Else
                                txtTIS_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                txtTIS_Location.Text = g_frmPopup.SelectedResult
                                txtTIS_PalletNo.Text = g_frmPopup.SelectedResult2
                                m_PickingLocation.Warehouse = g_frmPopup.SelectedResult3
                                m_PickingLocation.Location = g_frmPopup.SelectedResult

                                If Panel_TIS.Enabled Then
                                    g_FocusControl = txtTIS_ItemNo
                                Else
                                    g_FocusControl = txtTIS_PalletNo
                                End If
                            End If
                        Else
                            g_FocusControl = txtTIS_Location
                        End If
                    Else
                        g_FocusControl = txtTIS_Location
                    End If

                Case "btnTSK_PalletFrom"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult2 <> txtTSK_PalletNo.Text Then
                            ' The location and warehouse are overwritten only when either one
                            ' differs from m_PickingLocation. For example, with location A in
                            ' warehouse W1, choosing a pallet in A/W2 updates both the location
                            ' and the warehouse, while a pallet in A/W1 changes only the pallet
                            ' box.
                            If g_frmPopup.SelectedResult <> m_PickingLocation.Location Or g_frmPopup.SelectedResult3 <> m_PickingLocation.Warehouse Then
                                txtTSK_Location.Text = g_frmPopup.SelectedResult
                                txtTSK_WOZoneFrom.Text = g_frmPopup.SelectedResult4

                                m_PickingLocation.Warehouse = g_frmPopup.SelectedResult3
                                m_PickingLocation.Location = g_frmPopup.SelectedResult
                            End If

                            txtTSK_PalletNo.Text = g_frmPopup.SelectedResult2

                            If Panel_TSK.Enabled Then
                                g_FocusControl = txtTSK_SkuNo
                            Else
                                g_FocusControl = txtTSK_PalletNo
                            End If
                        Else
                            g_FocusControl = txtTSK_PalletNo
                        End If
                    Else
                        g_FocusControl = txtTSK_PalletNo
                    End If

                Case "btnTIS_PalletFrom"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult2 <> txtTIS_PalletNo.Text Then
                            ' This is the TIS twin of the TSK pallet branch, with the same rule
                            ' for updating the location.
                            If g_frmPopup.SelectedResult <> m_PickingLocation.Location Or g_frmPopup.SelectedResult3 <> m_PickingLocation.Warehouse Then
                                txtTIS_Location.Text = g_frmPopup.SelectedResult
                                txtTIS_WOZoneFrom.Text = g_frmPopup.SelectedResult4

                                m_PickingLocation.Warehouse = g_frmPopup.SelectedResult3
                                m_PickingLocation.Location = g_frmPopup.SelectedResult
                            End If

                            txtTIS_PalletNo.Text = g_frmPopup.SelectedResult2

                            If Panel_TIS.Enabled Then
                                g_FocusControl = txtTIS_ItemNo
                            Else
                                g_FocusControl = txtTIS_PalletNo
                            End If
                        Else
                            g_FocusControl = txtTIS_PalletNo
                        End If
                    Else
                        g_FocusControl = txtTIS_PalletNo
                    End If

                ' The THB, TSK and TIS view-pallet popups read no result. They only send focus
                ' back to their pack-pallet combo.
                Case "btnTHB_ViewPallet"
                    m_LastActiveControlName = ""
                    g_FocusControl = cboTHB_PackPalletNo

                Case "btnTSK_ViewPallet"
                    m_LastActiveControlName = ""
                    g_FocusControl = cboTSK_PackPalletNo

                Case "btnTIS_ViewPallet"
                    m_LastActiveControlName = ""
                    g_FocusControl = cboTIS_PackPalletNo

                Case "btnH_ClosePick_CLOSE_SO"
                    m_LastActiveControlName = ""
                    ' Option 1 back-orders the SO and option 2 closes it. Any other option, or a
                    ' cancelled dialog, does nothing except refocus the SO box.
                    If g_frmOption.IsSelected Then
                        Select Case g_frmOption.SelectedOption
                            Case 1
                                Call BackOrderSO()


                            Case 2
                                Call CloseSO()
                        End Select
                    End If
                    g_FocusControl = txtH_SONo

                Case "btnH_ClosePick_CLOSE_WO"
                    m_LastActiveControlName = ""
                    If g_frmOption.IsSelected Then
                        ' The confirm method is reset to -1 first, so an option other than 1 or 2
                        ' leaves it at -1 and skips CloseWO. Option 1 sets it to 1 and option 2
                        ' sets it to 0, each before CloseWO is called.
                        m_ClosePick_ConfirmMethod = -1
                        Select Case g_frmOption.SelectedOption
                            Case 1
                                m_ClosePick_ConfirmMethod = 1
                                CloseWO()

                            Case 2
                                m_ClosePick_ConfirmMethod = 0
                                CloseWO()

                        End Select
                    End If
                    g_FocusControl = txtH_WONo

                ' This branch only clears the name and leaves focus unchanged.
                Case "btnTQ_QtyBal"
                    m_LastActiveControlName = ""

            End Select

            ' This reset also covers names that match no Case, so an unknown name is not kept for
            ' the next activation.
            m_LastActiveControlName = ""
        End If

    End Sub

    Private Sub EnableDisablePickByOrderOptions()
        Dim l_sTemp As String

        ' The customisation codes "BELDAVIK" and "2" force pick-by-SO and skip the option lookup.
        ' The Enabled states of both radio buttons are left as they were, but the item display
        ' mode is still refreshed before exiting.
        If m_ClientInfo.CustomisationCode = "BELDAVIK" Or m_ClientInfo.CustomisationCode = "2" Then
            rbH_PickBySO.Checked = True
            Call Refresh_cboD_ItemDisplayMode()
            Exit Sub
        End If

        ' UCase makes the match case-insensitive, so "both-wo" counts as "BOTH-WO". "WO" and "SO"
        ' disable the other button, the "BOTH-" values enable both with a default selection, and
        ' any other value falls back to the user's saved setting.
        Select Case UCase(m_ClientInfo.PickingPickByOrderOption)
            Case "WO"
                rbH_PickByWO.Enabled = True
                rbH_PickByWO.Checked = True
                rbH_PickBySO.Enabled = False
            Case "SO"
                rbH_PickBySO.Enabled = True
                rbH_PickBySO.Checked = True
                rbH_PickByWO.Enabled = False
            Case "BOTH-WO"
                rbH_PickBySO.Enabled = True
                rbH_PickByWO.Enabled = True
                rbH_PickByWO.Checked = True
            Case "BOTH-SO"
                rbH_PickBySO.Enabled = True
                rbH_PickByWO.Enabled = True
                rbH_PickBySO.Checked = True
            Case Else
                rbH_PickBySO.Enabled = True
                rbH_PickByWO.Enabled = True

                ' Only the exact stored value "TRUE" selects pick-by-SO. Any other value read for
                ' this per-user key selects pick-by-WO.
                l_sTemp = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_PICK_BY_SO_MODE")
                If l_sTemp = "TRUE" Then
                    rbH_PickBySO.Checked = True
                Else
                    rbH_PickByWO.Checked = True
                End If
        End Select

        ' The item display mode is refreshed after each path, since it depends on which radio
        ' button ended up checked.
        Call Refresh_cboD_ItemDisplayMode()
    End Sub

    Private Sub frmPicking_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The CancelEventArgs are handed on, so modUI.ClosingForm receives the Cancel flag along
        ' with the form.
        modUI.ClosingForm(Me, e)
    End Sub

End Class
