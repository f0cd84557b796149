' Handles the Enter key on the attribute, grade and UOM text boxes of a stock count form, and
' pages the count's detail list. Each attribute handler first runs ProcessText2 on the box that
' fired. It then checks any required data-identifier prefix or date, and walks the boxes of its
' page in a fixed order through FocusUnfilledAttribute, stopping at the first negative result.
' When the walk completes it returns to the quantity box on tab page 3. The Refresh and More
' buttons set m_lvwD_StartFromPage and call RefreshDetailPage, which fills the visible and private
' listviews and resizes the page through m_lvwD_TrxsPerPage and m_lvwD_PartialFlag.
Option Explicit On

Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

#Region "Events - Attributes"

    ''' <summary>
    ''' One handler serves every box on attribute page one, and only Enter does anything. The Select
    ''' Case keys on the control's Name, so renaming a box silently drops its prefix or date check.
    ''' </summary>
    Private Sub txtA1_Attributes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA1_CustomLotNo.KeyUp, txtA1_CountryOrigin.KeyUp, txtA1_ItemSize.KeyUp, txtA1_ItemColor.KeyUp, txtA1_ItemClass.KeyUp, txtA1_MfgDate.KeyUp, txtA1_ExpiryDate.KeyUp, txtA1_LotNo.KeyUp, txtA1_BatchNo.KeyUp

        Dim iReturnCode As Integer = 0
        Dim sDateText As String = ""

        If e.KeyCode = Keys.Enter Then

            ' Runs before the checks below, so they see the box's text after ProcessText2 has
            ' handled it.
            ProcessText2(CType(sender, CSTextBox))

            Select Case CType(sender, CSTextBox).Name
                Case "txtA1_BatchNo"
                    ' A False result means the required data identifier is missing. The handler
                    ' refocuses the box and exits, so the walk below never moves on past an
                    ' invalid value.
                    If Not DI_ProcessText(txtA1_BatchNo, m_ClientInfo.DataIdentifier.DI_BatchNo, m_ClientInfo.DIEnabledFlag) Then
                        Sound_Error()
                        ErrorMsgBox("""" & txtA1_BatchNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_BatchNo & """!", Me.Text)
                        SetFocusTextbox(txtA1_BatchNo, False)
                        Exit Sub
                    End If
                Case "txtA1_LotNo"
                    If Not DI_ProcessText(txtA1_LotNo, m_ClientInfo.DataIdentifier.DI_LotNo, m_ClientInfo.DIEnabledFlag) Then
                        Sound_Error()
                        ErrorMsgBox("""" & txtA1_LotNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_LotNo & """!", Me.Text)
                        SetFocusTextbox(txtA1_LotNo, False)
                        Exit Sub
                    End If
                Case "txtA1_ItemClass"
                    If Not DI_ProcessText(txtA1_ItemClass, m_ClientInfo.DataIdentifier.DI_ItemClass, m_ClientInfo.DIEnabledFlag) Then
                        Sound_Error()
                        ErrorMsgBox("""" & txtA1_ItemClass.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemClass & """!", Me.Text)
                        SetFocusTextbox(txtA1_ItemClass, False)
                        Exit Sub
                    End If
                Case "txtA1_ItemColor"
                    If Not DI_ProcessText(txtA1_ItemColor, m_ClientInfo.DataIdentifier.DI_ItemColor, m_ClientInfo.DIEnabledFlag) Then
                        Sound_Error()
                        ErrorMsgBox("""" & txtA1_ItemColor.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemColor & """!", Me.Text)
                        SetFocusTextbox(txtA1_ItemColor, False)
                        Exit Sub
                    End If
                Case "txtA1_ItemSize"
                    If Not DI_ProcessText(txtA1_ItemSize, m_ClientInfo.DataIdentifier.DI_ItemSize, m_ClientInfo.DIEnabledFlag) Then
                        Sound_Error()
                        ErrorMsgBox("""" & txtA1_ItemSize.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemSize & """!", Me.Text)
                        SetFocusTextbox(txtA1_ItemSize, False)
                        Exit Sub
                    End If
                Case "txtA1_ExpiryDate"
                    ' The text is saved before the call so the error message quotes what was
                    ' entered, whatever the call leaves in the box.
                    sDateText = txtA1_ExpiryDate.Text
                    ' 0 means success and -1 a missing data identifier. Any other non-zero code is
                    ' reported as an invalid date in the user's date format.
                    iReturnCode = DI_ProcessDateText(txtA1_ExpiryDate, m_ClientInfo.DataIdentifier.DI_ExpiryDate, m_ClientInfo.DIEnabledFlag)
                    If iReturnCode <> 0 Then
                        Sound_Error()
                        If iReturnCode = -1 Then
                            ErrorMsgBox("""" & sDateText & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ExpiryDate & """!", Me.Text)
                        Else
                            ErrorMsgBox("""" & sDateText & """ does not contain a valid date in Date Format """ & g_UserProfile.DateFormat & """!", Me.Text)
                            ' Only a bad date clears the box. A missing identifier leaves the text
                            ' in place for correction.
                            txtA1_ExpiryDate.Text = ""
                        End If
                        SetFocusTextbox(txtA1_ExpiryDate, False)
                        Exit Sub
                    End If
                Case "txtA1_MfgDate"
                    sDateText = txtA1_MfgDate.Text
                    iReturnCode = DI_ProcessDateText(txtA1_MfgDate, m_ClientInfo.DataIdentifier.DI_MfgDate, m_ClientInfo.DIEnabledFlag)
                    If iReturnCode <> 0 Then
                        Sound_Error()
                        If iReturnCode = -1 Then
                            ErrorMsgBox("""" & sDateText & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_MfgDate & """!", Me.Text)
                        Else
                            ErrorMsgBox("""" & sDateText & """ does not contain a valid date in Date Format """ & g_UserProfile.DateFormat & """!", Me.Text)
                            txtA1_MfgDate.Text = ""
                        End If
                        SetFocusTextbox(txtA1_MfgDate, False)
                        Exit Sub
                    End If
            End Select

            ' The order of these calls is the order in which the page's boxes are visited. A
            ' negative result ends the handler, leaving that box as the next one to act on.
            If FocusUnfilledAttribute(txtA1_BatchNo) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA1_LotNo) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA1_ExpiryDate) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA1_MfgDate) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA1_ItemSize) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA1_ItemColor) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA1_ItemClass) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA1_CountryOrigin) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA1_CustomLotNo) < 0 Then Exit Sub

            ' A negative result moves to tab page 7 and continues the walk through the page-two
            ' boxes. Otherwise page two is skipped and entry goes straight to the quantity box.
            If CheckFocusTabAttribute2() < 0 Then
                SwitchTabPage(7, True)
                If FocusUnfilledAttribute(txtA2_CatchWeight) < 0 Then Exit Sub
                If FocusUnfilledAttribute(txtA2_ItemHeight) < 0 Then Exit Sub
                If FocusUnfilledAttribute(txtA2_ItemWidth) < 0 Then Exit Sub
                If FocusUnfilledAttribute(txtA2_ItemDepth) < 0 Then Exit Sub
                If FocusUnfilledAttribute(txtA2_ItemWeight) < 0 Then Exit Sub
                If FocusUnfilledAttribute(txtA2_PPQPacking) < 0 Then Exit Sub
                If FocusUnfilledAttribute(txtA2_PPQQty) < 0 Then Exit Sub
                If FocusUnfilledAttribute(txtA2_Supplier) < 0 Then Exit Sub
                If FocusUnfilledAttribute(txtA2_Owner) < 0 Then Exit Sub
            Else
                SwitchTabPage(3, True)
                SetFocusTextbox(txtTQ_Qty, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as page one but with no prefix or date checks. When every page-two box passes,
    ''' control returns to the quantity box on tab page 3.
    ''' </summary>
    Private Sub txtA2_Attributes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA2_Owner.KeyUp, txtA2_Supplier.KeyUp, txtA2_CatchWeight.KeyUp, txtA2_PPQQty.KeyUp, txtA2_PPQPacking.KeyUp, txtA2_ItemWeight.KeyUp, txtA2_ItemDepth.KeyUp, txtA2_ItemWidth.KeyUp, txtA2_ItemHeight.KeyUp

        If e.KeyCode = Keys.Enter Then

            ProcessText2(CType(sender, CSTextBox))

            If FocusUnfilledAttribute(txtA2_CatchWeight) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA2_ItemHeight) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA2_ItemWidth) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA2_ItemDepth) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA2_ItemWeight) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA2_PPQPacking) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA2_PPQQty) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA2_Supplier) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA2_Owner) < 0 Then Exit Sub
            SwitchTabPage(3, True)
            SetFocusTextbox(txtTQ_Qty, False)

        End If
    End Sub

    ''' <summary>
    ''' Walks the five user-defined fields in order, then returns to the quantity box on tab page 3.
    ''' </summary>
    Private Sub txtA3_Attributes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA3_UDF5.KeyUp, txtA3_UDF4.KeyUp, txtA3_UDF3.KeyUp, txtA3_UDF2.KeyUp, txtA3_UDF1.KeyUp

        If e.KeyCode = Keys.Enter Then

            ProcessText2(CType(sender, CSTextBox))

            If FocusUnfilledAttribute(txtA3_UDF1) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3_UDF2) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3_UDF3) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3_UDF4) < 0 Then Exit Sub
            If FocusUnfilledAttribute(txtA3_UDF5) < 0 Then Exit Sub
            SwitchTabPage(3, True)
            SetFocusTextbox(txtTQ_Qty, False)

        End If
    End Sub

    ''' <summary>
    ''' An empty grade is accepted and leaves the focus where it is. A non-empty grade must be a key
    ''' of clsGradeList.GradeList.
    ''' </summary>
    Private Sub txtTQ_Grade_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Grade.KeyUp
        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtTQ_Grade)

            If txtTQ_Grade.Text <> "" Then
                ' An unknown grade is cleared and refocused so the operator must re-enter it.
                If Not clsGradeList.GradeList.ContainsKey(txtTQ_Grade.Text) Then
                    Sound_Error()
                    ErrorMsgBox(txtTQ_Grade.Text & " is an invalid grade.", Me.Text)
                    txtTQ_Grade.Text = ""
                    SetFocusTextbox(txtTQ_Grade, False)
                    Exit Sub
                Else
                    ' A valid grade leads to UOM if it is still empty, otherwise straight to
                    ' quantity.
                    If txtTQ_UOM.Text = "" Then
                        SetFocusTextbox(txtTQ_UOM, False)
                    Else
                        SetFocusTextbox(txtTQ_Qty, False)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' UOM is not validated here. Any non-empty value moves on to quantity, and an empty one keeps
    ''' the focus.
    ''' </summary>
    Private Sub txtTQ_UOM_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_UOM.KeyUp
        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtTQ_UOM)

            If txtTQ_UOM.Text <> "" Then
                SetFocusTextbox(txtTQ_Qty, False)
            End If

        End If
    End Sub

#End Region

#Region "Events - Details Page"

    Private Sub btnD_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Refresh.Click
        ' Restarts at the first page. The page size stays as the last refresh left it.
        m_lvwD_StartFromPage = 0
        RefreshDetailPage()
    End Sub

    Private Sub btnD_More_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_More.Click
        ' Advances one page of the current size. That size may have been rescaled by the previous
        ' refresh, which also adjusted the start page to match.
        m_lvwD_StartFromPage = m_lvwD_StartFromPage + 1
        RefreshDetailPage()
    End Sub

#End Region

#Region "Functions - Details Page"

    Private Sub RefreshDetailPage()
        ' Re-load the listview with database records according to the filtered criteria

        Dim l_cmdTemp As New Data.SqlClient.SqlCommand
        Dim sTempStringBuff As String
        Dim iNumDisplayed As Integer
        Dim iTempIndex1 As Integer
        Dim iTempIndex2 As Integer
        Dim bContinue As Boolean
        Dim dStartProcessTime As Date
        Dim lvwItem As ListViewItem
        Dim lvwSubItem As ListViewItem
        Dim iOrigTrxPerPage As Integer
        Dim iOrigStartFromPage As Integer
        Dim iDiffSec As Integer
        Dim dVariance As Double
        Dim iCount As Integer
        Dim sqlReader As System.Data.SqlClient.SqlDataReader = Nothing

        Call TestConnection(l_cmdTemp)
        ShowWaitCursor()

        l_cmdTemp.CommandType = Data.CommandType.StoredProcedure
        l_cmdTemp.CommandText = "rf3_stkcount_get_stockcount_trxs"

        l_cmdTemp.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        l_cmdTemp.Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))
        ' Index 0 of the display mode sends 0 and every other mode sends -1.
        l_cmdTemp.Parameters.Add(New SqlParameter("@count_no", IIf(cboD_ItemDisplayMode.SelectedIndex = 0, 0, -1)))

        iOrigTrxPerPage = 0
        ' Small counts request 0 transactions, while counts above OPTIMISATION_THRESHOLD request
        ' the current page size. With 0, paging is done only by the row window below.
        If m_STSTOCKCOUNT_NoOfTrxs <= OPTIMISATION_THRESHOLD Then
            iOrigTrxPerPage = 0
            ' no optimisation
        Else
            iOrigTrxPerPage = m_lvwD_TrxsPerPage
        End If
        l_cmdTemp.Parameters.Add(New SqlParameter("@no_of_trxs", iOrigTrxPerPage))

        ' Both lists are cleared and the partial flag reset before executing. A failed execute
        ' therefore leaves empty lists and a hidden More button.
        lvwD_Listview.BeginUpdate()
        m_lvwD_ListviewPrivate.BeginUpdate()
        m_lvwD_PartialFlag = False
        lvwD_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()

        ' The timer starts before ExecuteReader, so the page-size adjustment counts query time as
        ' well as list filling.
        dStartProcessTime = Now

        ' Zero-based window over PENDING rows only. For example, page 2 at 40 per page covers rows
        ' 80 to 119.
        iTempIndex1 = m_lvwD_StartFromPage * m_lvwD_TrxsPerPage
        iTempIndex2 = iTempIndex1 + m_lvwD_TrxsPerPage - 1
        ' Starts at -1 so the first PENDING row gets index 0.
        iNumDisplayed = -1
        bContinue = True

        Try
            sqlReader = l_cmdTemp.ExecuteReader
        Catch ex As Exception
            ErrorMsgBox(ex.Message, Me.Text)
            ' Skips the read and the Close call, since sqlReader is still Nothing. The page-size
            ' adjustment, EndUpdate and HideWaitCursor still run.
            GoTo AFTER_READ
        End Try

        Try
            While sqlReader.Read And bContinue
                sTempStringBuff = CType(sqlReader("status"), Object).ToString
                ' Rows with any other status are skipped without advancing the window index.
                If sTempStringBuff = "PENDING" Then
                    iNumDisplayed = iNumDisplayed + 1
                    If iNumDisplayed >= iTempIndex1 And iNumDisplayed <= iTempIndex2 Then
                        lvwItem = New ListViewItem
                        With lvwItem
                            ' The order of the Add calls fixes the column layout of both
                            ' listviews. The status text is reused from sTempStringBuff, and
                            ' count_no and variance go through CInt2 and CDbl2 so the display
                            ' filter can compare them.
                            .Text = CType(sqlReader("record_no"), Object).ToString
                            .SubItems.Add(CType(sqlReader("location"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("item_no"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("system_qty"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("uom"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("grade"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("batch_no"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("lot_no"), Object).ToString)
                            .SubItems.Add(TextDate(CType(sqlReader("expiry_date"), Object), g_UserProfile.DateFormat))
                            .SubItems.Add(TextDate(CType(sqlReader("mfg_date"), Object), g_UserProfile.DateFormat))
                            .SubItems.Add(CType(sqlReader("item_size"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("item_color"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("item_class"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("pallet_no"), Object).ToString)
                            iCount = CInt2(CType(sqlReader("count_no"), Object))
                            .SubItems.Add(iCount.ToString)
                            .SubItems.Add(CType(sqlReader("count_qty"), Object).ToString)
                            dVariance = CDbl2(CType(sqlReader("variance"), Object))
                            .SubItems.Add(dVariance.ToString)
                            .SubItems.Add(CType(sqlReader("rec_num"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("warehouse"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("zone"), Object).ToString)

                            .SubItems.Add(CType(sqlReader("item_description"), Object).ToString)
                            .SubItems.Add(CType(sqlReader("owner"), Object).ToString)
                            .SubItems.Add(sTempStringBuff)
                            .SubItems.Add(CType(sqlReader("remark"), Object).ToString)

                        End With
                        lvwSubItem = New ListViewItem
                        ' Every in-window row is cloned into the private list before filtering.
                        ' That list therefore holds the full page, while the visible list holds
                        ' only the rows the display mode selects.
                        lvwSubItem = CType(lvwItem.Clone, ListViewItem)
                        m_lvwD_ListviewPrivate.Items.Add(lvwSubItem)

                        ' 0 shows uncounted rows and 1 counted rows with a non-zero variance. 2
                        ' shows all counted rows and 3 shows every row.
                        Select Case cboD_ItemDisplayMode.SelectedIndex
                            Case 0
                                If iCount = 0 Then
                                    lvwD_Listview.Items.Add(lvwItem)
                                End If
                            Case 1
                                If iCount > 0 And Math.Abs(dVariance) > 0 Then
                                    lvwD_Listview.Items.Add(lvwItem)
                                End If
                            Case 2
                                If iCount > 0 Then
                                    lvwD_Listview.Items.Add(lvwItem)
                                End If
                            Case 3
                                lvwD_Listview.Items.Add(lvwItem)
                        End Select

                        ' The flag is set only when the window is filled to its last index, even
                        ' if that row happens to be the final one. A reader that runs out first
                        ' leaves the flag False.
                        If iNumDisplayed = iTempIndex2 Then
                            bContinue = False
                            m_lvwD_PartialFlag = True
                        End If

                    End If
                End If

            End While
        Catch ex As Exception
            ' A failure mid-read keeps the rows already added and still reaches the Close call
            ' below.
            ErrorMsgBox(ex.Message, Me.Text)
        End Try
        Try
            ' Only a SqlException from Close is caught and ignored. Other exception types
            ' propagate.
            sqlReader.Close()
        Catch sqlExcept As System.Data.SqlClient.SqlException
        End Try

AFTER_READ:
        ' The pre-adjustment values are kept for the start-page rescaling below.
        iOrigStartFromPage = m_lvwD_StartFromPage
        iOrigTrxPerPage = m_lvwD_TrxsPerPage
        ' Over 5 seconds halves the page size, rounding down with a floor of 10, and under 2
        ' seconds doubles it. 2 to 5 seconds leaves it unchanged. For example, 40 per page taking
        ' 7 seconds becomes 20, while 15 becomes 10 through the floor.
        iDiffSec = DateDiff(DateInterval.Second, dStartProcessTime, Now)
        If iDiffSec > 5 Then
            m_lvwD_TrxsPerPage = Int(m_lvwD_TrxsPerPage / 2)
            If m_lvwD_TrxsPerPage < 10 Then m_lvwD_TrxsPerPage = 10
        ElseIf iDiffSec < 2 Then
            m_lvwD_TrxsPerPage = m_lvwD_TrxsPerPage * 2
        End If
        ' The start page is rescaled so that More begins at the row after this page. Example: page 3
        ' at 40 per page ends at row 159; after doubling to 80 the next row, 160, starts page 2, so
        ' the start page becomes 1. If that row is not on a page boundary of the new size, the size
        ' is kept.
        If m_lvwD_TrxsPerPage <> iOrigTrxPerPage Then
            If ((iOrigStartFromPage + 1) * iOrigTrxPerPage) Mod m_lvwD_TrxsPerPage = 0 Then
                m_lvwD_StartFromPage = ((iOrigStartFromPage + 1) * iOrigTrxPerPage) \ m_lvwD_TrxsPerPage - 1
            Else
                m_lvwD_TrxsPerPage = iOrigTrxPerPage
            End If
        End If

        ' Above the threshold, More is always hidden. Otherwise it appears only when this page's
        ' window was filled, so a short last page hides it.
        If m_STSTOCKCOUNT_NoOfTrxs > OPTIMISATION_THRESHOLD Then
            btnD_More.Visible = False
            btnD_More.Enabled = False
        Else
            If m_lvwD_PartialFlag = True Then
                btnD_More.Visible = True
                btnD_More.Enabled = True
            Else
                btnD_More.Visible = False
                btnD_More.Enabled = False
            End If
        End If

        ' Pairs with the BeginUpdate calls above and is reached on both the normal path and the
        ' AFTER_READ jump.
        lvwD_Listview.EndUpdate()
        m_lvwD_ListviewPrivate.EndUpdate()
        HideWaitCursor()

    End Sub

#End Region

End Class
