' Handles the serial and header part of a returns-receiving form. It removes a serial from the
' carton's serial list, confirms a grade change before moving to the serials tab, and turns the
' received quantity red and bold once it reaches the required quantity. On Enter it checks the
' client, PO and grade entries, and loads the receipt record only when client, receipt number and
' PO are all filled. When the last serial is removed, the remembered carton and carton item fields
' are cleared. Outside WINCE, the tab control's height follows the soft input panel's state.
Partial Public Class frmReceivingReturnsRALVIMEX_WELTAVEX
	Inherits System.Windows.Forms.Form

#Region " Modular Variables "


#End Region

#Region " Serial Methods "

#Region " Header Methods "

	''' <summary>
	''' Carton number is checked before serial number, so an empty carton is reported first. Removal
	''' happens only when the typed text matches a list item exactly. The entry and detail fields
	''' are cleared either way.
	''' </summary>
	Private Sub RemoveReturnedSerial()

		Dim SerialCount As Integer

		' Validation...
		If txtS_CartonNo.Text = "" Then
			Sound_Error()
			ErrorMsgBox("Carton No must be specified.", Me.Text)
			SetFocusTextbox(txtS_CartonNo, False)
			Exit Sub
		End If

		If cboS_SerialNo.Text = "" Then
			Sound_Error()
			ErrorMsgBox("Serial No must be specified.", Me.Text)
			cboS_SerialNo.Focus()
			Exit Sub
		End If

		' Remove the serial...
		If cboS_SerialNo.Items.Contains(cboS_SerialNo.Text) Then

			cboS_SerialNo.Items.Remove(cboS_SerialNo.Text)

			SerialCount = cboS_SerialNo.Items.Count
			txtS_SerialCount.Text = SerialCount.ToString

			' Removing the only serial leaves a count of 0, which resets the stored carton and
			' carton item numbers.
			If SerialCount = 0 Then
				m_ReturnCartonNo = ""
				m_ReturnCartonItemNo = ""
			End If
		End If

		cboS_SerialNo.Text = ""
		txtS_ItemNo.Text = ""
		txtS_ItemDescription.Text = ""
		txtS_SerialStatus.Text = ""

	End Sub

	Private Sub btnS_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnS_Add.Click
		AddReturnedSerial()
	End Sub

	Private Sub btnS_Remove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnS_Remove.Click
		RemoveReturnedSerial()
	End Sub

#End Region

#Region " Total Qty Returned - Serials Methods "

	Private Sub btnT_Serials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Serials.Click

		' Answering No puts the previous grade back and keeps focus on the grade box. Answering
		' Yes, or an unchanged grade, opens tab index 5.
		If txtT_Grade.Text <> m_T_PreviousGrade Then
			Sound_Error()

			If YesNoMsgBox("Grade has been changed from " & vbCrLf & m_T_PreviousGrade & " to " & txtT_Grade.Text & "." & vbCrLf & vbCrLf & _
			  "Are you sure you want to add the serials under grade " & txtT_Grade.Text & "?", "Change Grade?", 1) = MsgBoxResult.No Then

				txtT_Grade.Text = m_T_PreviousGrade
				SetFocusTextbox(txtT_Grade, False)

			Else
				TabControl1.SelectedIndex = 5
			End If
		Else
			TabControl1.SelectedIndex = 5
		End If

	End Sub

	Private Sub txtT_ASNQtyRcvd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtT_ASNQtyRcvd.TextChanged

		' If the required quantity is 10, a received quantity of 10 or 12 is highlighted and 9 is
		' not. A received quantity of 0 stays black even when the required quantity is 0.
		If CDbl2(txtT_ASNQtyRcvd.Text) > 0 And CDbl2(txtT_ASNQtyRcvd.Text) >= CDbl2(txtT_ASNQtyReq.Text) Then
			With lblT_ASNQtyRcvd
				.ForeColor = Color.Red
				.Font = New Font(.Font.Name, .Font.Size, .Font.Style Or FontStyle.Bold)
			End With

			With txtT_ASNQtyRcvd
				.ForeColor = Color.Red
				.Font = New Font(.Font.Name, .Font.Size, .Font.Style Or FontStyle.Bold)
			End With

			With txtT_ASNQtyReq
				.ForeColor = Color.Red
				.Font = New Font(.Font.Name, .Font.Size, .Font.Style Or FontStyle.Bold)
			End With


		Else
			With lblT_ASNQtyRcvd
				.ForeColor = Color.Black
				' FontStyle.Regular is zero, so the And leaves a plain style. This clears bold and
				' any other style the control had.
				.Font = New Font(.Font.Name, .Font.Size, .Font.Style And FontStyle.Regular)
			End With

			With txtT_ASNQtyRcvd
				.ForeColor = Color.Black
				.Font = New Font(.Font.Name, .Font.Size, .Font.Style And FontStyle.Regular)
			End With

			With txtT_ASNQtyReq
				.ForeColor = Color.Black
				.Font = New Font(.Font.Name, .Font.Size, .Font.Style And FontStyle.Regular)
			End With

		End If


	End Sub

	Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_Client.KeyUp
		If e.KeyCode <> Keys.Enter Then Exit Sub

		' The client is stored, checked and then remembered only when the text changed, so pressing
		' Enter again on the same valid client only moves focus.
		If m_ClientInfo.Client <> txtH_Client.Text Then
			m_ClientInfo.Client = txtH_Client.Text

			If txtH_Client.Text <> "" Then
				If m_ClientInfo.ClientExists = False Then
					m_ClientInfo.Client = ""
					Sound_Error()
					SetFocusTextbox(txtH_Client, False)
					Exit Sub
				End If
			End If
			RememberClient(txtH_Client.Text)
		End If

		If txtH_Client.Text <> "" Then
			SetFocusTextbox(txtH_ReceiptNo, False)
		End If

	End Sub

	Private Sub txtH_PONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_PONo.KeyUp

		If e.KeyCode <> Keys.Enter Then Exit Sub

		' The receipt is looked up only from the PO box, and only when all three header fields
		' hold text.
		If txtH_Client.Text <> "" And _
		 txtH_ReceiptNo.Text <> "" And _
		 txtH_PONo.Text <> "" _
		 Then
			GetReceiptRecord()
		End If

	End Sub

	Private Sub txtH_ReceiptNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_ReceiptNo.KeyUp
		If e.KeyCode <> Keys.Enter Then Exit Sub
	End Sub

	Private Sub txtT_Grade_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_Grade.KeyUp
		If e.KeyCode <> Keys.Enter Then Exit Sub

		' check if there's a value in the Grade Control
		If txtT_Grade.Text <> "" Then
			' A grade is valid only if it is a key in clsGradeList.GradeList. An empty grade is
			' accepted without checking, and an invalid one is blanked.
			If clsGradeList.GradeList.ContainsKey(txtT_Grade.Text) = False Then
				Sound_Error()
				ErrorMsgBox(txtT_Grade.Text & " is an invalid grade.", Me.Text)
				txtT_Grade.Text = ""
				SetFocusTextbox(txtT_Grade, False)
			End If
		End If


	End Sub

	Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
		If g_Platform = "WINCE" Then Exit Sub

		' Scaled heights apply only below a YScaling of 2.5. At 2.0 the tab control is 370 pixels
		' tall with the input panel shown and 530 pixels without it.
		If g_DeviceInfo.YScaling >= 2.5 Then Exit Sub

		If SIP.Enabled Then
			TabControl1.Height = CInt(185 * g_DeviceInfo.YScaling)
		Else
			TabControl1.Height = CInt(265 * g_DeviceInfo.YScaling)
		End If
	End Sub

#End Region

#End Region

End Class
