' Posts the relocation lists held on this form to a mobile pallet and then moves that pallet to a
' destination location. The SKU and serial routines first check the mobile location and the source
' pallet. They then run a stored procedure once per list row, reusing one command whose per-row
' parameters are overwritten each time. Rows that succeed are blanked, and a backward sweep
' removes them, so only failed rows stay on screen. EndRelocate needs a relocation in progress and
' a valid, non-MOBILE destination, and may ask the operator to confirm a pallet merge before
' calling RF3_RELOCATE_RELOCATE_PALLET2. On success it resets the shared mobile, destination and
' in-progress fields that the other routines read.
Option Explicit On

Imports WMS_RF3_ClassLibrary.modLocationScans
Imports WMS_RF3_ClassLibrary.modSQL2K
Imports WMS_RF3_ClassLibrary.modFunctions
Imports WMS_RF3_ClassLibrary.modWarehouseScans
Imports WMS_RF3_ControlLibrary.modUI
Imports WMS_RF3_ControlLibrary.modUI_EscCode
Imports WMS_RF3_ClassLibrary.modGlobalVariables
Imports WMS_RF3_ControlLibrary.modSound

Partial Public Class frmRelocate2
    Inherits System.Windows.Forms.Form

#Region "SKU Relocate"
    ''' <summary>
    ''' Each ASK list row carries the SKU in column 1, the quantity in column 2 and the pallet
    ''' quantity in column 3. After this runs, only rows that could not be posted remain, and their
    ''' error text is gathered in ErrorList for one combined message.
    ''' </summary>
    Private Sub AddSKUListToMobileLocation()
        Dim i As Integer
        Dim SKUNo As String
        Dim SKUQty As Double
        Dim PalletQty As Double
        Dim d As SqlClient.SqlDataReader
        Dim ErrString As String
        Dim NumSuccess As Integer
        Dim UpdateCmd As New SqlClient.SqlCommand
        Dim li As ListViewItem
        Dim ErrorList As New Text.StringBuilder
        Dim RetVal As String

        'Validate input
        If lvwASK_Listview.Items.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("No SKUs to process.", Me.Text)
            Exit Sub
        End If
        If Not m_MobileLocation.LocationExists Then
            Sound_Error()
            ErrorMsgBox("Mobile Location has not been assigned!", Me.Text)
            Exit Sub
        End If

        ' The source pallet is looked up again only when the typed number differs from the cached
        ' m_SourcePalletInfo, so a pallet already validated is not queried twice.
        If m_SourcePalletInfo.PalletNo <> txtASK_SourcePalletNo.Text Then
            Call ValidateSourcePalletNo(m_SourceLocation.Location, txtASK_Client, txtASK_SourcePalletNo)
        End If
        If Not m_SourcePalletInfo.PalletExists Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtASK_SourcePalletNo.Text & " does not exist.", Me.Text)
            txtASK_SourcePalletNo.Text = ""
            SetFocusTextbox(txtASK_SourcePalletNo, False)
            Exit Sub
        End If
        ' A pallet that exists but sits in another location is rejected, and the box is cleared so
        ' the operator must rescan from the correct source location.
        If m_SourcePalletInfo.Location <> m_SourceLocation.Location Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtASK_SourcePalletNo.Text & " is currently in location " & m_SourcePalletInfo.Location & " and cannot be transacted from location " & m_SourceLocation.Location & ".", Me.Text)
            txtASK_SourcePalletNo.Text = ""
            SetFocusTextbox(txtASK_SourcePalletNo, False)
            Exit Sub
        End If

        i = -1
        SKUNo = ""

        d = Nothing

        ' The command and its parameter set are built once; only @sku_no and @sku_qty change per
        ' row, while @sqlstatus, @sqlmsg and RETURN_VALUE are read back after each execution.
        With UpdateCmd
            TestConnection(UpdateCmd)
            ShowWaitCursor()
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_relocate_relocate_sku2"
            .Parameters.Add(New SqlClient.SqlParameter("@client", txtASK_Client.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@source_pallet_no", txtASK_SourcePalletNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@dest_warehouse", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlClient.SqlParameter("@dest_location", m_MobileLocation.Location))
            .Parameters.Add(New SqlClient.SqlParameter("@dest_pallet_no", m_MobilePalletNo))
            .Parameters.Add(New SqlClient.SqlParameter("@sku_no", ""))
            .Parameters.Add(New SqlClient.SqlParameter("@sku_qty", 0))
            .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
            For Each li In lvwASK_Listview.Items()
                i = i + 1
                SKUNo = li.SubItems(1).Text
                SKUQty = CDbl2(li.SubItems(2).Text)
                PalletQty = CDbl2(li.SubItems(3).Text)
                ' A zero-quantity row never reaches the procedure. NumSuccess is forced to 0, so
                ' Continue_i2 treats it as a success, blanks it and the sweep removes it. For
                ' example, a row with quantity "0" simply disappears from the list.
                If SKUQty = 0 Then
                    NumSuccess = 0
                ElseIf SKUNo = "" Then
                    Continue For
                Else
                    .Parameters("@sku_no").Value = SKUNo
                    .Parameters("@sku_qty").Value = SKUQty
                    Try
                        ' If execution itself fails, the row gets code -996 for a SqlException or
                        ' -997 for anything else. The row is logged in ErrorList, and the jump to
                        ' Continue_i2 keeps it because the code is negative.
                        d = .ExecuteReader
                    Catch SQLexc As SqlClient.SqlException
                        RetVal = CStr(-996)
                        NumSuccess = CInt(RetVal)
                        ErrString = ExceptionMessage("SQL Exception", SQLexc, UpdateCmd)
                        ErrorList.AppendLine().Append(SKUNo).Append(" : Error ").AppendLine(RetVal).AppendLine(ErrString)
                        GoTo Continue_i2
                    Catch exc As Exception
                        RetVal = CStr(-997)
                        NumSuccess = CInt(RetVal)
                        ErrString = ExceptionMessage("Timeout Error", exc, UpdateCmd)
                        ErrorList.AppendLine().Append(SKUNo).Append(" : Error ").AppendLine(RetVal).AppendLine(ErrString)
                        GoTo Continue_i2
                    End Try
                    Try
                        ' The reader is read and closed before the output and return parameters
                        ' are read, because ADO.NET fills those parameters only once the reader is
                        ' closed.
                        d.Read()
                        d.Close()
                        RetVal = .Parameters("@sqlstatus").Value.ToString
                        ErrString = .Parameters("@sqlmsg").Value.ToString
                        ' Only a negative return value from the procedure counts as a failure;
                        ' zero or positive clears the row. The @sqlstatus and @sqlmsg text
                        ' describe the failure in ErrorList.
                        NumSuccess = CType(.Parameters("RETURN_VALUE").Value, Integer)
                        If NumSuccess < 0 Then
                            ErrorList.AppendLine()
                            ErrorList.Append(SKUNo)
                            ErrorList.Append(" : Error ")
                            ErrorList.AppendLine(RetVal.ToString)
                            ErrorList.appendline(ErrString)
                        End If

                    Catch SQLexc As SqlClient.SqlException
                        'some problem with the data read from SQL
                        RetVal = CStr(-999)
                        ' Codes -999 (SQL) and -998 (other) mark failures while reading results
                        ' back; like the execute failures, they keep the row in the list.
                        NumSuccess = CInt(RetVal)
                        ErrString = ExceptionMessage("SQL Exception", SQLexc, UpdateCmd)
                        ErrorList.AppendLine().Append(SKUNo).Append(" : Error ").AppendLine(RetVal).AppendLine(ErrString)
                    Catch exc As Exception
                        'some problem with the data read from SQL
                        RetVal = CStr(-998)
                        NumSuccess = CInt(RetVal)
                        ErrString = ExceptionMessage("Visual Basic error", exc)
                        ErrorList.AppendLine().Append(SKUNo).Append(" : Error ").AppendLine(RetVal).AppendLine(ErrString)
                    Finally
                        ' Whatever path is taken, the reader is closed here so the shared command
                        ' can run again for the next row.
                        If d IsNot Nothing AndAlso Not d.IsClosed Then d.Close()
                    End Try
                End If
Continue_i2:
                ' Success blanks columns 0 to 2, which is the marker the sweep below looks for;
                ' column 3 is left as it was.
                If NumSuccess >= 0 Then
                    With li
                        .Text = ""
                        .SubItems(1).Text = ""
                        .SubItems(2).Text = ""
                    End With
                End If

            Next

        End With

        Dim li2 As New ListViewItem
        i = lvwASK_Listview.Items.Count

        ' The sweep walks backward so RemoveAt does not shift rows still to be checked. With three
        ' rows where rows 0 and 2 are blank, i=2 is removed, i=1 is kept and i=0 is removed,
        ' leaving one row.
        i = i - 1
        While i >= 0
            li2 = lvwASK_Listview.Items.Item(i)
            If li2.Text = "" And li2.SubItems(1).Text = "" Then
                lvwASK_Listview.Items.RemoveAt(i)
            End If
            i = i - 1
        End While

        ' The picked-items refresh flag is set even when some rows failed, since others may
        ' already have been posted.
        m_RefreshFlag_TabPickedItems = True
        HideWaitCursor()

        ' Any row left over means at least one failure, and the gathered errors are shown under a
        ' heading. An empty list means every row posted, so the pallet entry fields are cleared
        ' for the next scan.
        If lvwASK_Listview.Items.Count > 0 Then
            Sound_Error()
            ErrorList.Insert(0, "Some SKUs cannot be relocated to the Mobile pallet.")
            ErrorMsgBox(ErrorList.ToString, Me.Text)
        Else
            'Successful: Clear text
            ClearPalletText_ASK()
            Call SetFocusTextbox(txtASK_SourcePalletNo, False)
            Sound_OK()
        End If


    End Sub

#End Region

    ''' <summary>
    ''' Posts the scanned serial list when the button is pressed.
    ''' </summary>
    Private Sub btnAS_PostSerials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAS_PostSerials.Click
        Call AddSerialListToMobileLocation()
    End Sub


#Region "Serial Relocate"

    ''' <summary>
    ''' Follows the same pattern as the SKU routine, using rf3_relocate_relocate_serial2 with one
    ''' serial per row in column 1 and a null destination carton. Unlike the SKU routine, it
    ''' collects no per-row error text and reports failures only with a general message.
    ''' </summary>
    Private Sub AddSerialListToMobileLocation()
        Dim i As Integer
        Dim ExistingCtr As Integer
        Dim SerialNo As String

        Dim NumSuccess As Integer

        Dim UpdateCmd As New SqlClient.SqlCommand
        Dim li As ListViewItem

        Dim d As SqlClient.SqlDataReader

        Dim ErrString As String

        Dim RetVal As String

        'Validate input
        If lvwAS_ListView.Items.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("No serials to process.", Me.Text)
            Exit Sub
        End If
        If Not m_MobileLocation.LocationExists Then
            Sound_Error()
            ErrorMsgBox("Mobile Location has not been assigned!", Me.Text)
            Exit Sub
        End If

        If m_SourcePalletInfo.PalletNo <> txtAS_SourcePalletNo.Text Then
            Call ValidateSourcePalletNo(m_SourceLocation.Location, txtAS_Client, txtAS_SourcePalletNo)
        End If
        If Not m_SourcePalletInfo.PalletExists Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtAS_SourcePalletNo.Text & " does not exist.", Me.Text)
            txtAS_SourcePalletNo.Text = ""
            SetFocusTextbox(txtAS_SourcePalletNo, False)
            Exit Sub
        End If
        If m_SourcePalletInfo.Location <> m_SourceLocation.Location Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtAS_SourcePalletNo.Text & " is currently in location " & m_SourcePalletInfo.Location & " and cannot be transacted from location " & m_SourceLocation.Location & ".", Me.Text)
            txtAS_SourcePalletNo.Text = ""
            SetFocusTextbox(txtAS_SourcePalletNo, False)
            Exit Sub
        End If

        d = Nothing

        ' As with SKUs, one command is reused, and only @serial_no is overwritten for each row.
        With UpdateCmd
            TestConnection(UpdateCmd)
            ShowWaitCursor()
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_relocate_relocate_serial2"
            .Parameters.Add(New SqlClient.SqlParameter("@client", txtAS_Client.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@serial_no", ""))
            .Parameters.Add(New SqlClient.SqlParameter("@dest_warehouse", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlClient.SqlParameter("@dest_location", m_MobileLocation.Location))
            .Parameters.Add(New SqlClient.SqlParameter("@dest_pallet_no", m_MobilePalletNo))
            .Parameters.Add(New SqlClient.SqlParameter("@dest_carton_no", System.DBNull.Value))
            .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
            ExistingCtr = 0
            For Each li In lvwAS_ListView.Items()
                i = i + 1
                SerialNo = li.SubItems(1).Text
                ' A blank serial is skipped without touching the row, so it stays unless its first
                ' column is blank too.
                If SerialNo = "" Then
                    Continue For
                End If
                .Parameters("@serial_no").Value = SerialNo
                Try
                    ' Execute failures set -996 or -997 and jump to Continue_i with a negative
                    ' NumSuccess, which keeps the row visible.
                    d = .ExecuteReader
                Catch SQLexc As SqlClient.SqlException
                    RetVal = CStr(-996)
                    NumSuccess = CInt(RetVal)
                    ErrString = ExceptionMessage("SQL Exception", SQLexc, UpdateCmd)
                    GoTo Continue_i
                Catch exc As Exception
                    RetVal = CStr(-997)
                    NumSuccess = CInt(RetVal)
                    ErrString = ExceptionMessage("Timeout Error", exc, UpdateCmd)
                    GoTo Continue_i
                End Try
                Try
                    ' The reader must be closed before the output and return parameters hold their
                    ' values.
                    d.Read()
                    d.Close()
                    RetVal = .Parameters("@sqlstatus").Value.ToString
                    ErrString = .Parameters("@sqlmsg").Value.ToString
                    NumSuccess = CType(.Parameters("RETURN_VALUE").Value, Integer)

                Catch SQLexc As SqlClient.SqlException
                    'some problem with the data read from SQL
                    RetVal = CStr(-999)
                    ' Failures while reading results back map to -999 (SQL) or -998 (other) and
                    ' keep the row.
                    NumSuccess = CInt(RetVal)
                    ErrString = ExceptionMessage("SQL Exception", SQLexc, UpdateCmd)
                Catch exc As Exception
                    'some problem with the data read from SQL
                    RetVal = CStr(-998)
                    NumSuccess = CInt(RetVal)
                    ErrString = ExceptionMessage("Visual Basic error", exc)
                Finally
                    If d IsNot Nothing AndAlso Not d.IsClosed Then d.Close()
                End Try
Continue_i:
                ' A zero or positive result blanks the serial row so the backward sweep below
                ' removes it.
                If NumSuccess >= 0 Then
                    With li
                        .Text = ""
                        .SubItems(1).Text = ""
                    End With
                End If

            Next

        End With

        Dim li2 As New ListViewItem
        i = lvwAS_ListView.Items.Count

        i = i - 1
        ' Rows are removed from the end toward the start, so indices of unchecked rows stay valid.
        While i >= 0
            li2 = lvwAS_ListView.Items.Item(i)
            If li2.Text = "" And li2.SubItems(1).Text = "" Then
                lvwAS_ListView.Items.RemoveAt(i)
            End If
            i = i - 1
        End While

        m_RefreshFlag_TabPickedItems = True
        HideWaitCursor()

        ' Any row left over means at least one serial failed; none left means full success, so the
        ' fields are cleared and focus returns to the source pallet box.
        If lvwAS_ListView.Items.Count > 0 Then
            Sound_Error()
            ErrorMsgBox("Some serials cannot be relocated to the Mobile pallet.", Me.Text)
        Else
            'Successful: Clear text
            ClearPalletText_AS()
            Call SetFocusTextbox(txtAS_SourcePalletNo, False)
            Sound_OK()
        End If

    End Sub

#End Region


    ''' <summary>
    ''' Ends the current relocation when the button is pressed.
    ''' </summary>
    Private Sub btnSp_EndRelocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSp_EndRelocate.Click
        Call EndRelocate()
    End Sub

    ''' <summary>
    ''' Returns 0 on success; -1 when no relocation is in progress; -2 when the destination does not
    ''' exist; -3 when it is a MOBILE zone; -4 when the operator declines the merge. Otherwise it
    ''' returns whatever RF3_RELOCATE_RELOCATE_PALLET2 gives back.
    ''' </summary>
    Private Function EndRelocate() As Integer
        'check for valid destination location
        'call SP
        Dim RetVal As Integer
        Dim ErrorString As String = "No records found."
        Dim errNo As Integer = -888
        Dim listofPallet As List(Of String)

        If Not m_InProgressFlag Then
            Sound_Error()
            ErrorMsgBox("No relocation is in progress.", Me.Text)
            Return -1
        End If
        ' The destination is validated here unless the location in the box was already validated
        ' on Enter; a drop clears it for the next relocation.
        If m_DestinationLocation.Location = "" Or m_DestinationLocation.Location <> txtSp_DestLocation.Text Then
            Call ValidateDestLocation(txtSp_DestLocation)
        End If
        ' This check runs after any revalidation, so it reflects the location currently typed in
        ' the box.
        If Not m_DestinationLocation.LocationExists Then
            Sound_Error()
            ErrorMsgBox("Location " & txtSp_DestLocation.Text & " does not exist.", Me.Text)
            Call SetFocusTextbox(txtSp_DestLocation, False)
            Return -2
        End If
        ' The destination cannot itself be a mobile location, so the mobile pallet must land in a
        ' fixed location.
        If m_DestinationLocation.ZoneType = "MOBILE" Then
            Sound_Error()
            ErrorMsgBox("Destination location cannot be of zone type 'MOBILE'.", Me.Text)
            Call SetFocusTextbox(txtSp_DestLocation, False)
            Return -3
        End If

        ' The merge prompt appears only when the warehouse setting is "Y" and the destination
        ' holds a single pallet that differs from the mobile pallet. For example, with a pallet
        ' limit of 1, pallets {P100} and mobile pallet P200, the operator is asked, and any answer
        ' other than Yes returns -4.
        If g_WarehouseInfo.PromptPalletMerge = "Y" Then
            'check if pallet merge is allowed
            If m_DestinationLocation.PalletLimit = 1 Then
                listofPallet = m_DestinationLocation.PalletList()
                If listofPallet.Count > 0 Then
                    If m_MobilePalletNo <> listofPallet(0) Then
                        Sound_Error()
                        If YesNoMsgBox("The mobile pallet contents  will be merged into pallet " & listofPallet(0) & " currently in location " & m_DestinationLocation.Location & "." & vbCrLf & vbCrLf & "Do you want to continue with the relocation?", "Pallet Merge Warning", 1) <> vbYes Then
                            Return -4
                        End If
                    End If

                End If
            End If
        End If
        ' The third argument is passed as an empty string.
        RetVal = RF3_RELOCATE_RELOCATE_PALLET2(m_MobilePalletNo, m_DestinationLocation.Location, "")

        ' Only on 0 is the shared state reset: the in-progress flag, the mobile pallet and
        ' location, and the destination are cleared, so the next EndRelocate validates again. All
        ' four entry tabs are cleared, and the first tab is shown. Any other result leaves
        ' everything in place for a retry.
        If RetVal = 0 Then
            txtSp_DestLocation.Text = ""
            m_InProgressFlag = False
            m_MobilePalletNo = ""
            m_MobileLocation.Location = ""
            m_DestinationLocation.Location = ""
            ClearPalletText_AP()
            ClearPalletText_ASK()
            ClearPalletText_AS()
            ClearPalletText_AC()
            RefreshExistingStatus()
            SwitchTabPage(0, True)
        End If

        Return RetVal
    End Function

    ''' <summary>
    ''' Pressing Enter normalises the destination text and validates it, which lets EndRelocate skip
    ''' revalidation while the box still holds that same location.
    ''' </summary>
    Private Sub txtSp_DestLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSp_DestLocation.KeyUp
        Dim RetVal As Integer
        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If
        ProcessText2(txtSp_DestLocation)
        RetVal = ValidateDestLocation(txtSp_DestLocation)
        If RetVal < 0 Then
            Exit Sub
        End If
    End Sub

    Private Sub txtASK_SKUNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtASK_SKUNo.TextChanged
    End Sub


#Region "Carton Transfer"
    ''' <summary>
    ''' Pressing Enter normalises the carton text and passes it through DI_ProcessText with the
    ''' client's carton Data Identifier and enabled flag. A False result is reported as a missing
    ''' prefix, and focus goes back to the box.
    ''' </summary>
    Private Sub txtAC_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAC_CartonNo.KeyUp
        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If
        ProcessText2(txtAC_CartonNo)
        If Not DI_ProcessText(txtAC_CartonNo, m_ClientInfo.DataIdentifier.DI_CartonNo, m_ClientInfo.DIEnabledFlag) Then
            Sound_Error()
            ErrorMsgBox("""" & txtAC_CartonNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_CartonNo & """!", Me.Text)
            SetFocusTextbox(txtAC_CartonNo, False)
            Exit Sub
        End If

    End Sub

    Private Sub txtAC_CartonNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAC_CartonNo.TextChanged
    End Sub

#End Region

End Class
