Imports System.Data.SqlClient

Partial Public Class frmPickingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InNoOfCopies defaults to one label. The same value is passed to both printing paths.
    ''' </summary>
    Private Sub PrintPackPalletLabel(ByVal InPackPalletNo As String, Optional ByVal InNoOfCopies As Integer = 1)
        ' With no label name set, nothing is printed on either path, including the printer that
        ' would not use the name. No message is shown.
        If m_PalletLabelName = "" Then
            'No labelname specified
            Exit Sub
        End If

        If g_ZebraNetbridgePrinting = True Then
            'Print to Zebra with Netbridge
            SP_RF3_PRINT_ZEBRA_DESPATCH_PALLET(InNoOfCopies, InPackPalletNo)
        Else
            'Print label to network printer
            SP_RF_PRINT_QUEUE(InNoOfCopies, m_PalletLabelName, InPackPalletNo, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        End If
    End Sub

    ''' <summary>
    ''' Puts the focus on the scan field of the selected scan mode (serial, carton or pallet).
    ''' </summary>
    Private Sub SetRadiobuttonTextboxFocus()
        If rbT_SerialNo.Checked = True Then
            SetFocusTextbox(txtT_SerialNo, False)
        ElseIf rbT_CartonNo.Checked = True Then
            SetFocusTextbox(txtT_CartonNo, False)
        ElseIf rbT_PalletNo.Checked = True Then
            SetFocusTextbox(txtT_PalletNo, False)
        End If
    End Sub

    ''' <summary>
    ''' Picks the scanned serial onto the pack pallet. Expects one row with sqlstatus and sqlmsg,
    ''' like the carton and pallet picks; -9 means the serial is not assigned to the work order.
    ''' </summary>
    Private Function RF3_PICK_PICK_SERIAL() As Integer
        Return RF3_PICK_PICK_SERIAL_SP("rf3_pick_pick_serial")
    End Function

    Private Function RF3_PICK_PICK_ALTERNATE_SERIAL() As Integer
        Return RF3_PICK_PICK_SERIAL_SP("rf3_pick_pick_alternate_serial")
    End Function

    Private Function RF3_PICK_PICK_SERIAL_SP(ByVal InProcName As String) As Integer

        Dim cmdSP As New SqlCommand
        Dim drSP As SqlDataReader = Nothing

        TestConnection(cmdSP)

        ShowWaitCursor()

        cmdSP.CommandType = CommandType.StoredProcedure
        cmdSP.CommandText = InProcName

        cmdSP.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdSP.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdSP.Parameters.Add(New SqlParameter("@pack_pallet_no", cboT_PackPalletNo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@serial_no", txtT_SerialNo.Text))

        Dim sMsg As String
        Dim nStatus As Integer

        Try

            drSP = cmdSP.ExecuteReader
            drSP.Read()
            nStatus = drSP("sqlstatus")
            sMsg = drSP("sqlmsg").ToString

        Catch ex As Exception

            nStatus = -999
            sMsg = "SQL Server error: " + ex.Message

        End Try

        If drSP IsNot Nothing Then
            drSP.Close()
        End If

        HideWaitCursor()

        If nStatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + nStatus.ToString + vbCrLf + vbCrLf + sMsg, Me.Text)
        End If

        Return nStatus
    End Function

End Class
