' Handles the Repack tab of a receiving form, where operators open an outer carton and scan inner
' cartons into it through stored procedures. GetOuterCartonLimits fills m_OuterCartonSerialLimit
' and m_OuterCartonInnerCartonLimit from the product's "OUTER" unit of measure. SwitchTabPage uses
' these limits as a gate: it refuses to enter Repack while the serial limit is zero, and refuses
' to leave while Panel_R is enabled. CreateOuterCarton checks the header and ASN fields, then
' either reuses an existing carton that matches warehouse, location, pallet, item and grade, or
' creates one through RF3_RECEIPT_CREATE_OUTER_CARTON, and only then enables Panel_R. Each RF3_
' wrapper builds a stored procedure command, reads its output and return values, turns exceptions
' into -999, and reports errors by sound and message box.
Partial Class frmReceivingRALVIMEX_ELRONIX
    Inherits System.Windows.Forms.Form

#Region "Page Variables Declaration"

#End Region

    ''' <summary>
    ''' Returns the procedure's return value, where zero means success, or -999 when the call
    ''' throws. Only a zero result changes the screen: the inner carton is listed, its quantity is
    ''' added to the outer carton quantity, limit messages are shown, and the inner carton box is
    ''' cleared for the next scan.
    ''' </summary>
    Private Function RF3_RECEIPT_ADD_INNER_CARTON_TO_OUTER_CARTON() As Int32
        Dim cmCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim drSQL2 As SqlClient.SqlDataReader = Nothing

        TestConnection(cmCmd)
        ShowWaitCursor()

        '
        ' Specify the stored proc to run
        '
        With cmCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_receipt_add_inner_carton_to_outer_carton"

            '
            ' Add user command parameters
            '
            .Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            '
            'OUTPUT Pramater
            '
            .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.InputOutput
            .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.InputOutput

            .Parameters.Add(New SqlClient.SqlParameter("@inner_carton_no", txtR_InnerCartonNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@outer_carton_no", txtR_OuterCartonNo.Text))

            ' The return value is the status code this method hands back; callers only compare it
            ' with zero.
            .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End With

        '
        ' Execute query on database and process results
        '
        Dim iRetVal As Int32
        Dim sRetStatus As String = ""
        Dim sRetMsg As String = ""

        Try
            drSQL2 = cmCmd.ExecuteReader

            ' Get output parameters
            drSQL2.Read()
            ' A SqlCommand only fills its output and return parameters once the reader is closed,
            ' so this Close must come before the parameter reads below.
            drSQL2.Close()

            sRetStatus = cmCmd.Parameters("@sqlstatus").Value.ToString
            sRetMsg = cmCmd.Parameters("@sqlmsg").Value.ToString

            iRetVal = CInt(cmCmd.Parameters("RETURN_VALUE").Value)

        Catch ex As Exception
            If drSQL2 IsNot Nothing Then drSQL2.Close()
            ' -999 marks a failure before or during the call, such as a lost connection, and is
            ' kept apart from codes returned by the procedure.
            iRetVal = -999
            sRetMsg = "SQL Server error: " & ex.Message
        End Try

        ' The wait cursor is hidden on both the success and failure paths, before any message box
        ' appears.
        HideWaitCursor()

        If iRetVal <> 0 Then
            Call Sound_Error()
            ' On failure the form is left unchanged, so the rejected inner carton number stays in
            ' its box for correction.
            ErrorMsgBox("Error : " & iRetVal.ToString & vbCrLf & vbCrLf & sRetMsg, Me.Text)
        Else
            ' The list grows only after a zero return, so its row count, which the inner carton
            ' limit check below relies on, includes the carton just added.
            AddInnerCartonListView(txtR_InnerCartonNo.Text)
            ' The running total comes from the two boxes. Example: outer quantity "20" and inner
            ' quantity "5" give 25, which is written back into the outer quantity box.
            Dim IQty As Integer = CInt2((txtR_OuterCartonQty.Text)) + CInt2((txtR_InnerCartonQty.Text))
            txtR_OuterCartonQty.Text = IQty

            Dim sMsg As String = ""
            ' Checks run in priority order: serial limit, then inner carton count, then ASN
            ' balance, and only the first match shows a message. The carton has already been added
            ' either way. Example: with a limit of 100, a total of 100 gives an info message with
            ' the OK sound, and a total of 105 gives the EXCEEDED error.
            If IQty >= m_OuterCartonSerialLimit Then
                If IQty = m_OuterCartonSerialLimit Then
                    sMsg = "Max number of serials added (" & m_OuterCartonSerialLimit & "). No additional inner cartons should be added to outer carton " & txtR_OuterCartonNo.Text & "."
                    Call Sound_OK()
                    InfoMsgBox(sMsg, Me.Text)
                Else
                    sMsg = "Max number of serials for outer carton " & txtR_OuterCartonNo.Text & " has been EXCEEDED (" & m_OuterCartonSerialLimit & ")!"
                    Call Sound_Error()
                    ErrorMsgBox(sMsg, Me.Text)
                End If
            ElseIf lvwR_InnerCartonList.Items.Count >= m_OuterCartonInnerCartonLimit Then
                If lvwR_InnerCartonList.Items.Count = m_OuterCartonInnerCartonLimit Then
                    sMsg = "Max number of inner cartons added (" & m_OuterCartonInnerCartonLimit & "). No additional inner cartons should be added to outer carton " & txtR_OuterCartonNo.Text & "."
                    Call Sound_OK()
                    InfoMsgBox(sMsg, Me.Text)
                Else
                    sMsg = "Max number of inner cartons for outer carton " & txtR_OuterCartonNo.Text & " has been EXCEEDED (" & m_OuterCartonInnerCartonLimit & ")!"
                    Call Sound_Error()
                    ErrorMsgBox(sMsg, Me.Text)
                End If
            ElseIf IQty = CInt2((txtT_ASNQtyBal.Text)) Then
                sMsg = "Qty required reached (" & txtT_ASNQtyBal.Text & ")." & vbCrLf & vbCrLf & _
                       "No additional inner cartons need be added into the outer carton."
                Call Sound_OK()
                InfoMsgBox(sMsg, Me.Text)
            End If
            ' After any successful add, whatever message appeared, the inner carton box is cleared
            ' and focused for the next scan.
            txtR_InnerCartonNo.Text = ""
            SetFocusTextbox(txtR_InnerCartonNo, False)
        End If

        Return iRetVal
    End Function

    ''' <summary>
    ''' Inserting at index 0 puts the newest carton at the top. Its sequence number is the count
    ''' before insertion plus one, so existing rows keep their numbers. Example: with 3 rows, the
    ''' new row is numbered 4 and shown first.
    ''' </summary>
    Private Sub AddInnerCartonListView(ByVal InCartonNo As String)
        Dim lstItem As ListViewItem
        lstItem = New ListViewItem
        With lstItem
            .Text = lvwR_InnerCartonList.Items.Count + 1
            .SubItems.Add(InCartonNo)
        End With
        lvwR_InnerCartonList.Items.Insert(0, lstItem)
    End Sub

    Private Sub btnR_AddInnerCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnR_AddInnerCarton.Click
        AddInnerCartonToOuterCarton()
    End Sub

    ''' <summary>
    ''' Works in two phases: first the rules for leaving CurrentTabControlPage, then the setup of
    ''' the target page. Each blocked move resets TabControl1 to the current page and exits before
    ''' CurrentTabControlPage is updated.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, _
                                   Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Int32
        'out-of-page clean up
        Select Case CurrentTabControlPage
            Case 0 'Header
                ' Check if mandatory fields have been entered
                If InTargetTabPage <> 0 Then
                    ' Leaving the header with client and receipt filled but status still blank
                    ' loads the receipt, so later tabs see its status.
                    If txtH_Client.Text <> "" And txtH_ReceiptNo.Text <> "" And txtH_Status.Text = "" Then GetReceiptRecord()
                End If
            Case 3 'Repack
                ' Check if any pending repack
                If InTargetTabPage <> 3 And Panel_R.Enabled Then
                    Call Sound_Error()
                    ErrorMsgBox("Repack has been started and must be completed!", Me.Text)
                    TabControl1.SelectedIndex = CurrentTabControlPage
                    Exit Function
                End If
        End Select

        Select Case InTargetTabPage
            Case 0 'Header
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
            Case 1 'Detail
                MenuItem1.Text = ""
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = False
                MenuItem2.Enabled = True
                ' The detail page is reloaded only when it has been marked dirty, which avoids a
                ' query on every visit.
                If m_btabDetail_Dirty = True Then
                    D_Refresh()
                End If
            Case 2 'ASN Location
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False

                ' Focus goes to the first empty field in the order pallet, then item; when both
                ' are filled it goes to the carton number.
                If cboT_PalletNo.Text = "" Then
                    cboT_PalletNo.Focus()
                Else
                    If txtT_ItemNo.Text = "" Then
                        SetFocusTextbox(txtT_ItemNo, False)
                    Else
                        SetFocusTextbox(txtT_CartonNo, False)
                    End If
                End If
            Case 3 'Repack
                ' The entry checks run in this order: blank status, closed or cancelled, ASN or PO
                ' completed, no item, then no OUTER limit. The first that fails refuses the tab.
                If txtH_Status.Text = "" Then
                    Call Sound_Error()
                    ErrorMsgBox("Receipt status is not in DATA ENTRY or WAITING mode.", Me.Text)
                    Me.TabControl1.SelectedIndex = CurrentTabControlPage
                    Exit Function
                ElseIf txtH_Status.Text = "CLOSED" Or txtH_Status.Text = "CANCELLED" Then
                    Call Sound_Error()
                    ErrorMsgBox("Receipt is already " & txtH_Status.Text & ".", Me.Text)
                    Me.TabControl1.SelectedIndex = CurrentTabControlPage
                    Exit Function
                ElseIf m_bASNCompleted = True Or m_bPOCompleted = True Then
                    Call Sound_Error()
                    ErrorMsgBox("Receipt has been fully picked.", Me.Text)
                    Me.TabControl1.SelectedIndex = CurrentTabControlPage
                    Exit Function
                ElseIf m_ProductInfo.ItemNo = "" Then
                    Call Sound_Error()
                    ErrorMsgBox("Item No must be specified before Repack can be triggered.", Me.Text)
                    Me.TabControl1.SelectedIndex = CurrentTabControlPage
                    Exit Function
                ElseIf m_OuterCartonSerialLimit = 0 Then
                    Call Sound_Error()
                    ErrorMsgBox("Item " & m_ProductInfo.ItemNo & " does not have the uom 'OUTER' defined, which is required for Repack!", Me.Text)
                    Me.TabControl1.SelectedIndex = CurrentTabControlPage
                    Exit Function
                Else
                    MenuItem1.Text = ""
                    MenuItem2.Text = ""
                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = False

                    'Populate listview with current inner cartons associated with this outer carton
                    If m_RefreshInnerCartonListView Then RefreshInnerCartonListView()

                    If txtR_OuterCartonNo.Text = "" Then
                        'No outer carton no captured
                        SetFocusTextbox(txtR_OuterCartonNo, False)
                    Else
                        ' With a carton number but Panel_R disabled, the carton has not yet been
                        ' opened, so focus returns to the outer carton number.
                        If Panel_R.Enabled Then
                            'Outer carton no captured & panel enabled; focus on inner carton no
                            SetFocusTextbox(txtR_InnerCartonNo, False)
                        Else
                            SetFocusTextbox(txtR_OuterCartonNo, False)
                        End If
                    End If
                End If

            Case 4 'Putaway
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False

            Case 5 'Misc
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
            Case 6
                ' The selection is first put back to the current page, then the user's carton and
                ' item config values are blanked before the other form opens.
                TabControl1.SelectedIndex = CurrentTabControlPage
                CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_CARTON_NO", "")
                CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_ITEM_NO", "")
                m_LastActiveControlName = "TabControl1_SERIALS"
                OpenForm("frmMiscRecordSerialCartonRALVIMEX_WELTAVEX", False)
        End Select

        If InSetSelectedIndexFlag Then
            'If this function sets the selected index of the tabcontrol directly, then update CurrentTabControlPage
            'accordingly; otherwise the TabControl1_OnOnSelectedIndexChanged event that follows will set 
            'CurrentTabControlPage to TabControl1.SelectedIndex thereby aborting CurrentTabControlPage setting 
            'within this proc
            PreviousTabControlPage = CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If

        ' The current page is read back from the control, so on the path that skips setting the
        ' index it reflects whatever the user clicked.
        CurrentTabControlPage = TabControl1.SelectedIndex
    End Function

    Private Sub btnR_CreateOuterCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnR_CreateOuterCarton.Click
        ' Only one outer carton may be open at a time, and a non-empty outer carton box counts as
        ' open.
        If txtR_OuterCartonNo.Text <> "" Then
            Call Sound_Error()
            ErrorMsgBox("Please close existing Outer Carton before creating a new Outer Carton.", Me.Text)
            SetFocusTextbox(txtR_OuterCartonNo, False)
        Else
            CreateOuterCarton()
        End If
    End Sub

    ''' <summary>
    ''' Fields are checked in the order client, pallet, item, grade. The tab holding the missing
    ''' field is selected (0 is header, 2 is ASN Location), and creation stops there.
    ''' </summary>
    Private Sub CreateOuterCarton()
        If txtH_Client.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            Me.TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_Client, False)
        ElseIf cboT_PalletNo.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            Me.TabControl1.SelectedIndex = 2
            cboT_PalletNo.Focus()
        ElseIf txtT_ItemNo.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Item no must be specified.", Me.Text)
            Me.TabControl1.SelectedIndex = 2
            SetFocusTextbox(txtT_ItemNo, False)
        ElseIf txtT_Grade.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Grade must be specified.", Me.Text)
            Me.TabControl1.SelectedIndex = 2
            SetFocusTextbox(txtT_Grade, False)
        Else

            ' Whatever the box holds after this call is the carton number used by every step
            ' below.
            If txtR_OuterCartonNo.Text = "" Then
                RF3_GET_NEW_OUTER_CARTON_NO()
            End If

            ShowWaitCursor()
            ' The wait cursor wraps these two assignments; the warehouse, location, pallet, item,
            ' grade and inner carton list are read from m_OuterCartonInfo only after both are set.
            m_OuterCartonInfo.Client = txtH_Client.Text
            m_OuterCartonInfo.OuterCartonNo = txtR_OuterCartonNo.Text
            HideWaitCursor()

            ' A non-empty inner carton list is treated as an existing carton. It must match the
            ' user's warehouse, the receipt station, the pallet, the item and the grade, in that
            ' order, and the first mismatch exits with Panel_R still disabled. An empty list leads
            ' to a create call, and any non-zero result from that call also exits.
            If m_OuterCartonInfo.InnerCartonNoList.Count > 0 Then
                'Carton already exists
                If m_OuterCartonInfo.Warehouse <> g_UserProfile.Warehouse Then
                    Call Sound_Error()
                    ErrorMsgBox("Outer carton " & txtR_OuterCartonNo.Text & " is already in warehouse " & m_OuterCartonInfo.Warehouse & "!", Me.Text)
                    SetFocusTextbox(txtR_OuterCartonNo, False)
                    Exit Sub
                ElseIf m_OuterCartonInfo.Location <> g_UserProfile.ReceiptStation Then
                    Call Sound_Error()
                    ErrorMsgBox("Outer carton " & txtR_OuterCartonNo.Text & " is already in location " & m_OuterCartonInfo.Location & "!", Me.Text)
                    SetFocusTextbox(txtR_OuterCartonNo, False)
                    Exit Sub
                ElseIf m_OuterCartonInfo.PalletNo <> cboT_PalletNo.Text Then
                    Call Sound_Error()
                    ErrorMsgBox("Outer carton " & txtR_OuterCartonNo.Text & " is already on pallet " & m_OuterCartonInfo.PalletNo & "!", Me.Text)
                    SetFocusTextbox(txtR_OuterCartonNo, False)
                    Exit Sub
                ElseIf m_OuterCartonInfo.ItemNo <> txtT_ItemNo.Text Then
                    Call Sound_Error()
                    ErrorMsgBox("Outer carton " & txtR_OuterCartonNo.Text & _
                                " is already configured for item " & m_OuterCartonInfo.ItemNo & _
                                " and cannot include " & txtT_ItemNo.Text & " items!", Me.Text)
                    SetFocusTextbox(txtR_OuterCartonNo, False)
                    Exit Sub
                ElseIf m_OuterCartonInfo.Grade <> txtT_Grade.Text Then
                    Call Sound_Error()
                    ErrorMsgBox("Outer carton " & txtR_OuterCartonNo.Text & _
                                " is already configured for grade " & m_OuterCartonInfo.Grade & _
                                " and cannot include items of grade " & txtT_Grade.Text & "!", Me.Text)
                    SetFocusTextbox(txtR_OuterCartonNo, False)
                    Exit Sub
                Else
                    ' Reusing an existing carton needs its inner cartons reloaded into the list.
                    m_RefreshInnerCartonListView = True
                End If
            ElseIf RF3_RECEIPT_CREATE_OUTER_CARTON() <> 0 Then
                SetFocusTextbox(txtR_OuterCartonNo, False)
                Exit Sub
            End If

            ' Panel_R is enabled only after a matching carton is found or a new one is created;
            ' SwitchTabPage reads this flag to keep the operator in Repack.
            Panel_R.Enabled = True
            RefreshInnerCartonListView()

            'Set focus in innercarton field
            SetFocusTextbox(txtR_InnerCartonNo, False)
        End If
    End Sub

    ''' <summary>
    ''' Creates the outer carton with the user's warehouse, the receipt station as location, and the
    ''' pallet, item and grade from the ASN Location tab. It follows the same execute, read
    ''' parameters and map -999 pattern as the other wrappers, and returns the procedure's code.
    ''' </summary>
    Private Function RF3_RECEIPT_CREATE_OUTER_CARTON() As Int32
        Dim cmCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim drSQL2 As SqlClient.SqlDataReader = Nothing

        TestConnection(cmCmd)
        ShowWaitCursor()

        '
        ' Specify the stored proc to run
        '
        With cmCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_receipt_create_outer_carton"

            '
            ' Add user command parameters
            '

            .Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            '
            'OUTPUT Pramater
            '
            .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.InputOutput
            .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.InputOutput

            .Parameters.Add(New SqlClient.SqlParameter("@warehouse", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlClient.SqlParameter("@location", g_UserProfile.ReceiptStation))
            .Parameters.Add(New SqlClient.SqlParameter("@pallet_no", cboT_PalletNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@outer_carton_no", txtR_OuterCartonNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@item_no", txtT_ItemNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@grade", txtT_Grade.Text))

            .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End With

        '
        ' Execute query on database and process results
        '
        Dim iRetVal As Int32
        Dim sRetStatus As String = ""
        Dim sRetMsg As String = ""

        Try
            drSQL2 = cmCmd.ExecuteReader

            ' Get output parameters
            drSQL2.Read()
            ' Closing the reader first is what makes the output and return parameters below
            ' readable.
            drSQL2.Close()

            sRetStatus = cmCmd.Parameters("@sqlstatus").Value.ToString
            sRetMsg = cmCmd.Parameters("@sqlmsg").Value.ToString

            iRetVal = CInt(cmCmd.Parameters("RETURN_VALUE").Value)

        Catch ex As Exception
            If drSQL2 IsNot Nothing Then drSQL2.Close()
            iRetVal = -999
            sRetMsg = "SQL Server error: " & ex.Message
        End Try

        HideWaitCursor()

        If iRetVal <> 0 Then
            Call Sound_Error()
            ErrorMsgBox("Error : " & iRetVal.ToString & vbCrLf & vbCrLf & sRetMsg, Me.Text)
        Else
            Call Sound_OK()
            ' The flag is set before the refresh so the new carton's list is loaded.
            m_RefreshInnerCartonListView = True
            RefreshInnerCartonListView()
        End If

        Return iRetVal
    End Function

    ''' <summary>
    ''' Sends only client, operator and outer carton number, and returns the procedure's code or
    ''' -999. On success it shows a message describing the carton as empty and deleted; the form
    ''' fields are left as they are.
    ''' </summary>
    Private Function RF3_RECEIPT_DELETE_OUTER_CARTON() As Int32
        Dim cmCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim drSQL2 As SqlClient.SqlDataReader = Nothing

        TestConnection(cmCmd)
        ShowWaitCursor()

        '
        ' Specify the stored proc to run
        '
        With cmCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_receipt_delete_outer_carton"

            '
            ' Add user command parameters
            '
            .Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            '
            'OUTPUT Pramater
            '
            .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.InputOutput
            .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.InputOutput

            .Parameters.Add(New SqlClient.SqlParameter("@outer_carton_no", txtR_OuterCartonNo.Text))

            .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End With

        '
        ' Execute query on database and process results
        '
        Dim iRetVal As Int32
        Dim sRetStatus As String = ""
        Dim sRetMsg As String = ""

        Try
            drSQL2 = cmCmd.ExecuteReader

            ' Get output parameters
            drSQL2.Read()
            ' The same close-before-read order applies here for the output parameters.
            drSQL2.Close()

            sRetStatus = cmCmd.Parameters("@sqlstatus").Value.ToString
            sRetMsg = cmCmd.Parameters("@sqlmsg").Value.ToString

            iRetVal = CInt(cmCmd.Parameters("RETURN_VALUE").Value)

        Catch ex As Exception
            If drSQL2 IsNot Nothing Then drSQL2.Close()
            iRetVal = -999
            sRetMsg = "SQL Server error: " & ex.Message
        End Try

        HideWaitCursor()

        If iRetVal <> 0 Then
            Call Sound_Error()
            ErrorMsgBox("Error : " & iRetVal.ToString & vbCrLf & vbCrLf & sRetMsg, Me.Text)
        Else
            Call Sound_OK()
            InfoMsgBox("Empty outer carton " & txtR_OuterCartonNo.Text & " deleted.", Me.Text)
        End If

        Return iRetVal
    End Function

    ''' <summary>
    ''' Both limits are reset to zero first, so an item with no "OUTER" entry leaves zeros, which
    ''' SwitchTabPage treats as blocking Repack. The first entry whose UOM is exactly "OUTER" wins.
    ''' Example: LUOMQty 100 and ChildUOMQty 4 give limits of 100 serials and 4 inner cartons.
    ''' </summary>
    Private Sub GetOuterCartonLimits()
        Dim i As Int32
        Dim iCount As Int32

        m_OuterCartonSerialLimit = 0
        m_OuterCartonInnerCartonLimit = 0

        iCount = m_ProductInfo.UOMListCount
        ' A count of zero or less exits with both limits still zero.
        If iCount <= 0 Then Exit Sub

        For i = 0 To iCount - 1
            If m_ProductInfo(i).UOM = "OUTER" Then
                m_OuterCartonSerialLimit = CInt(m_ProductInfo(i).LUOMQty)
                m_OuterCartonInnerCartonLimit = CInt(m_ProductInfo(i).ChildUOMQty)
                Exit For
            End If
        Next
    End Sub

End Class
