' Handles Enter-key navigation and checks for the stock count form's attribute, grade, UOM and
' pallet fields, and resizes the tab control when the soft input panel opens or closes. Each Enter
' handler first passes its control to ProcessText2, then checks the value or moves focus on.
' Attributes lead to the quantity tab, and grade and UOM lead towards quantity. A bad grade or
' pallet value plays an error sound, shows a message titled with the form caption and puts focus
' back on that field. Every other key is ignored.
Imports System.Math
Imports WMS_RF3_ClassLibrary
Imports RF_Device_Integration.clsUtility
Imports Microsoft.WindowsCE.Forms
Imports WMS_RF3_ControlLibrary

Partial Public Class frmStockCountQtyRecording
    Inherits System.Windows.Forms.Form

#Region "Constants Declaration"

    'ListView Constant

#End Region

#Region "Attributes Functions"

    Private Sub txtA3_Attributes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA3_UDF1.KeyUp, txtA3_UDF2.KeyUp, txtA3_UDF3.KeyUp, _
                                                                                                                    txtA3_UDF4.KeyUp, txtA3_UDF5.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' The cast assumes a CSTextBox, which holds because this handler is wired only to the five
        ' UDF boxes.
        ProcessText2(CType(sender, WMS_RF3_ControlLibrary.CSTextBox))
        ' The fields are checked in order from UDF1 to UDF5. The first negative result ends the
        ' handler, so the quantity tab and focus below are reached only when all five calls return
        ' zero or more.
        If Me.FocusUnfilledAttribute(txtA3_UDF1) < 0 Then Exit Sub
        If Me.FocusUnfilledAttribute(txtA3_UDF2) < 0 Then Exit Sub
        If Me.FocusUnfilledAttribute(txtA3_UDF3) < 0 Then Exit Sub
        If Me.FocusUnfilledAttribute(txtA3_UDF4) < 0 Then Exit Sub
        If Me.FocusUnfilledAttribute(txtA3_UDF5) < 0 Then Exit Sub

        'If all attributes are filled, focus on first Qty
        SwitchTabPage(2, True)
        SetFocusTextbox(txtTQ_Qty, False)
    End Sub

#End Region

#Region "Qty Counting Functions"

    Private Sub txtTQ_Grade_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Grade.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessText2(txtTQ_Grade)
        ' If the grade is blank after ProcessText2, nothing happens and focus stays on the grade
        ' box.
        If txtTQ_Grade.Text <> "" Then
            'Check the grade entered
            If clsGradeList.GradeList.ContainsKey(txtTQ_Grade.Text) = False Then
                Sound_Error()
                ErrorMsgBox(txtTQ_Grade.Text & " is an invalid grade.", Me.Text)
                ' Clearing the unknown grade makes the user enter it again from blank.
                txtTQ_Grade.Text = ""
                SetFocusTextbox(txtTQ_Grade, False)
                Exit Sub
            End If
            ' UOM is asked for only while it is still blank; otherwise focus goes straight to
            ' quantity.
            If txtTQ_UOM.Text = "" Then
                SetFocusTextbox(txtTQ_UOM, False)
            Else
                SetFocusTextbox(txtTQ_Qty, False)
            End If
        End If

    End Sub

    Private Sub txtTQ_UOM_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_UOM.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessText2(txtTQ_UOM)
        ' A blank UOM keeps focus here.
        If txtTQ_UOM.Text <> "" Then
            SetFocusTextbox(txtTQ_Qty, False)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Height example: YScaling 2.0 gives 370 with the SIP open and 530 with it closed.
    ''' </summary>
    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        'Adjusts the TabControl size to compensate for the changes of the form size when the SIP is open
        If g_Platform <> "WINCE" Then
            ' A YScaling of 2.5 or more leaves the height as it is. For YScaling 1.5, CInt rounds
            ' 277.5 to 278 when the SIP is enabled and 397.5 to 398 when it is closed.
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    Me.TabControl1.Height = CInt(185 * g_DeviceInfo.YScaling)
                Else
                    Me.TabControl1.Height = CInt(265 * g_DeviceInfo.YScaling)
                End If
            End If
        End If
    End Sub

    Private Sub txtTQ_ItemNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTQ_ItemNo.TextChanged

    End Sub

    Private Sub cboH_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboH_PalletNo.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessText2(cboH_PalletNo)
        ' DI_ProcessText gets the client's pallet data identifier and its enabled flag. A False
        ' result shows a message naming that identifier, with the doubled quote characters
        ' wrapping the text and identifier in quotes.
        If DI_ProcessText(cboH_PalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
            Sound_Error()
            ErrorMsgBox("""" & cboH_PalletNo.Text & """" & " must start with Data Identifier """ _
                                                                & m_ClientInfo.DataIdentifier.DI_PalletNo & """" & "!", Me.Text)
            ' Focus goes back to the pallet box so the value can be scanned or typed again.
            SetFocusComboBox(cboH_PalletNo, False)
        Else

        End If
    End Sub

    Private Sub txtA1_BatchNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtA1_BatchNo.TextChanged


    End Sub
End Class
