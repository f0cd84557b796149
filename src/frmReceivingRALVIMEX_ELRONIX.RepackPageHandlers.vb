' Drives the repack tab of the receiving form, where the inner cartons packed into an outer carton
' are listed and can be removed. It also holds a few key handlers for the header and pallet tabs.
' RefreshInnerCartonListView rebuilds the list from m_OuterCartonInfo only while
' m_RefreshInnerCartonListView is set, then clears that flag, so callers set the flag first.
' Removal checks the client, the outer carton and the inner carton, confirms the inner carton is
' in the displayed list, and then runs a stored procedure. Closing the outer carton either deletes
' it when its quantity is empty or zero, or passes its number and quantity to the pallet tab.
Imports WMS_RF3_ControlLibrary
Imports System.Data.SqlClient

Partial Public Class frmReceivingRALVIMEX_ELRONIX
    Inherits System.Windows.Forms.Form

#Region " Repack Page : Inner Carton (R) "

    Private Sub RefreshInnerCartonListView()

        ' Runs only when a caller has set the flag, so repeated calls without new data leave the
        ' list and textboxes untouched.
        If Not m_RefreshInnerCartonListView Then Exit Sub

        ShowWaitCursor()

        Dim intRemainingInnerCartonCount As Integer
        Dim strCartonNo As String

        lvwR_InnerCartonList.Items.Clear()
        txtR_InnerCartonNo.Text = ""
        btnR_RemoveInnerCarton.Enabled = False
        btnR_AddInnerCarton.Enabled = True

        lblR_UOM.Text = m_ProductInfo.LowestUOM

        txtR_InnerCartonQty.Text = ""

        m_OuterCartonInfo.OuterCartonNo = txtR_OuterCartonNo.Text
        ' The outer quantity is the number of serial numbers in SerialNoASNList, not the number of
        ' inner cartons listed below.
        txtR_OuterCartonQty.Text = m_OuterCartonInfo.SerialNoASNList.Count


        intRemainingInnerCartonCount = 0

        ' Rows are numbered in list order, but each is inserted at the top, so the newest carton
        ' shows first with the highest number. For example, inner cartons A, B, C display as 3 C,
        ' 2 B, 1 A.
        For Each strCartonNo In m_OuterCartonInfo.InnerCartonNoList
            intRemainingInnerCartonCount = intRemainingInnerCartonCount + 1

            Dim lvi As New ListViewItem
            With lvi
                .Text = intRemainingInnerCartonCount
                .SubItems.Add(strCartonNo)
            End With
            lvwR_InnerCartonList.Items.Insert(0, lvi)
        Next

        ' Cleared here so the next refresh needs the flag set again.
        m_RefreshInnerCartonListView = False

        HideWaitCursor()

    End Sub

    Private Sub txtR_OuterCartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtR_OuterCartonNo.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Pressing Enter on the outer carton number starts adding an inner carton to it.
        AddInnerCartonToOuterCarton()
    End Sub

    Private Sub lvwR_InnerCartonList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwR_InnerCartonList.SelectedIndexChanged
        Dim intIndex As Integer

        ' If several rows are selected, the last selected one wins. If none is selected, the
        ' textbox keeps its previous value, and the buttons below follow that value.
        For Each intIndex In lvwR_InnerCartonList.SelectedIndices
            txtR_InnerCartonNo.Text = lvwR_InnerCartonList.Items(intIndex).SubItems(1).Text
        Next

        If txtR_InnerCartonNo.Text <> "" Then
            btnR_AddInnerCarton.Enabled = False
            btnR_RemoveInnerCarton.Enabled = True
        Else
            btnR_AddInnerCarton.Enabled = True
            btnR_RemoveInnerCarton.Enabled = False
        End If
    End Sub

    Private Sub btnR_RemoveInnerCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnR_RemoveInnerCarton.Click
        ' The button stays disabled after the attempt, whether it succeeds or fails, until a list
        ' selection with a carton number enables it again.
        btnR_RemoveInnerCarton.Enabled = False

        RemoveInnerCartonFromOuterCarton()
    End Sub

    Private Sub RemoveInnerCartonFromOuterCarton()

        ' Checks run in order and stop at the first failure. A missing client also switches back
        ' to the first tab.
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If
        If txtR_OuterCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Outer Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtR_OuterCartonNo, False)
            Exit Sub
        End If
        If txtR_InnerCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Inner Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtR_InnerCartonNo, False)
            Exit Sub
        End If

        Dim blnInnerCartonExist As Boolean
        Dim intRow, intRowCount As Integer

        blnInnerCartonExist = False

        intRowCount = lvwR_InnerCartonList.Items.Count
        ' Membership is checked against the displayed rows, so the list must be current for this
        ' check to match the server.
        For intRow = 0 To intRowCount - 1
            If lvwR_InnerCartonList.Items(intRow).SubItems(1).Text = txtR_InnerCartonNo.Text Then
                blnInnerCartonExist = True
                Exit For
            End If
        Next

        If blnInnerCartonExist Then
        Else
            Sound_Error()
            ErrorMsgBox("Inner Carton No " + txtR_InnerCartonNo.Text + " is not inside Outer Carton " + txtR_OuterCartonNo.Text + ".", Me.Text)
            SetFocusTextbox(txtR_InnerCartonNo, False)
            Exit Sub
        End If

        RF3_RECEIPT_REMOVE_INNER_CARTON_FROM_OUTER_CARTON()

    End Sub

    ''' <summary>
    ''' Returns 0 on success, the procedure's return value on a server-reported failure, or -999 if
    ''' the call throws. Only a 0 result refreshes the list and clears the inner carton entry.
    ''' </summary>
    Private Function RF3_RECEIPT_REMOVE_INNER_CARTON_FROM_OUTER_CARTON() As Integer

        Dim sSQL As String
        Dim oCMD As New SqlCommand
        Dim oDR As SqlDataReader = Nothing
        Dim intRC As Integer
        Dim strError As String
        Dim strSQLError As String

        TestConnection(oCMD)

        ShowWaitCursor()

        oCMD.CommandType = CommandType.StoredProcedure
        sSQL = "rf3_receipt_remove_inner_carton_from_outer_carton"
        oCMD.CommandText = sSQL

        oCMD.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))

        oCMD.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))


        ' The output parameters need explicit types and sizes; the procedure fills the status and
        ' message up to 50 and 255 characters.
        oCMD.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        oCMD.Parameters("@sqlstatus").Direction = ParameterDirection.Output

        oCMD.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        oCMD.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        oCMD.Parameters.Add(New SqlParameter("@inner_carton_no", txtR_InnerCartonNo.Text))

        oCMD.Parameters.Add(New SqlParameter("@outer_carton_no", txtR_OuterCartonNo.Text))


        oCMD.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        oCMD.Parameters("RETURN_VALUE").Direction = System.Data.ParameterDirection.ReturnValue

        strSQLError = ""
        strError = ""

        Try
            ' The reader is closed before the output and return parameters are read, because
            ' ADO.NET fills them only after the reader is closed.
            oDR = oCMD.ExecuteReader
            oDR.Read()
            oDR.Close()

            strSQLError = oCMD.Parameters("@sqlstatus").Value.ToString()
            strError = oCMD.Parameters("@sqlmsg").Value.ToString()

            intRC = oCMD.Parameters("RETURN_VALUE").Value
        Catch ex As Exception
            If oDR IsNot Nothing Then oDR.Close()
            intRC = -999
            strError = "SQL Server error: " & ex.Message
        End Try

        HideWaitCursor()

        If intRC = 0 Then
            ' Sets the flag so the refresh below actually rebuilds the list from
            ' m_OuterCartonInfo.
            m_RefreshInnerCartonListView = True
            RefreshInnerCartonListView()

            txtR_InnerCartonNo.Text = ""
            m_InnerCartonInfo.CartonNo = ""

            SetFocusTextbox(txtR_InnerCartonNo, False)
        Else
            Sound_Error()
            ErrorMsgBox("Error : " & intRC.ToString & vbNewLine & vbNewLine & strError, Me.Text)
        End If

        Return intRC

    End Function

    Private Sub btnR_CloseOuterCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnR_CloseOuterCarton.Click
        ' An empty or zero quantity deletes the outer carton and blanks the pallet carton fields.
        ' Otherwise the outer carton number and quantity are copied into those fields and added to
        ' the pallet. Both paths end on tab 2.
        If CInt2(txtR_OuterCartonQty.Text) = 0 Or txtR_OuterCartonQty.Text = "" Then
            RF3_RECEIPT_DELETE_OUTER_CARTON()

            txtT_CartonNo.Text = ""
            txtT_Qty.Text = ""

            ClearRepackPage()

            Panel_R.Enabled = False

            SetFocusTextbox(txtT_CartonNo, False)
        Else
            txtT_CartonNo.Text = txtR_OuterCartonNo.Text
            txtT_Qty.Text = txtR_OuterCartonQty.Text

            ClearRepackPage()

            Panel_R.Enabled = False

            AddCartonToPallet()
        End If
        SwitchTabPage(2, True)
    End Sub

    Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_Client.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' The client is looked up only when it has changed. Pressing Enter again on the same
        ' valid client skips the check and moves on.
        If m_ClientInfo.Client <> txtH_Client.Text Then
            m_ClientInfo.Client = txtH_Client.Text
            ' An empty client is not checked. A client is remembered only after the check.
            If txtH_Client.Text <> "" Then
                If m_ClientInfo.ClientExists Then
                Else
                    m_ClientInfo.Client = ""
                    Sound_Error()
                    SetFocusTextbox(txtH_Client, False)
                    Exit Sub
                End If
            End If
            ' The client is also remembered when it was changed to empty.
            RememberClient(txtH_Client.Text)
        End If


        ' Focus moves to the receipt number only when a client is entered.
        If txtH_Client.Text <> "" Then
            SetFocusTextbox(txtH_ReceiptNo, False)
        End If
    End Sub

    Private Sub txtH_PONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_PONo.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' The receipt is fetched only when the client, receipt number and PO number are all filled
        ' in.
        If txtH_Client.Text <> "" And txtH_ReceiptNo.Text <> "" And txtH_PONo.Text <> "" Then
            GetReceiptRecord()
        End If
    End Sub

    Private Sub btnT_CreateOuterCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_CreateOuterCarton.Click
        ' The tab is switched before the outer carton is created.
        SwitchTabPage(3, True)
        CreateOuterCarton()
    End Sub

    Private Sub txtT_Grade_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtT_Grade.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' An empty grade is accepted without a lookup.
        If txtT_Grade.Text = "" Then Exit Sub

        ' A grade is valid only if it is a key of clsGradeList.GradeList. An invalid grade is
        ' cleared and focus returns to the grade box.
        If Not clsGradeList.GradeList.ContainsKey(txtT_Grade.Text) Then
            Sound_Error()
            ErrorMsgBox(txtT_Grade.Text + " is an invalid grade.", Me.Text)
            txtT_Grade.Text = ""
            SetFocusTextbox(txtT_Grade, False)
            Exit Sub
        End If
    End Sub

    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        If g_Platform <> "WINCE" Then
            ' Resizes the tab control only off Windows CE and only when YScaling is below 2.5. For
            ' example, with YScaling 2, the height is 370 while the input panel is enabled and 530
            ' when it is disabled.
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    TabControl1.Height = 185 * g_DeviceInfo.YScaling
                Else
                    TabControl1.Height = 265 * g_DeviceInfo.YScaling
                End If
            End If
        End If
    End Sub

#End Region

End Class
