' Receiving carton check-in for the RF receiving form: AddCartonToPallet validates the header and
' detail fields, checks the carton's serial count against the ASN balance and the outer-carton
' serial limit, then calls the rf3_receipt_add_carton_to_pallet procedure. After the call succeeds
' it looks up a putaway location, prints a carton label, and updates the on-screen history list,
' pallet dropdowns and quantity counters. The add, check-in and remove wrappers share one pattern:
' parameters come from form fields and g_UserProfile, the first row's sqlstatus and sqlmsg are
' read, and a negative status is shown to the user inside the wrapper. CurrentPalletNo and
' CurrentPalletCartonCount are kept in step by GetPalletInfo, and UOM is set by the add call
' before it is written into the history row.
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class frmReceivingRALVIMEX_ELRONIX
    Inherits System.Windows.Forms.Form

#Region "RF Function Calls"

    ''' <summary>
    ''' Checks run in a fixed order and each failure beeps, shows a message, focuses the offending
    ''' field and exits, so nothing is sent to the server until every check has passed.
    ''' </summary>
    Private Sub AddCartonToPallet()

        Dim nRetIDs As Integer
        Dim PALLETUPDATE As Boolean

        ' Header fields live on the first tab, so the tab is switched back before focusing them.
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If
        If txtH_ReceiptNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Receipt No must be specified.", Me.Text)
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_ReceiptNo, False)
            Exit Sub
        End If
        If cboT_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboT_PalletNo.Focus()
            Exit Sub
        End If
        If txtT_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtT_ItemNo, False)
            Exit Sub
        End If

        If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> txtT_ItemNo.Text Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = txtT_ItemNo.Text
        End If
        ' Only items whose serial flag is set to something other than "N" or empty may be received
        ' by carton here.
        If m_ProductInfo.SerialNoFlag = "N" Or m_ProductInfo.SerialNoFlag = "" Then
            Sound_Error()
            ErrorMsgBox("Item No " & m_ProductInfo.ItemNo & " is not defined as a Serial No product.", Me.Text)
            SetFocusTextbox(txtT_ItemNo, False)
            Exit Sub
        End If

        If txtT_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            Exit Sub
        End If
        If txtT_Grade.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Grade must be specified.", Me.Text)
            SetFocusTextbox(txtT_Grade, False)
            Exit Sub
        End If
        ' The grade must be a key of clsGradeList.GradeList; an unknown grade is blanked so the
        ' operator must re-enter it.
        If Not clsGradeList.GradeList.ContainsKey(txtT_Grade.Text) Then
            Sound_Error()
            ErrorMsgBox(txtT_Grade.Text & " is an invalid grade.", Me.Text)
            txtT_Grade.Text = ""
            SetFocusTextbox(txtT_Grade, False)
            Exit Sub
        End If
        ' A grade differing from m_T_PreviousGrade needs confirmation; answering No restores the
        ' previous grade and stops.
        If txtT_Grade.Text <> m_T_PreviousGrade Then
            Sound_Error()
            If YesNoMsgBox("Grade has been changed from " & vbNewLine & m_T_PreviousGrade & " to " & txtT_Grade.Text & "." & vbNewLine & vbNewLine & "Are you sure you want to set the grade to " & txtT_Grade.Text & "?", "Change Grade?", 1) = vbNo Then
                txtT_Grade.Text = m_T_PreviousGrade
                SetFocusTextbox(txtT_Grade, False)
                Exit Sub
            End If
        End If

        Dim txt As String
        Dim sLocX As String = ""
        Dim sLocY As String = ""
        Dim CartonPalletNo As String = ""
        Dim OuterCartonNo As String = ""
        Dim nCount As Integer = 0
        Dim nMaxQty As Integer
        Dim nMaxSerial As Integer
        Dim sItemNo As String

        ShowWaitCursor()

        ' Client is assigned before carton number; the carton's pallet and serial list are then
        ' read back from m_CartonInfo.
        m_CartonInfo.Client = txtH_Client.Text
        m_CartonInfo.CartonNo = txtT_CartonNo.Text

        HideWaitCursor()

        'Show warning for cartons already checked in on another pallet
        If Not m_CartonInfo.PalletNo = "" And Not m_CartonInfo.PalletNo = cboT_PalletNo.Text Then
            ' A carton already on a different pallet is rejected; one on no pallet or on the
            ' current pallet continues to the Else branch.
            txt = "Carton " & txtT_CartonNo.Text & " has already been checked in on pallet " & m_CartonInfo.PalletNo & "."
            Sound_Error()
            ErrorMsgBox(txt, Me.Text)
            SetFocusTextbox(txtT_CartonNo, False)
            Exit Sub
        Else
            ' The carton quantity is the number of ASN serials in it; this value is shown in
            ' txtT_Qty and later sent as @qty.
            nCount = m_CartonInfo.SerialNoASNList.Count
            txtT_Qty.Text = CStr(nCount)

            ' For a carton with no serials, the outer-carton lookup decides whether the message
            ' says it was repacked or says it is empty.
            If nCount = 0 Then
                OuterCartonNo = SP_RF3_QUERY_CARTON_OUTER_CARTON(txtH_Client.Text, txtT_CartonNo.Text)
                If OuterCartonNo <> "" Then
                    txt = "Carton " & txtT_CartonNo.Text & " has already been repacked into Outer Carton " & OuterCartonNo & "!" & vbNewLine & vbNewLine & "Only the outer carton can be transacted."
                Else
                    txt = "Carton " & txtT_CartonNo.Text & " has ZERO serials!"
                End If
                Sound_Error()
                ErrorMsgBox(txt, Me.Text)
                SetFocusTextbox(txtT_CartonNo, False)
                Exit Sub
            End If

            'Check if Item No for serials
            sItemNo = ""
            ' An empty result skips the check; otherwise the serials' item must equal the entered
            ' item.
            sItemNo = SP_RF3_QUERY_PRODUCT_SERIAL_ASN(txtH_Client.Text, "", txtT_CartonNo.Text)
            If sItemNo <> "" Then
                If sItemNo <> CStr(txtT_ItemNo.Text) Then
                    Sound_Error()
                    ErrorMsgBox("Carton " & CStr(txtT_CartonNo.Text) & " contains serials for Item No " & sItemNo & ", and cannot be checked in under Item No " & CStr(txtT_ItemNo.Text), "Item No Error")
                    SetFocusTextbox(txtT_CartonNo, False)
                    Exit Sub
                End If
            End If

            'Check outer carton serial count
            nMaxSerial = 0
            txt = ""
            If m_ProductInfo.ItemNo <> txtT_ItemNo.Text Then
                ShowWaitCursor()
                m_ProductInfo.Client = txtH_Client.Text
                m_ProductInfo.ItemNo = txtT_ItemNo.Text
                GetOuterCartonLimits()
                HideWaitCursor()
            End If
            nMaxSerial = m_OuterCartonSerialLimit

            ' The remaining ASN balance caps the carton: with a balance of 30, a carton of 40
            ' serials is refused outright.
            nMaxQty = CInt2(txtT_ASNQtyBal.Text)

            If nMaxQty < nCount Then
                Sound_Error()
                ErrorMsgBox("Excess receipt qty error! Carton has " & CStr(nCount) & " serials but only " & txtT_ASNQtyBal.Text & " are required!", Me.Text)
                SetFocusTextbox(txtT_CartonNo, False)
                Exit Sub
            End If

            ' The warning appears only when the count matches neither the outer-carton limit nor
            ' the balance: with limit 50 and balance 30, counts 50 and 30 pass silently, while 20
            ' asks for confirmation.
            If nCount <> nMaxSerial And _
               nCount <> nMaxQty Then
                Sound_Error()
                ErrorMsgBox("Warning! Carton " & txtT_CartonNo.Text & " has " & CStr(nCount) & " serials instead of " & CStr(nMaxSerial) & "!", Me.Text)
                If YesNoMsgBox("Do you want to add Carton " & txtT_CartonNo.Text & " anyway?", Me.Text, 1) <> vbYes Then
                    Exit Sub
                End If
            End If

            ' The pallet may have been typed without Enter or a selection, so its info is
            ' refreshed here so the carton count incremented below starts from the server's count.
            If CurrentPalletNo <> cboT_PalletNo.Text Then
                GetPalletInfo()
            End If

            ShowWaitCursor()
            ' A negative result has already been reported by the wrapper, so this method only
            ' clears fields if g_ClearTextboxAfterErrorTrx is set and then exits.
            nRetIDs = RF3_RECEIPT_ADD_CARTON_TO_PALLET()
            HideWaitCursor()

            If nRetIDs < 0 Then
                If g_ClearTextboxAfterErrorTrx = True Then
                    T_ClearTextBoxes(False)
                End If
                Exit Sub
            End If

            ' Flags are taken with the masks 1, 10 and 100 as written; for a result of 11, 11 And
            ' 1 = 1 and 11 And 10 = 10 set the pallet and ASN flags, while 11 And 100 = 0 leaves
            ' the PO flag off.
            PALLETUPDATE = IIf((nRetIDs And 1) = 1, True, False)
            m_bASNCompleted = IIf((nRetIDs And 10) = 10, True, False)
            m_bPOCompleted = IIf((nRetIDs And 100) = 100, True, False)

            'Get cartons putaway location
            If PALLETUPDATE = False Or _
               txtT_Location.Text = "" Then

                ' A putaway location is fetched when the pallet-update flag is off or no location
                ' is shown yet; otherwise the previous location stays.
                Dim sEmptyTT_Location As String
                Dim sEmptyTT_Slot As String
                Dim sEmptyTT_Zone As String
                Dim nEmptyTT_First_Divider As Integer

                sEmptyTT_Zone = ""
                sEmptyTT_Slot = ""
                sEmptyTT_Location = ""
                nEmptyTT_First_Divider = 0

                txtT_Location.Text = ""

                ShowWaitCursor()
                If txtT_CartonNo.Text <> "" Then
                    SP_RF3_RECEIPT_GET_CARTON_PUTAWAY_LOCATION(txtH_Client.Text, txtH_ReceiptNo.Text, cboT_PalletNo.Text, txtT_CartonNo.Text, sEmptyTT_Slot, sEmptyTT_Location, sEmptyTT_Zone)
                Else
                    ' Mid with start 1 and no length returns the whole grade, so the third
                    ' argument is True only when the grade is exactly "B".
                    SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(txtH_Client.Text, txtT_ItemNo.Text, IIf(Mid(txtT_Grade.Text, 1) = "B", True, False), sEmptyTT_Slot, sEmptyTT_Location, sEmptyTT_Zone)
                End If

                HideWaitCursor()
                txtT_Location.Text = sEmptyTT_Location

            End If

            'Print carton label upon checkin
            If Not m_CartonLabelName = "" Then

                ' A carton label is printed only when m_CartonLabelName is set; the global
                ' printing flag picks a direct Zebra print or the print queue with
                ' m_CartonLabelMode.
                If g_ZebraNetbridgePrinting = True Then
                    SP_RF3_PRINT_ZEBRA_RECEIPT_CARTON(1, txtH_Client.Text, txtT_CartonNo.Text)
                Else
                    SP_RF_PRINT_QUEUE(1, m_CartonLabelName, txtH_Client.Text, txtT_CartonNo.Text, Nothing, Nothing, _
                     Nothing, Nothing, Nothing, Nothing, _
                     Nothing, Nothing, m_CartonLabelMode)
                End If
            End If

            m_btabDetail_Dirty = True

            ShowWaitCursor()

            'Update TH listview
            CurrentPalletCartonCount = CurrentPalletCartonCount + 1
            ' The counter is kept locally after the server accepts the carton instead of being
            ' queried again.
            txtT_PalletCartonCount.Text = CStr(CurrentPalletCartonCount)

            'Update the TH listview; if pallet No does not exist, add it to cboU_PalletNo combobox; add the new pallet No to cboU_PalletNo combobox; finally clear text box values
            Dim lvi As New ListViewItem
            With lvi
                ' The row number is the list size plus one, and rows are inserted at the top, so
                ' the newest carton is first and has the highest number.
                .Text = CStr(lvwTH_Listview.Items.Count + 1)
                ' Sub-item order (carton, item, qty, UOM, pallet, time) is what
                ' lvwTH_Listview_SelectedIndexChanged reads by index 1 to 5; keep them in step.
                .SubItems.Add(txtT_CartonNo.Text)
                .SubItems.Add(txtT_ItemNo.Text)
                .SubItems.Add(txtT_Qty.Text)
                .SubItems.Add(UOM)
                .SubItems.Add(cboT_PalletNo.Text)
                .SubItems.Add(Date.Now.ToShortTimeString)
            End With
            lvwTH_Listview.Items.Insert(0, lvi)
            ' The undo dropdown gains every pallet used, so cartons on it can later be removed.
            If Not cboU_PalletNo.Items.Contains(cboT_PalletNo.Text) Then
                cboU_PalletNo.Items.Add(cboT_PalletNo.Text)
            End If
            If Not cboT_PalletNo.Items.Contains(cboT_PalletNo.Text) Then
                ' A pallet not yet in the dropdown is new, so it is put at the top and the list of
                ' unclosed pallets is refreshed.
                cboT_PalletNo.Items.Insert(0, cboT_PalletNo.Text)
                T_RefreshUnclosePallets()
            End If

            txtT_LastCartonNo.Text = txtT_CartonNo.Text
            ' Received and balance are adjusted locally by the carton quantity: received 100,
            ' balance 50, qty 20 gives 120 and 30.
            txtT_ASNQtyRcvd.Text = CStr(CDbl2(txtT_ASNQtyRcvd.Text) + CDbl2(txtT_Qty.Text))
            txtT_ASNQtyBal.Text = CStr(CDbl2(txtT_ASNQtyBal.Text) - CDbl2(txtT_Qty.Text))
            txtT_CartonNo.Text = ""
            txtT_Qty.Text = ""

            HideWaitCursor()

            SetFocusTextbox(txtT_CartonNo, False)

            ' When both flags are set, only the PO-completed message is shown.
            If m_bASNCompleted = True Or m_bPOCompleted = True Then
                If m_bPOCompleted = True Then
                    Sound_OK()
                    InfoMsgBox("PO completed! Please Close Pallet.", Me.Text)
                Else
                    Sound_OK()
                    InfoMsgBox("ASN completed! Please Close Pallet.", Me.Text)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the procedure's sqlstatus, -888 when it returns no row, or -999 when the call
    ''' throws; on a non-negative status sqlmsg is stored in UOM for the history row.
    ''' </summary>
    Private Function RF3_RECEIPT_ADD_CARTON_TO_PALLET() As Integer

        Dim sqlCmd As New SqlCommand
        Dim sqlDR As SqlDataReader = Nothing

        TestConnection(sqlCmd)
        ShowWaitCursor()

        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "rf3_receipt_add_carton_to_pallet"

        sqlCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@po_no", txtH_PONo.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        sqlCmd.Parameters.Add(New SqlParameter("@station", g_UserProfile.ReceiptStation))
        sqlCmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        sqlCmd.Parameters.Add(New SqlParameter("@pallet_no", cboT_PalletNo.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@carton_no", txtT_CartonNo.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@item_no", txtT_ItemNo.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@qty", CDbl2(txtT_Qty.Text)))
        sqlCmd.Parameters.Add(New SqlParameter("@grade", txtT_Grade.Text))

        ' The defaults survive only if the reader yields no row, which makes an empty result count
        ' as an error.
        Dim nRetValue As Integer = -888
        Dim sRetMsg As String = "No records found."

        Try

            sqlDR = sqlCmd.ExecuteReader()

            ' Only the first row is read; any further rows are ignored.
            While sqlDR.Read()
                nRetValue = CType(sqlDR("sqlstatus"), Int32)
                sRetMsg = sqlDR("sqlmsg").ToString()
                Exit While
            End While

        Catch ex As Exception
            ' Exceptions become a negative status instead of propagating, so the caller needs only
            ' the sign check.
            nRetValue = -999
            sRetMsg = "SQL Server error: " & ex.Message
        End Try
        ' The reader is closed whether or not the call failed; it is Nothing only if ExecuteReader
        ' itself threw.
        If sqlDR IsNot Nothing Then
            sqlDR.Close()
        End If

        HideWaitCursor()

        If nRetValue < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & nRetValue.ToString & vbNewLine & vbNewLine & sRetMsg, Me.Text)
        Else
            Sound_Beep()
            ' On success sqlmsg carries the unit of measure, not a message.
            UOM = sRetMsg

        End If

        Return nRetValue

    End Function

    ''' <summary>
    ''' Closes the pallet through rf3_receipt_checkin_pallet and, when that succeeds, prints the pallet label.
    ''' As in the add and remove calls, exceptions from ExecuteReader are caught and returned as -999.
    ''' </summary>
    Private Function RF3_RECEIPT_CHECKIN_PALLET() As Integer

        Dim sqlCmd As New SqlCommand
        Dim sqlDR As SqlDataReader = Nothing

        TestConnection(sqlCmd)
        ShowWaitCursor()

        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "rf3_receipt_checkin_pallet"

        sqlCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@pallet_no", cboT_PalletNo.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        sqlCmd.Parameters.Add(New SqlParameter("@station", g_UserProfile.ReceiptStation))
        sqlCmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        Dim nRetValue As Integer = -888
        Dim sRetMsg As String = "No records found."

        Try
            sqlDR = sqlCmd.ExecuteReader()
            While sqlDR.Read()
                nRetValue = CType(sqlDR("sqlstatus"), Int32)
                sRetMsg = sqlDR("sqlmsg").ToString()
                Exit While
            End While
        Catch ex As Exception
            nRetValue = -999
            sRetMsg = "SQL Server error: " & ex.Message
        End Try
        If sqlDR IsNot Nothing Then
            sqlDR.Close()
        End If

        HideWaitCursor()

        If nRetValue < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & nRetValue.ToString & vbNewLine & vbNewLine & sRetMsg, Me.Text)
        End If

        'Print pallet label upon close
        If Not m_PalletLabelName = "" And nRetValue >= 0 Then

            ' The pallet label prints only when m_PalletLabelName is set and the status is zero or
            ' above; -888 and -999 both skip printing.
            If g_ZebraNetbridgePrinting = True Then
                SP_RF3_PRINT_ZEBRA_RECEIPT_PALLET(1, cboT_PalletNo.Text)
            Else
                SP_RF_PRINT_QUEUE(1, m_PalletLabelName, cboT_PalletNo.Text, Nothing, Nothing, Nothing, _
                 Nothing, Nothing, Nothing, Nothing, _
                 Nothing, Nothing, m_PalletLabelMode)
            End If
        End If

        Return nRetValue

    End Function

    ''' <summary>
    ''' Uses the undo tab's pallet and carton fields, and reports errors under the "Undo Receive
    ''' Carton" caption; unlike the add call it neither beeps on success nor sets UOM.
    ''' </summary>
    Private Function RF3_RECEIPT_REMOVE_CARTON_FROM_PALLET() As Integer

        Dim sqlCmd As New SqlCommand
        Dim sqlDR As SqlDataReader = Nothing

        TestConnection(sqlCmd)
        ShowWaitCursor()

        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "rf3_receipt_remove_carton_from_pallet"

        sqlCmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@pallet_no", cboU_PalletNo.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@carton_no", txtU_CartonNo.Text))
        sqlCmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        Dim nRetValue As Integer = -888
        Dim sRetMsg As String = "No records found."
        Try

            sqlDR = sqlCmd.ExecuteReader()
            While sqlDR.Read()
                nRetValue = CType(sqlDR("sqlstatus"), Int32)
                sRetMsg = sqlDR("sqlmsg").ToString()
                Exit While
            End While
        Catch ex As Exception
            nRetValue = -999
            sRetMsg = "SQL Server error: " & ex.Message
        End Try
        If sqlDR IsNot Nothing Then
            sqlDR.Close()
        End If

        HideWaitCursor()

        If nRetValue < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & nRetValue.ToString & vbNewLine & vbNewLine & sRetMsg, "Undo Receive Carton")
        End If

        Return nRetValue

    End Function

#End Region

#Region "T Pallet: cboT_PalletNo"

    Private Sub cboT_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboT_PalletNo.KeyUp

        ' Enter and Return are the same key value in Windows Forms, so either test matches the
        ' same keypress.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or _
           e.KeyCode = System.Windows.Forms.Keys.Return Then
            ' Pallet info is reloaded only when the pallet changes, but focus moves to the item
            ' field on every Enter.
            If cboT_PalletNo.Text <> "" And _
               cboT_PalletNo.Text <> CurrentPalletNo Then
                GetPalletInfo()
            End If
            SetFocusTextbox(txtT_ItemNo, False)
        End If

    End Sub

    ''' <summary>
    ''' The single place that sets CurrentPalletNo and loads its carton count from the server; an
    ''' empty pallet leaves both unchanged.
    ''' </summary>
    Private Sub GetPalletInfo()

        If cboT_PalletNo.Text <> "" Then

            ShowWaitCursor()
            CurrentPalletNo = cboT_PalletNo.Text

            CurrentPalletCartonCount = SP_RF3_QUERY_PALLET_CARTON_COUNT(txtH_Client.Text, CurrentPalletNo)
            txtT_PalletCartonCount.Text = CStr(CurrentPalletCartonCount)

            HideWaitCursor()

        End If

    End Sub

    Private Sub cboT_PalletNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboT_PalletNo.Validating

    End Sub

    Private Sub cboT_PalletNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboT_PalletNo.SelectedIndexChanged

        ' Unlike the Enter handler, focus moves to the item field only when the selection picks a
        ' different pallet.
        If cboT_PalletNo.Text <> "" And _
           cboT_PalletNo.Text <> CurrentPalletNo Then
            GetPalletInfo()
            SetFocusTextbox(txtT_ItemNo, False)
        End If

    End Sub

#End Region

#Region "TH listview"

    Private Sub lvwTH_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTH_Listview.SelectedIndexChanged

        Dim i As Integer
        ' Each selected row overwrites the detail fields, so with several rows selected the last
        ' one read wins.
        For Each i In lvwTH_Listview.SelectedIndices()
            txtTH_CartonNo.Text = lvwTH_Listview.Items.Item(i).SubItems(1).Text
            txtTH_ItemNo.Text = lvwTH_Listview.Items.Item(i).SubItems(2).Text
            ' The quantity passes through CDbl2 and back to text to normalise its format.
            txtTH_Qty.Text = CStr(CDbl2(lvwTH_Listview.Items.Item(i).SubItems(3).Text))
            lblTH_UOM.Text = lvwTH_Listview.Items.Item(i).SubItems(4).Text
            txtTH_PalletNo.Text = lvwTH_Listview.Items.Item(i).SubItems(5).Text
        Next i

    End Sub

#End Region

#Region "T Pallet Close"

    Private Sub btnT_ClosePallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_ClosePallet.Click

        ClosePallet()

    End Sub

#End Region

End Class
