' Handles Enter on the receiving form's header and detail text boxes, and resizes the tab control
' when the soft input panel is shown or hidden. A client is checked and remembered before focus
' moves to the receipt number. Enter in the PO field loads the receipt record once client, receipt
' and PO are all filled. A grade must be a key of the shared grade list.
Imports WMS_RF3_ControlLibrary
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports Microsoft.WindowsCE.Forms


Partial Public Class frmReceivingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_Client.KeyUp
        If e.KeyCode = Keys.Enter Then


            ' Only a changed client is stored, checked and remembered, so pressing Enter again on
            ' the same valid client skips the existence check and moves on.
            If m_ClientInfo.Client <> (txtH_Client.Text) Then

                m_ClientInfo.Client = (txtH_Client.Text)

                ' An empty client skips the existence check and is remembered as is, but focus
                ' stays put.
                If txtH_Client.Text <> "" Then
                    If Not m_ClientInfo.ClientExists Then
                        ' Clearing the stored client makes the same text count as a change next
                        ' time, so it is checked again.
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
        End If

    End Sub

    Private Sub txtH_PONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_PONo.KeyUp
        If e.KeyCode = Keys.Enter Then

            ' With any of the three fields empty, Enter here does nothing.
            If txtH_Client.Text <> "" And txtH_ReceiptNo.Text <> "" And txtH_PONo.Text <> "" Then
                GetReceiptRecord()
            End If
            If txtH_PONo.Text <> txtH_PONo.Tag_Validating Then
            End If
        End If
    End Sub

    Private Sub txtT_Grade_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_Grade.KeyUp
        If e.KeyCode = Keys.Enter Then

            If txtT_Grade.Text <> "" Then
                ' An empty grade is accepted without a check.
                If clsGradeList.GradeList.ContainsKey(txtT_Grade.Text) Then

                Else

                    Sound_Error()

                    ErrorMsgBox(CStr(txtT_Grade.Text & " is an invalid grade."), Me.Text)
                    txtT_Grade.Text = ""
                    SetFocusTextbox(txtT_Grade, False)

                End If

            End If


        End If
    End Sub

    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged

        ' With YScaling 2, the tab control is 370 high while the panel is shown and 530 while it
        ' is hidden.
        If g_Platform <> "WINCE" Then
            If g_DeviceInfo.YScaling < 2.5 Then

                If SIP.Enabled Then
                    TabControl1.Height = CInt(185 * g_DeviceInfo.YScaling)

                Else
                    TabControl1.Height = CInt(265 * g_DeviceInfo.YScaling)

                End If

            End If
        End If
    End Sub

End Class
