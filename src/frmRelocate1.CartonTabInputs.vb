Partial Public Class frmRelocate1
  Inherits System.Windows.Forms.Form

  '-----------------------------------------------------------------------
  '   Name :      EnableDisableCartonGradeChange
  '   Purpose :   Enables or disables the carton Grade Controls
  '               depending on the state of the checkbox (chkC_Grade)
  '-----------------------------------------------------------------------
  Private Sub EnableDisableCartonGradeChange()
    ' Enabled and ReadOnly are switched together, so an unchecked grade is neither editable nor
    ' focusable; any text left in txtC_Grade is kept, and the carton move reads it only while
    ' chkC_Grade is checked.
    If chkC_Grade.Checked = True Then
      btnC_Grade.Enabled = True
      txtC_Grade.ReadOnly = False
      txtC_Grade.Enabled = True
    Else
      btnC_Grade.Enabled = False
      txtC_Grade.ReadOnly = True
      txtC_Grade.Enabled = False
    End If
  End Sub

  Private Sub chkC_Grade_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkC_Grade.CheckStateChanged
    EnableDisableCartonGradeChange()
  End Sub

  Private Sub btnC_Grade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnC_Grade.Click
    ' The Activated handler's "btnC_Grade" case uses this name to copy the popup's chosen grade
    ' into txtC_Grade, so it must be set before the popup opens.
    m_LastActiveControlName = DirectCast(sender, Button).Name
    g_frmPopup.PopupClientGrades(Me, txtC_Grade, m_ClientInfo)
  End Sub

  '-----------------------------------------------------------------------
  '   The two radio buttons choose which side of the carton tab is in front.
  '-----------------------------------------------------------------------
  Private Sub rbC_Source_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbC_Source.CheckedChanged, rbC_Destination.CheckedChanged
    ' Whichever radio button fires, rbC_Source decides; the tab takes the front panel's colour so
    ' the page looks like one panel.
    If rbC_Source.Checked Then
      tabCarton.BackColor = pnlC_Source.BackColor
      pnlC_Source.BringToFront()
      pnlC_Destination.SendToBack()
    Else
      tabCarton.BackColor = pnlC_Destination.BackColor
      pnlC_Destination.BringToFront()
      pnlC_Source.SendToBack()
    End If
  End Sub

  Private Sub txtC_SourcePalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC_SourcePalletNo.KeyUp
    ' Enter only runs ProcessText2; the carton list is loaded by the Get buttons, not here.
    If e.KeyCode = Keys.Enter Then
      ProcessText2(txtC_SourcePalletNo)
    End If
  End Sub

  Private Sub txtC_DestinationPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC_DestinationPalletNo.KeyUp
    If e.KeyCode = Keys.Enter Then
      ProcessText2(txtC_DestinationPalletNo)
    End If
  End Sub

  Private Sub btnC_DestinationNewPalletNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnC_DestinationNewPalletNo.Click
    ' An empty client is rejected before any new pallet number is requested.
    If txtL_Client.Text = "" Then
      Sound_Error()
      ErrorMsgBox("Client must be specified.", Me.Text)
      Exit Sub
    End If
    ' Unlike the item and serial tabs, the number is written even when unchanged and
    ' lvwC_Destination is not cleared.
    txtC_DestinationPalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(txtL_Client.Text, "")
  End Sub

End Class
