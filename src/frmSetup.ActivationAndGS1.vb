' Handles the setup form's device activation button and the barcode option controls. Activation
' calls into g_DeviceInfo and reports the result with a sound and a message box built from the
' device and SQL server details. Each escape-code and GS1-128 control writes its value to a live
' setting and to a CE_SYSTEM_CONFIG key, so a change takes effect now and is also saved. Reset
' only refills the text boxes and clears the flag check box, so the prefix and FNC1 values take
' effect only after Apply.
Partial Public Class frmSetup
    Inherits System.Windows.Forms.Form

	Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
		' Activate the device
		g_DeviceInfo.ActivateDevice()

		' Display Activation Success or Failure Message
		If g_DeviceInfo.IsActivated Then

			' After a successful activation the button is disabled, so the user cannot request
			' activation again for this device.
			btnActivate.Text = "Already Activated"
			btnActivate.Enabled = False ' disable user from clicking again
			Sound_OK()
			InfoMsgBox("SUCCESS! Device " & g_DeviceInfo.DeviceName & " (" & g_DeviceInfo.DeviceID & ") " & _
			  "has been activated for the " & g_SQLDB.SQLDatabase & " database on the " & g_SQLDB.SQLServer & " server.", Me.Text)

		Else ' activation failed

			Sound_Error()
			' The status code and message from the failed ActivateDevice call are added after a
			' blank line, so the user can see why it failed.
			ErrorMsgBox("ERROR! Device " & g_DeviceInfo.DeviceName & " (" & g_DeviceInfo.DeviceID & ") " & _
			  "cannot be activated against the " & g_SQLDB.SQLDatabase & " database on the " & g_SQLDB.SQLServer & " server." & vbCrLf & vbCrLf & _
			  "Error " & g_DeviceInfo.ActivationStatusCode.ToString & " : " & g_DeviceInfo.ActivationStatusMessage, Me.Text)
		End If
	End Sub

	Private Sub chkEscCode_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEscCode.CheckStateChanged
		Dim strUpdate As String = ""

		' The live flag is set first. The same choice is then saved as the text "TRUE" or "FALSE",
		' which is the same text form the GS1 handlers use.
		g_DeviceInfo.EscCodeEnabled = chkEscCode.Checked
		If chkEscCode.Checked Then
			strUpdate = "TRUE"
		Else
			strUpdate = "FALSE"
		End If
        CE_SYSTEM_CONFIG_UpdateValue("BARCODES_CONTAIN_ESC_CODES", strUpdate)
	End Sub

#Region "GS1-128"

	Private Sub btnGS1ResetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGS1ResetDefault.Click
		txtGS1Prefix.Text = "]C1"
		txtGS1FNC1Char.Text = "="
        ' If the box was checked, unchecking it raises chkGS1Flag37_CheckStateChanged, which saves
        ' FALSE at once. The prefix and FNC1 text boxes are saved only when Apply is clicked.
        chkGS1Flag37.Checked = False	' reset value
	End Sub

	Private Sub btnGS1Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGS1Apply.Click
		' The text is used as typed, with no checks. It goes to both the live setting and the
		' config key.
		clsGS1_128.GS1Prefix = txtGS1Prefix.Text
        CE_SYSTEM_CONFIG_UpdateValue("GS1_128_PREFIX", txtGS1Prefix.Text)

		clsGS1_128.FNC1Code = txtGS1FNC1Char.Text
        CE_SYSTEM_CONFIG_UpdateValue("GS1_128_FNC1_CODE", txtGS1FNC1Char.Text)

		Sound_OK()
	End Sub

	Private Sub chkGS1Enabled_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGS1Enabled.CheckStateChanged
		clsGS1_128.ProcessingEnabled = chkGS1Enabled.Checked
        CE_SYSTEM_CONFIG_UpdateValue("GS1_128_ENABLED", IIf(chkGS1Enabled.Checked, "TRUE", "FALSE"))
	End Sub

	Private Sub chkGS1Flag37_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGS1Flag37.CheckStateChanged
		clsGS1_128.Flag37 = chkGS1Flag37.Checked
		CE_SYSTEM_CONFIG_UpdateValue("GS1_128_FLAG37", IIf(chkGS1Flag37.Checked, "TRUE", "FALSE"))
	End Sub

#End Region


End Class
