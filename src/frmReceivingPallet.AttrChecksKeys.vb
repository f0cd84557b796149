' Handles pallet check-in, receipt closing and the keyboard flow through attribute entry on a
' receiving pallet form. RF3_RECEIPT_CONFIRM_CHECKIN_PALLET runs a stored procedure with the
' client, operator and pallet number. It hands the putaway warehouse, location and zone back
' through ByRef arguments, reports any negative status, and then may send a pallet label to print.
' On Enter, attribute text boxes on two tab pages are walked in a fixed order: the first enabled,
' empty box takes focus. Only when every box is filled does focus move to the quantity box on tab
' page 0, where ConfirmQty follows a valid entry.
Imports System.Data.SqlClient
Partial Public Class frmReceivingPallet
    Inherits WMS_RF3_ControlLibrary.CSForm
#Region "Windows Form Designer generated code"

#End Region

#Region "CheckIn Pallet"
    ''' <summary>
    ''' Returns the procedure's RETURN_VALUE on success. If execution throws a SqlException it
    ''' returns -996, and -997 for any other exception. If reading the outputs fails it returns -999
    ''' for a SqlException and -998 for any other error. The three ByRef putaway arguments are
    ''' assigned only when execution succeeds and the output parameters are read, so callers must
    ''' not rely on them after a negative result.
    ''' </summary>
    Private Function RF3_RECEIPT_CONFIRM_CHECKIN_PALLET(ByRef OutPutawayWarehouse As String, ByRef OutPutawayLocation As String, ByRef OutPutawayZone As String) As Integer
        'RF3_RECEIPT_CONFIRM_CHECKIN_PALLET: To CheckIn Pallet
        Dim cmdCheckin As SqlCommand = New SqlCommand
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened.
        Dim odrDataReader As SqlDataReader = Nothing
        Dim intReturnValue As Integer
        Dim strReturnMessage As String
        Dim strSQLStatus As String
        Dim ex As SqlException
        Dim e As Exception

        Call modSQL2K.TestConnection(cmdCheckin)
        ' The wait cursor shown here is hidden at ExitCheckin, which every path reaches, including
        ' the early GoTo jumps.
        Call modUI.ShowWaitCursor()

        cmdCheckin.CommandType = CommandType.StoredProcedure
        cmdCheckin.CommandText = "rf3_receipt_confirm_checkin_pallet" 'Name of the stored procedure

        cmdCheckin.Parameters.Add(New SqlParameter("@client", CType(txtT_Client.Text, String)))
        cmdCheckin.Parameters.Add(New SqlParameter("@operator", CType(g_UserProfile.UserId, String)))
        ' Output parameters need an explicit Size. The status is bounded to 50 characters and the
        ' message to 255.
        cmdCheckin.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmdCheckin.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdCheckin.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmdCheckin.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmdCheckin.Parameters.Add(New SqlParameter("@pallet_no", CType(txtT_PalletNo.Text, String)))
        cmdCheckin.Parameters.Add(New SqlParameter("@putaway_warehouse", SqlDbType.NVarChar, 50))
        cmdCheckin.Parameters("@putaway_warehouse").Direction = ParameterDirection.Output
        cmdCheckin.Parameters.Add(New SqlParameter("@putaway_location", SqlDbType.NVarChar, 50))
        cmdCheckin.Parameters("@putaway_location").Direction = ParameterDirection.Output
        cmdCheckin.Parameters.Add(New SqlParameter("@putaway_zone", SqlDbType.NVarChar, 50))
        cmdCheckin.Parameters("@putaway_zone").Direction = ParameterDirection.Output
        ' The name is arbitrary. Direction ReturnValue is what binds this parameter to the
        ' procedure's RETURN status.
        cmdCheckin.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdCheckin.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        strSQLStatus = ""
        strReturnMessage = ""
        ' Every path below overwrites this value before it is returned.
        intReturnValue = -888

        Try
            ' If execution fails, the reader stays Nothing and the GoTo skips reading the output
            ' parameters altogether.
            odrDataReader = cmdCheckin.ExecuteReader
        Catch ex
            strSQLStatus = CStr(-996)
            ' Implicit conversion turns the text "-996" back into the integer -996, so the message
            ' box and the return value show the same code.
            intReturnValue = strSQLStatus
            strReturnMessage = ExceptionMessage("SQL Exception", ex, cmdCheckin)
            GoTo ExitCheckin
        Catch e
            strSQLStatus = CStr(-997)
            intReturnValue = strSQLStatus
            strReturnMessage = ExceptionMessage("Timeout Error", e)
            GoTo ExitCheckin
        End Try

        Try
            ' Output and return values of a SqlCommand are only filled in once its data reader is
            ' closed, so the close must come before the parameters are read.
            odrDataReader.Read()
            odrDataReader.Close()
            OutPutawayWarehouse = cmdCheckin.Parameters("@putaway_warehouse").Value.ToString
            OutPutawayLocation = cmdCheckin.Parameters("@putaway_location").Value.ToString
            OutPutawayZone = cmdCheckin.Parameters("@putaway_zone").Value.ToString

            strSQLStatus = cmdCheckin.Parameters("@sqlstatus").Value.ToString
            strReturnMessage = cmdCheckin.Parameters("@sqlmsg").Value.ToString
            ' If the procedure returns no status, the value is DBNull and this cast throws, which
            ' lands in the catch below and gives -998.
            intReturnValue = CType(cmdCheckin.Parameters("RETURN_VALUE").Value, Integer)
        Catch ex
            strSQLStatus = CStr(-999)
            intReturnValue = strSQLStatus
            strReturnMessage = ExceptionMessage("SQL Exception", ex, cmdCheckin)
        Catch e
            strSQLStatus = CStr(-998)
            intReturnValue = strSQLStatus
            strReturnMessage = ExceptionMessage("Visual Basic error", e)
        Finally
            ' Closes the reader if an exception was thrown before the normal Close call was
            ' reached.
            If odrDataReader IsNot Nothing AndAlso Not odrDataReader.IsClosed Then odrDataReader.Close()
        End Try

ExitCheckin:
        Call modUI.HideWaitCursor()

        ' Only negative codes are reported, and zero or positive values pass silently. Label
        ' printing below runs only when no negative code was returned, and its result does not
        ' change the value returned.
        If intReturnValue < 0 Then
            Call modSound.Sound_Error()
            Call modUI.ErrorMsgBox("Error : " & strSQLStatus & ControlChars.NewLine & ControlChars.NewLine & strReturnMessage, "Confirm CheckIn Pallet")
        End If

        'Print Receipt Pallet Label.
        If intReturnValue < 0 OrElse m_ClientInfo.CustomisationCode = "BELDAVIK" Or m_ClientInfo.CustomisationCode = "2" Then
            'Do nothing.
        Else
            ' An empty label name means no pallet label is printed. The customisation codes
            ' "BELDAVIK" and "2" skip printing altogether.
            If m_PalletLabelName <> "" Then
                ' With the Zebra flag set, the label goes straight to the Zebra routine with the
                ' pallet number. Otherwise it is queued by label name and mode, with the unused
                ' slots passed as Nothing.
                If g_ZebraNetbridgePrinting = True Then
                    SP_RF3_PRINT_ZEBRA_RECEIPT_PALLET(1, txtT_PalletNo.Text)
                Else
                    SP_RF_PRINT_QUEUE(1, m_PalletLabelName, txtT_PalletNo.Text, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, m_PalletLabelMode)
                End If
            End If
        End If

        Return intReturnValue

    End Function
#End Region

    Private Sub btnU_Remove_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'Remove an item from a pallet.

        Call RemoveItemFromPallet()

    End Sub

    Private Sub RemoveItemFromPallet()

        Call Sound_Error()
        Call ErrorMsgBox("Function not implemented!", "Error!")

    End Sub
    ''' <summary>
    ''' Does the same as the Clear button: it resets the form and puts the cursor back in the pallet
    ''' number box.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        Call ClearAll()
        SetFocusTextbox(Me.txtT_PalletNo, False)
    End Sub
    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click

    End Sub
    Private Sub btnT_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Clear.Click
        Call ClearAll()
        SetFocusTextbox(Me.txtT_PalletNo, False)
    End Sub
    ''' <summary>
    ''' Checks the client first and then the receipt number. The first empty one shows an error and
    ''' takes focus. The header, attribute and transaction pages are cleared only when the close
    ''' call returns 0; any other code leaves the entries in place so the user can try again.
    ''' </summary>
    Private Sub CloseReceipt()
        Dim intReturnCode As Integer

        If txtT_Client.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(Me.txtT_Client, False)
            Exit Sub
        End If

        If txtH_ReceiptNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Receipt No must be specified.", Me.Text)
            SetFocusTextbox(Me.txtH_ReceiptNo, False)
            Exit Sub
        End If
        intReturnCode = RF3_RECEIPT_CLOSE_RECEIPT()
        If intReturnCode = 0 Then
            Call ClearHeaderPage()
            Call ClearAttr1Page()
            Call ClearTrxPage(False)
            SetFocusTextbox(Me.txtH_ReceiptNo, False)
        End If

    End Sub

    ''' <summary>
    ''' Passes the CancelEventArgs through so the shared ClosingForm routine can set Cancel and keep
    ''' the form open.
    ''' </summary>
    Private Sub frmReceivingCartonLORBEVEL_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Call ClosingForm(Me, e)
    End Sub
    ''' <summary>
    ''' Ticks the bonded box when the grade starts with "B": "B12" checks it, while "A1" or an empty
    ''' grade clears it.
    ''' </summary>
    Private Sub PostProcess_Grade()
        If Mid(txtT_Grade.Text, 1, 1) = "B" Then
            chkT_BondedStatus.Checked = True
        Else
            chkT_BondedStatus.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Reacts only to Enter. If DI_ProcessQtyText returns -1, the entry lacked the client's data
    ''' identifier prefix and the text is kept. Any other non-zero result means the value was not
    ''' numeric, and the box is cleared. A successful but empty box exits quietly without
    ''' confirming.
    ''' </summary>
    Private Sub txtT_Qty_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_Qty.KeyUp
        Dim intReturnValue As Integer
        Dim txt As String = ""

        intReturnValue = 0

        If e.KeyCode = Keys.Enter Then

            Call ProcessText2(txtT_Qty)
            ' Captured before DI_ProcessQtyText runs, so the error message quotes the entry as the
            ' user scanned it.
            txt = txtT_Qty.Text
            intReturnValue = DI_ProcessQtyText(txtT_Qty, m_ClientInfo.DataIdentifier.DI_Qty, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode)
            If intReturnValue <> 0 Then
                Call Sound_Error()
                If intReturnValue = -1 Then
                    Call ErrorMsgBox("""" & txt & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_Qty & """!", Me.Text)
                Else
                    Call ErrorMsgBox("""" & txt & """ does not contain a valid numeric value!", Me.Text)
                    txtT_Qty.Text = ""
                End If
                SetFocusTextbox(txtT_Qty, False)
                Exit Sub
            Else
                If txtT_Qty.Text = "" Then
                    Exit Sub
                End If
            End If

            'Confirm Pallet Qty entered.
            Call ConfirmQty()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the Back button on each of the three attribute pages and returns to
    ''' whatever page was shown before.
    ''' </summary>
    Private Sub btnA_Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA1_Back.Click, btnA2_Back.Click, btnA3_Back.Click
        Call SwitchTabPage(PreviousTabControlPage, True)
    End Sub
    ''' <summary>
    ''' Fixed tab indices used across the form: 0 is the transaction page, 1 details, 2 header, and
    ''' 4 the second attribute page.
    ''' </summary>
    Private Sub btnA1_Header_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA1_Header.Click, btnA2_Header.Click, btnA3_Header.Click
        Call SwitchTabPage(2, True)
    End Sub
    Private Sub btnA1_Details_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA1_Details.Click, btnA2_Details.Click, btnA3_Details.Click
        Call SwitchTabPage(1, True)
    End Sub
    Private Sub btnA1_Trx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnA1_Trx.Click, btnA2_Trx.Click, btnA3_Trx.Click
        Call SwitchTabPage(0, True)
    End Sub
    Private Sub btnH_SaveReceipt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_SaveReceipt.Click

    End Sub

    Private Function SaveReceiptHeader() As Integer

    End Function
    ''' <summary>
    ''' The counter starts at -1 so the first page is index 0. Pages 0 to 9 keep their captions and
    ''' any later page is blanked; with 12 pages, the last two lose their text.
    ''' </summary>
    Private Sub InitTabCaptions()
        Dim iTabPage As Integer = -1
        Dim myTabPage As TabPage

        For Each myTabPage In Me.TabControl1.TabPages
            iTabPage = iTabPage + 1
            If iTabPage > 9 Then
                myTabPage.Text = ""
            End If
        Next

    End Sub
    Private Sub txtT_Grade_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_Grade.KeyUp

    End Sub
    ''' <summary>
    ''' Returns -1 and moves focus only when the box is enabled and empty. A disabled box never
    ''' blocks, even if it is empty.
    ''' </summary>
    Private Function FocusUnfilledAttribute(ByRef InTextbox As TextBox) As Integer

        If InTextbox.Enabled = True And InTextbox.Text = "" Then
            InTextbox.Focus()
            Return -1
        End If

        Return 0

    End Function
    ''' <summary>
    ''' Applies the same test as FocusUnfilledAttribute but leaves focus where it is, for checks
    ''' that must not move the cursor.
    ''' </summary>
    Private Function CheckUnfilledAttribute(ByRef InTextbox As TextBox) As Integer

        If InTextbox.Enabled = True And InTextbox.Text = "" Then
            Return -1
        End If

        Return 0

    End Function
    ''' <summary>
    ''' Returns -1 at the first enabled, empty box on the first attribute page, in the same order
    ''' the key handler walks them. The custom lot number counts only when the checkbox passed in is
    ''' ticked.
    ''' </summary>
    Private Function CheckFocusTabAttribute1(ByRef InBondedStatus_CHECKBOX As CheckBox) As Integer

        If CheckUnfilledAttribute(txtA1_BatchNo) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA1_LotNo) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA1_ExpiryDate) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA1_MfgDate) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA1_ItemClass) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA1_ItemColor) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA1_ItemSize) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA1_CountryOrigin) < 0 Then
            Return -1
        End If
        If InBondedStatus_CHECKBOX.Checked = True Then
            'Mandatory Custom Lot No field if Bonded Status is checked.
            If CheckUnfilledAttribute(txtA1_CustomLotNo) < 0 Then
                Return -1
            End If
        End If

        Return 0

    End Function
    ''' <summary>
    ''' Covers the same boxes, in the same order, as the second page's Enter handler. The first
    ''' page's handler uses it to decide whether to jump to page 4.
    ''' </summary>
    Private Function CheckFocusTabAttribute2() As Integer

        If CheckUnfilledAttribute(txtA2_CatchWeight) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA2_ItemHeight) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA2_ItemWidth) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA2_ItemDepth) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA2_ItemWeight) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA2_PPQPacking) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA2_PPQQty) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA2_Supplier) < 0 Then
            Return -1
        End If
        If CheckUnfilledAttribute(txtA2_Owner) < 0 Then
            Return -1
        End If

        Return 0

    End Function
    Private Sub txtA1_ExpiryDate_DateConversionError(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtA1_ExpiryDate.DateConversionError

    End Sub
    ''' <summary>
    ''' Walks the first page's boxes in a fixed order and stops at the first enabled, empty one.
    ''' Here the custom lot number is checked whenever it is enabled, whatever the bonded state.
    ''' Once the page is complete, focus goes either to the second page or to quantity entry.
    ''' </summary>
    Private Sub txtA1_Attributes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA1_ExpiryDate.KeyUp, txtA1_LotNo.KeyUp, txtA1_BatchNo.KeyUp, txtA1_ItemSize.KeyUp, txtA1_ItemColor.KeyUp, txtA1_ItemClass.KeyUp, txtA1_MfgDate.KeyUp, txtA1_CountryOrigin.KeyUp, txtA1_CustomLotNo.KeyUp
        If e.KeyCode = Keys.Enter Then

            If Me.FocusUnfilledAttribute(Me.txtA1_BatchNo) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA1_LotNo) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA1_ExpiryDate) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA1_MfgDate) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA1_ItemClass) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA1_ItemColor) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA1_ItemSize) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA1_CountryOrigin) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA1_CustomLotNo) < 0 Then
                Exit Sub
            End If

            ' If any second-page box is unfilled, switches to page 4 and focuses the first gap.
            ' For example, if only the supplier is empty, the cursor lands on txtA2_Supplier.
            If CheckFocusTabAttribute2() < 0 Then
                Call Me.SwitchTabPage(4, True)
                If Me.FocusUnfilledAttribute(Me.txtA2_CatchWeight) < 0 Then
                    Exit Sub
                End If
                If Me.FocusUnfilledAttribute(Me.txtA2_ItemHeight) < 0 Then
                    Exit Sub
                End If
                If Me.FocusUnfilledAttribute(Me.txtA2_ItemWidth) < 0 Then
                    Exit Sub
                End If
                If Me.FocusUnfilledAttribute(Me.txtA2_ItemDepth) < 0 Then
                    Exit Sub
                End If
                If Me.FocusUnfilledAttribute(Me.txtA2_ItemWeight) < 0 Then
                    Exit Sub
                End If
                If Me.FocusUnfilledAttribute(Me.txtA2_PPQPacking) < 0 Then
                    Exit Sub
                End If
                If Me.FocusUnfilledAttribute(Me.txtA2_PPQQty) < 0 Then
                    Exit Sub
                End If
                If Me.FocusUnfilledAttribute(Me.txtA2_Supplier) < 0 Then
                    Exit Sub
                End If
                If Me.FocusUnfilledAttribute(Me.txtA2_Owner) < 0 Then
                    Exit Sub
                End If
            Else
                Call Me.SwitchTabPage(0, True)
                SetFocusTextbox(Me.txtT_Qty, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks only the second page's boxes and does not go back over the first page. When all are
    ''' filled, it returns to the transaction page with the cursor in the quantity box.
    ''' </summary>
    Private Sub txtA2_Attributes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA2_CatchWeight.KeyUp, txtA2_PPQQty.KeyUp, txtA2_PPQPacking.KeyUp, txtA2_ItemWeight.KeyUp, txtA2_ItemDepth.KeyUp, txtA2_ItemWidth.KeyUp, txtA2_ItemHeight.KeyUp, txtA2_Supplier.KeyUp, txtA2_Owner.KeyUp
        If e.KeyCode = Keys.Enter Then
            If Me.FocusUnfilledAttribute(Me.txtA2_CatchWeight) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA2_ItemHeight) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA2_ItemWidth) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA2_ItemDepth) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA2_ItemWeight) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA2_PPQPacking) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA2_PPQQty) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA2_Supplier) < 0 Then
                Exit Sub
            End If
            If Me.FocusUnfilledAttribute(Me.txtA2_Owner) < 0 Then
                Exit Sub
            End If
            Call SwitchTabPage(0, True)
            SetFocusTextbox(Me.txtT_Qty, False)
        End If
    End Sub

End Class
