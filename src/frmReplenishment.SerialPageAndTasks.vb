' Drives the serial-scanning step of a replenishment and wraps the task assign/unassign stored
' procedures. A scanned serial passes a chain of checks (Data Identifier, checkdigit, required
' quantity, duplicates, serial record, then the attributes of the to-location detail row at
' m_LTD_GridPos) before it joins lvwS_Listview. Done sends the list through
' RF3_REPLENISH_SERIALS_TO_PICKFACE, logs the count to history, removes the processed detail row
' and picks the next tab from what remains in the two detail lists. The handlers share
' m_SerialInfo, m_ProductInfoLT, m_LTD_ItemNo, m_LTD_LocationFrom and m_LTD_GridPos. The
' stored-procedure wrappers return the procedure's return value, -999 on a SqlException or -998 on
' any other exception.
#Region " Option Statements "
Option Explicit On
Option Strict Off
#End Region

Imports System.Data.SqlClient

Partial Public Class frmReplenishment
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Controls"
#End Region

#Region "Global Variables"
#End Region

#Region "Enumerators"
    ''' <summary>
    ''' Public states of the replenishment transaction; in this file only Completed is assigned, by
    ''' ReplenishSerialQty, once both the to-location and from-location detail lists are empty.
    ''' </summary>
    Public Enum TrxStateEnum
        NotStarted = 0
        InTrxFromState = 1
        InTrxToState = 2
        Completed = 3
    End Enum

    ''' <summary>
    ''' Kinds of value an input can hold; a variable of this type starts as Undefined (0) until it
    ''' is assigned.
    ''' </summary>
    Private Enum InputTypeEnum
        Undefined = 0
        ItemNo = 1
        SerialNo = 2
        SKUNo = 3
    End Enum
#End Region

#Region "Serial Events"
    ''' <summary>
    ''' Only the Enter key triggers validation. Each failed check beeps, shows a message and leaves
    ''' the serial list unchanged. A serial is inserted only when every check in order has passed.
    ''' </summary>
    Private Sub txtS_SerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS_SerialNo.KeyUp
        Dim strSerialNo As String
        Dim strLTD_Grade As String
        Dim blnItemExists As Boolean = False

        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtS_SerialNo)
            ' Validate any Data Identifier if scanned
            If (Not DI_ProcessText(txtS_SerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag)) Then
                Sound_Error()
                ErrorMsgBox("""" & (txtS_SerialNo.Text) & """ must start with Data Identifier """ & (m_ClientInfo.DataIdentifier.DI_SerialNo) & """!", Me.Text)
                SetFocusTextbox(txtS_SerialNo, False)
                Exit Sub
            End If

            ' Handle checkdigit for serial numbers if set-up
            strSerialNo = (txtS_SerialNo.Text)
            ' An empty serial, for example after Data Identifier handling, exits silently with no
            ' error sound.
            If strSerialNo = "" Then
                Exit Sub
            Else
                ' A flag of "Y" or "T" turns on checkdigit verification, and only "T" passes True
                ' as the third argument. The value is written back to the textbox only when
                ' strSerialNo differs from it afterwards, so later checks and the list use the
                ' verified value.
                If m_ClientInfo.SerialCheckdigitFlag = "Y" Or m_ClientInfo.SerialCheckdigitFlag = "T" Then
                    If clsCheckdigit.VerifyCheckdigit(strSerialNo, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.SerialCheckdigitFlag = "T", True, False)) = False Then
                        Sound_Error()
                        ErrorMsgBox((txtS_SerialNo.Text) & " Checkdigit Error!", Me.Text)
                        txtS_SerialNo.Text = ""
                        SetFocusTextbox(txtS_SerialNo, False)
                        Exit Sub
                    Else
                        If strSerialNo <> txtS_SerialNo.Text Then
                            txtS_SerialNo.Text = strSerialNo
                        End If
                    End If
                End If
            End If

            ' Check if any items need to be scanned/replenished
            If CInt2(txtS_ReqQty.Text) = 0 Then
                ' A required quantity of 0 means there is nothing to scan. Equal required and
                ' total counts mean the list is full: for example, ReqQty 5 with TotalQty 5
                ' rejects a sixth scan.
                Sound_Error()
                ErrorMsgBox("No serials required.", Me.Text)
                Exit Sub
            ElseIf CInt2(txtS_ReqQty.Text) = CInt2(txtS_TotalQty.Text) Then
                Sound_Error()
                ErrorMsgBox(txtS_ReqQty.Text & " serials have already been scanned.", Me.Text)
                Exit Sub
            Else
                ' Validate serial
                Dim intListPos As Integer = -1
                ' Check if serial exists in the serial listview
                For Each lviTemp As ListViewItem In lvwS_Listview.Items
                    ' intListPos starts at -1 and is incremented before the comparison, so it
                    ' always equals the index of lviTemp. The match is an exact string comparison.
                    intListPos = intListPos + 1
                    If lviTemp.Text = strSerialNo Then
                        lvwS_Listview.Items(intListPos).Selected = True
                        lvwS_Listview.EnsureVisible(intListPos)
                        blnItemExists = True
                        Exit For
                    End If
                Next

                ' For a duplicate, the existing row was selected above, which fires
                ' lvwS_Listview_SelectedIndexChanged and copies that serial into txtS_SerialNo, so
                ' Remove can be pressed straight away.
                If blnItemExists = True Then
                    Sound_Error()
                    ErrorMsgBox("Serial " & strSerialNo & " has already been added to the current list.", Me.Text)
                    SetFocusTextbox(txtS_SerialNo, False)
                Else
                    ' Client and SerialNo are set before any status property is read, because the
                    ' checks below read m_SerialInfo for this client and serial pair.
                    m_SerialInfo.Client = txtH_Client.Text
                    m_SerialInfo.SerialNo = strSerialNo
                    strLTD_Grade = ""

                    ' The branches are mutually exclusive and checked in order: existence,
                    ' check-in status, picked or despatched status, source location, then item
                    ' number. Only the first failure is reported, and control falls to the end of
                    ' the method without an Exit Sub.
                    If m_SerialInfo.SerialExists = False Then
                        Sound_Error()
                        ErrorMsgBox("Serial " & strSerialNo & " does not exist.", Me.Text)
                    ElseIf m_SerialInfo.SerialStatus = clsSerialInfo.SerialStatusEnum.BeforeCheckIn Then
                        Sound_Error()
                        ErrorMsgBox("Serial " & strSerialNo & " has not been checked in.", Me.Text)
                    ElseIf (m_SerialInfo.SerialStatus = clsSerialInfo.SerialStatusEnum.Picked) Or (m_SerialInfo.SerialStatus = clsSerialInfo.SerialStatusEnum.Despatched) Then
                        Sound_Error()
                        ErrorMsgBox("Serial " & strSerialNo & " has already been picked.", Me.Text)
                    ElseIf m_SerialInfo.Location <> m_LTD_LocationFrom Then
                        Sound_Error()
                        ErrorMsgBox("Serial " & strSerialNo & " is from location " & (m_SerialInfo.Location) & " and not from the replenishment source location " & m_LTD_LocationFrom & ".", Me.Text)
                    ElseIf (m_SerialInfo.ItemNo <> m_LTD_ItemNo) Then
                        Sound_Error()
                        ErrorMsgBox("Serial " & strSerialNo & " is an " & (m_SerialInfo.ItemNo) & " item and not an " & m_LTD_ItemNo & " item.", Me.Text)
                    Else
                        ' The grade comes from column 11 of the current to-location detail row.
                        ' The optional checks below read batch from column 13, lot from 12, size
                        ' from 14, class from 16 and colour from 15 of that same row.
                        strLTD_Grade = lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(11).Text()

                        ' Check serial item grade
                        If (m_SerialInfo.Grade <> strLTD_Grade) Then
                            Sound_Error()
                            ErrorMsgBox("Serial " & strSerialNo & " has grade " & (m_SerialInfo.Grade) & " instead of '" & strLTD_Grade & "'.", Me.Text)
                        Else
                            ' Check if batchno/lotno of serial matches with item
                            Dim strLTD_BatchNo As String
                            Dim strLTD_LotNo As String
                            Dim strLTD_ItemSize As String
                            Dim strLTD_ItemClass As String
                            Dim strLTD_ItemColor As String

                            ' Each attribute is compared only when the product's flag is "Y", as a
                            ' plain string comparison. Each mismatch exits immediately, so batch
                            ' is checked before lot, size, class and colour.
                            If m_ProductInfoLT.BatchNoFlag = "Y" Then
                                strLTD_BatchNo = lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(13).Text()
                                If m_SerialInfo.BatchNo <> strLTD_BatchNo Then
                                    Sound_Error()
                                    ErrorMsgBox("Serial " & strSerialNo & " has batch number '" & (m_SerialInfo.BatchNo) & "' instead of '" & strLTD_BatchNo & "'.", Me.Text)
                                    Exit Sub
                                End If
                            End If

                            If m_ProductInfoLT.LotNoFlag = "Y" Then
                                strLTD_LotNo = lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(12).Text()
                                If m_SerialInfo.LotNo <> strLTD_LotNo Then
                                    Sound_Error()
                                    ErrorMsgBox("Serial " & strSerialNo & " has lot number '" & (m_SerialInfo.LotNo) & "' instead of '" & strLTD_LotNo & "'.", Me.Text)
                                    Exit Sub
                                End If
                            End If

                            If m_ProductInfoLT.ItemSizeFlag = "Y" Then
                                strLTD_ItemSize = lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(14).Text()
                                If (m_SerialInfo.ItemSize <> strLTD_ItemSize) Then
                                    Sound_Error()
                                    ErrorMsgBox("Serial " & strSerialNo & " has item size '" & (m_SerialInfo.ItemSize) & "' instead of '" & strLTD_ItemSize & "'.", Me.Text)
                                    Exit Sub
                                End If
                            End If

                            If m_ProductInfoLT.ItemClassFlag = "Y" Then
                                strLTD_ItemClass = lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(16).Text()
                                If (m_SerialInfo.ItemClass <> strLTD_ItemClass) Then
                                    Sound_Error()
                                    ErrorMsgBox("Serial " & (strSerialNo) & " has item class '" & (m_SerialInfo.ItemClass) & "' instead of '" & strLTD_ItemClass & "'.", Me.Text)
                                    Exit Sub
                                End If
                            End If

                            If m_ProductInfoLT.ItemColorFlag = "Y" Then
                                strLTD_ItemColor = lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(15).Text()
                                If (m_SerialInfo.ItemColor <> strLTD_ItemColor) Then
                                    Sound_Error()
                                    ErrorMsgBox("Serial " & (strSerialNo) & " has item color '" & (m_SerialInfo.ItemColor) & "' instead of '" & strLTD_ItemColor & "'.", Me.Text)
                                    Exit Sub
                                End If
                            End If

                            ' New serials go to index 0 so the latest scan is on top. Selecting it
                            ' fires the selection handler, which copies the serial into
                            ' txtS_SerialNo. That is why the textbox is cleared only after the
                            ' selection.
                            lvwS_Listview.Items.Insert(0, New ListViewItem(strSerialNo))
                            lvwS_Listview.Items(0).Selected = True
                            lvwS_Listview.EnsureVisible(0)
                            ' The total is recomputed from the list count rather than incremented,
                            ' so adds and removals always keep it equal to the number of rows.
                            txtS_TotalQty.Text = lvwS_Listview.Items.Count.ToString
                            txtS_SerialNo.Text = ""

                            ' If all items are collected then end serial scan
                            If (CInt2(txtS_TotalQty.Text) = CInt2(txtS_ReqQty.Text)) Then
                                ' Once the count reaches the required quantity, focus is not
                                ' returned to the serial box, and the user is told to press Done.
                                Sound_Attention()
                                InfoMsgBox(txtS_ReqQty.Text & " serials have been entered. Please click Done to perform Replenishment.", Me.Text)
                            Else
                                SetFocusTextbox(txtS_SerialNo, False)
                            End If
                        End If
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Removes the serial currently in txtS_SerialNo, usually filled by selecting a row in
    ''' lvwS_Listview. An empty textbox only beeps, with no message.
    ''' </summary>
    Private Sub btnS_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_Remove.Click
        If (txtS_SerialNo.Text = "") Then
            Sound_Error()
            Exit Sub
        End If

        Dim strSerialNo As String = (txtS_SerialNo.Text)
        Dim intListPos As Integer = -1
        Dim blnItemExists As Boolean = False

        ' Delete serial from listview
        intListPos = -1
        blnItemExists = False

        ' Check if serial exists in the serial listview
        intListPos = -1
        ' Only the first exact match is removed. Exit For right after RemoveAt stops the For Each
        ' from continuing over the collection it just changed.
        For Each lviTemp As ListViewItem In lvwS_Listview.Items
            intListPos = intListPos + 1
            If lviTemp.Text = strSerialNo Then
                lvwS_Listview.Items(intListPos).Selected = True
                lvwS_Listview.EnsureVisible(intListPos)
                lvwS_Listview.Items.RemoveAt(intListPos)
                txtS_TotalQty.Text = lvwS_Listview.Items.Count.ToString
                blnItemExists = True
                Exit For
            End If
        Next

        ' Whether or not the serial was found, the textbox is cleared and refocused for the next
        ' scan.
        If blnItemExists = False Then
            Sound_Error()
            ErrorMsgBox("Serial " & strSerialNo & " has not been added to the list." & vbCrLf & vbCrLf & "Nothing to remove.", Me.Text)
        End If

        txtS_SerialNo.Text = ""
        SetFocusTextbox(txtS_SerialNo, False)
    End Sub

    Private Sub btnS_Done_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_Done.Click
        ReplenishSerialQty()
    End Sub

    ''' <summary>
    ''' Needs at least one scanned serial before calling the stored-procedure wrapper. On a nonzero
    ''' result, the message is shown and the serial list and detail rows are left untouched, so the
    ''' user can retry. On success, the detail row at m_LTD_GridPos is removed and the next tab is
    ''' chosen.
    ''' </summary>
    Private Function ReplenishSerialQty() As Boolean
        Dim retValue As Integer
        Dim outSqlStatus As String
        Dim outSqlMsg As String

        If CInt2(txtS_TotalQty.Text) = 0 Then
            Sound_Error()
            ErrorMsgBox("No serials to process.", Me.Text)
            SetFocusTextbox(txtS_SerialNo, False)
            Exit Function
        End If

        outSqlStatus = ""
        outSqlMsg = ""
        retValue = -999
        retValue = RF3_REPLENISH_SERIALS_TO_PICKFACE(outSqlStatus, outSqlMsg)

        ' Any nonzero result counts as failure, including the -999 and -998 codes the wrappers use
        ' for exceptions.
        If retValue <> 0 Then
            Sound_Error()
            ErrorMsgBox(outSqlMsg, Me.Text)
            SetFocusTextbox(txtS_SerialNo, False)
            Exit Function
        End If

        ' Update transaction history listview
        UpdateTrxHistory(CStr(lvwS_Listview.Items.Count))

        ' The history entry above receives the number of serials in the list at the time of the
        ' successful call. The serial page and to-location inputs are then reset for the next
        ' detail row.
        Sound_OK()
        ClearSerialsPage()
        txtLT_LocationTo.Text = ""
        txtLT_InputText.Text = ""
        txtLT_WOQty.Text = ""
        txtLT_ActualQty.Text = ""

        ' Remove processed item from listview
        lvwLTD_Listview.Items.RemoveAt(m_LTD_GridPos)
        ' m_LTD_GridPos must still index the processed row when RemoveAt runs; for example,
        ' position 2 removes the third row. Routing then goes to tab 0 when both detail lists are
        ' empty, tab 1 when only from-location details remain, and tab 2 when to-location rows
        ' remain.
        lblLTD_ItemDescription.Text = ""

        ' Check if more item needs to be processed
        If lvwLTD_Listview.Items.Count = 0 Then
            ' Check if more item needs to be processed
            If lvwLFD_Listview.Items.Count = 0 Then

                ' Complete Replenishment
                InfoMsgBox("Replenishment completed.", Me.Text)

                ' The state is set to Completed before the from-location page is cleared and
                ' EndReplenishment runs.
                m_TrxState = TrxStateEnum.Completed
                ClearLocationFromPage()
                EndReplenishment()
                ClearHeaderPage()
                SwitchTabPage(0, True)
            Else
                ' No to-location rows remain but from-location details do, so the user goes back
                ' to tab 1 to scan the next source location.
                SwitchTabPage(1, True)
                SetFocusTextbox(txtLF_LocationFrom, False)
            End If
        Else
            ' More to-location rows remain for the current source, so tab 2 reopens with focus on
            ' the destination location.
            SwitchTabPage(2, True)
            SetFocusTextbox(txtLT_LocationTo, False)
        End If

    End Function

#End Region

#Region "Transaction History Events"
    Private Sub btnHIST_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHIST_Clear.Click
        Call ClearTrxHistory()
    End Sub

    ''' <summary>
    ''' Clears the history only after a Yes answer; any other answer leaves the entries in place.
    ''' </summary>
    Private Sub ClearTrxHistory()
        Sound_Attention()

        If YesNoMsgBox("Are you sure you want to clear the transaction history?", "Confirm", 1) = vbYes Then
            lvwHIST_ListView.Items.Clear()
        End If
    End Sub
#End Region

#Region "UOM Events"
    ''' <summary>
    ''' Needs text in txtLT_InputText, but the popup is given m_LTD_ItemNo, not that text, as the
    ''' item. The button name is stored in m_LastActiveControlName before the Select Case dispatches
    ''' on it.
    ''' </summary>
    Private Sub btnLT_UOM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLT_UOM.Click

        If txtLT_InputText.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify an Item No.", Me.Text)
            Exit Sub
        End If

        m_LastActiveControlName = DirectCast(sender, System.Windows.Forms.Button).Name

        Select Case m_LastActiveControlName
            Case "btnLT_UOM" : g_frmPopup.PopupItemUOM(Me, txtLT_UOM, txtH_Client.Text, m_LTD_ItemNo)
        End Select
    End Sub
#End Region

#Region "Listview Events"
    ''' <summary>
    ''' Copies the first selected serial into the textbox. This also runs when code selects a row,
    ''' which is how Remove and the duplicate check bring a serial back into txtS_SerialNo.
    ''' </summary>
    Private Sub lvwS_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwS_Listview.SelectedIndexChanged
        Dim intSelIndex As Integer

        If lvwS_Listview.SelectedIndices.Count > 0 Then
            intSelIndex = lvwS_Listview.SelectedIndices(0)
            txtS_SerialNo.Text = lvwS_Listview.Items(intSelIndex).Text
        End If
    End Sub

    ''' <summary>
    ''' Builds a description from the first selected from-location detail row: item (column 3),
    ''' column 9, quantity (column 4) with UOM (column 5) and the WholeLooseText breakdown, and
    ''' destination (column 6). The quantity text passes through CDbl2 and then CDec before the
    ''' breakdown is computed.
    ''' </summary>
    Private Sub lvwLFD_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwLFD_Listview.SelectedIndexChanged
        Dim intSelIndex As Integer
        Dim lviItem As ListViewItem
        Dim strLF_ItemNo As String
        Dim strLF_UOM As String
        Dim dblLF_Qty As Decimal
        Dim strLF_QtyText As String

        If lvwLFD_Listview.SelectedIndices.Count > 0 Then
            intSelIndex = lvwLFD_Listview.SelectedIndices(0)
            lviItem = lvwLFD_Listview.Items(intSelIndex)

            strLF_ItemNo = lviItem.SubItems(3).Text()
            strLF_UOM = lviItem.SubItems(5).Text()
            dblLF_Qty = CDec(CDbl2(lviItem.SubItems(4).Text()))
            strLF_QtyText = WholeLooseText(txtH_Client.Text, strLF_ItemNo, strLF_UOM, dblLF_Qty, True)

            lblLFD_ItemDescription.Text = lviItem.SubItems(3).Text() & vbCrLf & lviItem.SubItems(9).Text() & vbCrLf & _
                                          "Qty  : " & lviItem.SubItems(4).Text() & " " & lviItem.SubItems(5).Text() & " " & strLF_QtyText & vbCrLf & _
                                          "Dest : " & lviItem.SubItems(6).Text()
        End If
    End Sub

    ''' <summary>
    ''' Same as the from-location handler but for the to-location detail row. It shows column 9 and
    ''' the quantity line only, with no item or destination line.
    ''' </summary>
    Private Sub lvwLTD_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwLTD_Listview.SelectedIndexChanged
        Dim intSelIndex As Integer
        Dim lviItem As ListViewItem
        Dim strLT_ItemNo As String
        Dim strLT_UOM As String
        Dim dblLT_Qty As Decimal
        Dim strLT_QtyText As String

        If lvwLTD_Listview.SelectedIndices.Count > 0 Then
            intSelIndex = lvwLTD_Listview.SelectedIndices(0)
            lviItem = lvwLTD_Listview.Items(intSelIndex)

            strLT_ItemNo = lviItem.SubItems(3).Text()
            strLT_UOM = lviItem.SubItems(5).Text()
            dblLT_Qty = CDec(CDbl2(lviItem.SubItems(4).Text()))
            strLT_QtyText = WholeLooseText(txtH_Client.Text, strLT_ItemNo, strLT_UOM, dblLT_Qty, True)

            lblLTD_ItemDescription.Text = lviItem.SubItems(9).Text() & vbCrLf & _
                                          "Qty : " & lviItem.SubItems(4).Text() & " " & lviItem.SubItems(5).Text() & " " & strLT_QtyText
        End If
    End Sub

#End Region

#Region "Stored Procedures"
    Private Function RF3_REPLENISH_ASSIGN_TASKS(ByRef OutSQLStatus As String, ByRef OutSQLMsg As String) As Integer
        Dim sqlCmd As New SqlCommand
        Dim retValue As Integer

        TestConnection(sqlCmd)
        ShowWaitCursor()

        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "rf3_replenish_assign_tasks"
        sqlCmd.Parameters.Add(New SqlParameter("@client", CObj(txtH_Client.Text)))
        sqlCmd.Parameters.Add(New SqlParameter("@operator", CObj(g_UserProfile.UserID)))
        sqlCmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        sqlCmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        sqlCmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        sqlCmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        sqlCmd.Parameters.Add(New SqlParameter("@wo_no", SqlDbType.NVarChar, 50))
        sqlCmd.Parameters("@wo_no").Direction = ParameterDirection.Output
        ' The RETURN_VALUE parameter captures the procedure's RETURN statement, and callers treat
        ' 0 as success.
        sqlCmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        sqlCmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            sqlCmd.ExecuteNonQuery()
            ' Calling ToString on an output left as DBNull yields an empty string, so the status
            ' and message are never Nothing after a successful execute.
            OutSQLStatus = sqlCmd.Parameters("@sqlstatus").Value.ToString()
            OutSQLMsg = sqlCmd.Parameters("@sqlmsg").Value.ToString()
            retValue = CInt(sqlCmd.Parameters("RETURN_VALUE").Value)
        Catch sqlEx As SqlException
            ' On a SqlException, the status text and the return value both become -999, and the
            ' message includes details from the command. Any other exception gives -998.
            OutSQLStatus = CStr(-999)
            OutSQLMsg = ExceptionMessage("SQL Exception", sqlEx, sqlCmd)
            retValue = -999
        Catch ex As Exception
            OutSQLStatus = CStr(-998)
            OutSQLMsg = ExceptionMessage("Visual Basic error", ex)
            retValue = -998
        End Try

        ' Both Catch blocks absorb their exceptions, so the wait cursor is hidden on every path
        ' that reaches the Try.
        HideWaitCursor()
        Return retValue
    End Function

    Private Function RF3_REPLENISH_UNASSIGN_TASKS(ByVal InWONo As String, ByRef OutSQLStatus As String, ByRef OutSQLMsg As String) As Integer
        Dim sqlCmd As New SqlCommand
        Dim retValue As Integer

        TestConnection(sqlCmd)
        ShowWaitCursor()

        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "rf3_replenish_unassign_tasks"
        sqlCmd.Parameters.Add(New SqlParameter("@client", CObj(txtH_Client.Text)))
        sqlCmd.Parameters.Add(New SqlParameter("@operator", CObj(g_UserProfile.UserID)))
        sqlCmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        sqlCmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        sqlCmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        sqlCmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        sqlCmd.Parameters.Add(New SqlParameter("@wo_no", CObj(InWONo)))
        sqlCmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        sqlCmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            sqlCmd.ExecuteNonQuery()
            OutSQLStatus = sqlCmd.Parameters("@sqlstatus").Value.ToString()
            OutSQLMsg = sqlCmd.Parameters("@sqlmsg").Value.ToString()
            retValue = CInt(sqlCmd.Parameters("RETURN_VALUE").Value)
        Catch sqlEx As SqlException
            OutSQLStatus = CStr(-999)
            OutSQLMsg = ExceptionMessage("SQL Exception", sqlEx, sqlCmd)
            retValue = -999
        Catch ex As Exception
            OutSQLStatus = CStr(-998)
            OutSQLMsg = ExceptionMessage("Visual Basic error", ex)
            retValue = -998
        End Try

        HideWaitCursor()
        Return retValue
    End Function
#End Region

    Private Sub txtLF_InputText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLF_InputText.TextChanged

    End Sub

End Class
