' Handles the detail list of stock count lines and the pages that count them, using one shared set
' of form fields. A line picked on the detail page fills the Trx(Count) and attribute pages. An
' update posts the count, records it in the backing list m_lvwD_ListviewPrivate, and loads the
' next uncounted line at the same location so counting can continue without going back. The
' Trx(Qty) handlers check location and pallet entries, using m_StockCountLocation,
' m_SCLocationStockInfo and m_PalletInfo. Blind counting (m_BlindCountFlag = "Y") hides system
' quantities on screen, so any code that needs them reads column 3 of the backing list.
#Region "Imports statements"

Imports System.Data.SqlServerCe
Imports WMS_RF3_ClassLibrary
#End Region

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    Private Sub cboD_ItemDisplayMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboD_ItemDisplayMode.SelectedIndexChanged
        ' Above OPTIMISATION_THRESHOLD transactions only mode 0 (Uncounted Items) is allowed.
        ' Resetting SelectedIndex to 0 raises this event again, and that second pass passes the
        ' check and refreshes the page, so this pass exits to avoid refreshing twice.
        If m_STSTOCKCOUNT_NoOfTrxs > OPTIMISATION_THRESHOLD Then
            If cboD_ItemDisplayMode.SelectedIndex <> 0 Then
                Sound_Error()
                ErrorMsgBox("Due to system resource problems, only Uncounted Items mode can be selected for Stockcount " + txtN_StockCountNo.Text + ".", Me.Text)
                cboD_ItemDisplayMode.SelectedIndex = 0
                Exit Sub
            End If
        End If
        RefreshDetailPage()
    End Sub

    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Copies the chosen detail line into the Trx(Count) page, prefills location and pallet on the
    ''' Trx(Qty) page, and opens the count page ready for a quantity.
    ''' </summary>
    Private Sub btnD_Select_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD_Select.Click
        If lvwD_Listview.SelectedIndices.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("A line must first be selected.", Me.Text)
            Exit Sub
        End If
        ' All count and attribute pages are cleared first so no values from the previously counted
        ' line remain.
        ClearTrxQtyPage(True)
        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()
        ClearTrxSKUPage()
        ClearTrxSerialPage()
        Dim iIndexOfKey As Integer
        ' Each selected index overwrites the same fields, so if several lines are selected the
        ' last one is what gets loaded.
        For Each iIndexOfKey In lvwD_Listview.SelectedIndices
            txtTC_RecordNo.Text = lvwD_Listview.Items(iIndexOfKey).Text
            txtTC_Location.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(1).Text
            ' Column layout of a detail line: Text is the record number, 1 location, 2 item, 3
            ' system qty, 4 UOM, 5 grade, 6 batch, 7 lot, 8 expiry, 9 mfg date, 10 size, 11
            ' colour, 12 class, 13 pallet, 14 counter, 15 counted qty, 20 description, 21 owner.
            txtTC_PalletNo.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(13).Text

            txtTQ_Location.Text = txtTC_Location.Text
            cboTQ_PalletNo.Text = txtTC_PalletNo.Text

            txtTC_ItemNo.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(2).Text
            txtTC_ItemDescription.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(20).Text
            txtTC_Grade.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(5).Text
            txtTC_LotNo.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(7).Text
            txtTC_BatchNo.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(6).Text
            ' Dates are stored in the list in raw form and reformatted to the user's date format
            ' for display.
            txtTC_ExpiryDate.Text = TextDate(lvwD_Listview.Items(iIndexOfKey).SubItems(8).Text, g_UserProfile.DateFormat)
            txtTC_MfgDate.Text = TextDate(lvwD_Listview.Items(iIndexOfKey).SubItems(9).Text, g_UserProfile.DateFormat)
            ' In blind count mode the system quantity is masked so the counter cannot see it.
            If m_BlindCountFlag = "Y" Then
                txtTC_SystemQty.Text = "***"
            Else
                txtTC_SystemQty.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(3).Text
            End If
            lblTC_UOM.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(4).Text

            ' Counting mode is switched on before the product attributes decide which text boxes
            ' are enabled.
            m_InCountingMode = True
            EnableTextBoxesFromProductAttr(txtTC_ItemNo)

            txtA1_BatchNo.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(6).Text
            txtA1_LotNo.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(7).Text
            txtA1_ExpiryDate.Text = TextDate(lvwD_Listview.Items(iIndexOfKey).SubItems(8).Text, g_UserProfile.DateFormat)
            txtA1_MfgDate.Text = TextDate(lvwD_Listview.Items(iIndexOfKey).SubItems(9).Text, g_UserProfile.DateFormat)
            txtA1_ItemSize.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(10).Text
            txtA1_ItemColor.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(11).Text
            txtA1_ItemClass.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(12).Text

            txtA2_Owner.Text = lvwD_Listview.Items(iIndexOfKey).SubItems(21).Text
        Next iIndexOfKey
        SwitchTabPage(2, True)
        SetFocusTextbox(txtTC_CountQty, False)
    End Sub

    Private Sub btnTC_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTC_Update.Click
        Call StockCountCOUNT_Update()
    End Sub

    ''' <summary>
    ''' Validates and posts one count. It returns -1 when no record is chosen, -2 when no quantity
    ''' is entered, -3 when a serial item's mismatch is declined and -4 when the user is sent to the
    ''' SER tab. Every early exit leaves the entered quantity in place so the user can correct it.
    ''' </summary>
    Private Function StockCountCOUNT_Update() As Integer
        Dim iRetVal As Integer
        Dim iUpdateGoodRetVal As Integer
        Dim iRemoveCountedTrxRetVal As Integer

        If txtTC_RecordNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Stock count record must first be chosen.", Me.Text)
            SwitchTabPage(1, True)
            iRetVal = -1
            GoTo Function_ExitWithoutClearingTrxQty
        End If

        If txtTC_CountQty.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Count Qty must be specified.", Me.Text)
            iRetVal = -2
            GoTo Function_ExitWithoutClearingTrxQty
        End If

        ' For serial-tracked items a count that differs from the system quantity must be done
        ' serial by serial, so only a matching count is posted from this page.
        If m_ProductInfo.SerialNoFlag = "T" Then
            ' If Serial Tracking and SysQty <> CntQty
            '   Then prompt to switch to SER screen
            Dim sSystemQty As String = txtTC_SystemQty.Text
            ' In blind mode the text box holds "***", so the real system quantity is looked up in
            ' the backing list by record number.
            If m_BlindCountFlag = "Y" Then
                Dim iSysQtyIndex As Integer = LV_IndexOfKey(m_lvwD_ListviewPrivate, txtTC_RecordNo.Text)
                If iSysQtyIndex >= 0 Then
                    sSystemQty = m_lvwD_ListviewPrivate.Items(iSysQtyIndex).SubItems(3).Text
                End If
            End If
            ' Both sides go through Val, so for example system "10" against counted "9" gives 10
            ' <> 9 and the user is prompted.
            If CDbl(Val(sSystemQty)) <> CDbl(Val(txtTC_CountQty.Text)) Then
                Dim iMsgBoxResult As MsgBoxResult
                Sound_Error()
                iMsgBoxResult = YesNoMsgBox("Item " + txtTC_ItemNo.Text + " is a Serial Tracking product. If Counted Qty is different from System Qty, please use Trx(SER) instead." & vbNewLine & vbNewLine & "Switch to ""Trx(SER)"" tab?", Me.Text, 1)
                If iMsgBoxResult <> MsgBoxResult.Yes Then
                    iRetVal = -3
                    GoTo Function_ExitWithoutClearingTrxQty
                Else
                    ' E) Map location, pallet etc
                    ' Cycle count
                    txtTQ_Location.Text = txtTC_Location.Text
                    ' Warehouse, location and pallet are loaded into the shared location, stock
                    ' and pallet objects so the serial page starts from the line being counted.
                    m_StockCountLocation.Warehouse = g_UserProfile.Warehouse
                    m_StockCountLocation.Location = txtTQ_Location.Text
                    m_SCLocationStockInfo.Client = txtN_Client.Text
                    m_SCLocationStockInfo.Warehouse = m_StockCountLocation.Warehouse
                    m_SCLocationStockInfo.Location = m_StockCountLocation.Location
                    ' Pallet
                    cboTQ_PalletNo.Text = txtTC_PalletNo.Text
                    m_PalletInfo.Client = txtN_Client.Text
                    m_PalletInfo.PalletNo = cboTQ_PalletNo.Text

                    ' Map grade
                    txtTQ_ItemNo.Text = txtTC_ItemNo.Text
                    txtTQ_Grade.Text = txtTC_Grade.Text
                    txtTQ_UOM.Text = m_ProductInfo.LowestUOM

                    SwitchTabPage(5, True)
                    iRetVal = -4
                    GoTo Function_ExitWithoutClearingTrxQty
                End If
            End If
        End If

        ' A nonzero result from the posting call stops processing, and the lists are left as they
        ' were.
        iUpdateGoodRetVal = RF3_STKCOUNT_UPDATE_TRX()

        If iUpdateGoodRetVal <> 0 Then
            GoTo Function_ExitWithoutClearingTrxQty
        End If

        ' A non-negative index means another uncounted line at the same location was loaded, so
        ' only the quantity is cleared. Otherwise the count page is reset and the detail list is
        ' shown.
        iRemoveCountedTrxRetVal = RemoveCountedTrx()
        If iRemoveCountedTrxRetVal >= 0 Then    ' takes in the returned index from Listview, ie typically 0, could be non-zero ie if counting from bottom up for background counter 
            txtTC_CountQty.Text = ""
            SetFocusTextbox(txtTC_CountQty, False)
        Else
            ClearTrxCountPage()
            SwitchTabPage(1, True)
        End If

Function_ExitWithoutClearingTrxQty:
        StockCountCOUNT_Update = iRetVal
    End Function

    ''' <summary>
    ''' Marks the current record as counted and moves to the next line. It returns the backing-list
    ''' index of the next line, or -1 when there is none.
    ''' </summary>
    Private Function RemoveCountedTrx() As Integer
        Dim ArrayListIndex As Integer
        Dim SelectedLineArrayListIndex As Integer
        Dim iIndexOfKey As Integer
        Dim iCounter As Integer

        ' ArrayListIndex is the index returned by LV_ListSearch() and is used for Items.RemoveAt() etc
        ' SelectedLineArrayListIndex is the index in ArrayList, ie 0 if no more lines for the same grade, loc, pallet etc

        iCounter = -1
        SelectedLineArrayListIndex = -1

        ' Column 14 of the backing list is the count counter. For example, 0 becomes 1 after the
        ' first count, which is what FindNextLvwDIndexOfLvwD_RecordNo later tests. Column 15 keeps
        ' the last counted quantity.
        ShowWaitCursor()

        ' Updating ArrayList
        iIndexOfKey = LV_IndexOfKey(m_lvwD_ListviewPrivate, txtTC_RecordNo.Text)
        ' A record not found in the backing list leaves iCounter at -1, and that value is what
        ' gets written to the visible row below.
        If iIndexOfKey >= 0 Then
            iCounter = CInt2(m_lvwD_ListviewPrivate.Items(iIndexOfKey).SubItems(14).Text)
            iCounter = iCounter + 1
            m_lvwD_ListviewPrivate.Items(iIndexOfKey).SubItems(14).Text = iCounter
            m_lvwD_ListviewPrivate.Items(iIndexOfKey).SubItems(15).Text = txtTC_CountQty.Text
        End If

        ' Updating Listview
        If cboD_ItemDisplayMode.SelectedIndex = 0 Then
            ' If showing non-zero counter lines only
            ' update counted trx from the listview
            ArrayListIndex = LV_IndexOfKey(lvwD_Listview, txtTC_RecordNo.Text)
            ' In Uncounted Items mode a counted line no longer belongs in the view, so it is
            ' removed. Other modes keep the row and update its counter and quantity cells.
            If ArrayListIndex >= 0 Then
                lvwD_Listview.Items.RemoveAt(ArrayListIndex)
            End If
        Else
            ArrayListIndex = LV_IndexOfKey(lvwD_Listview, txtTC_RecordNo.Text)
            If ArrayListIndex >= 0 Then
                lvwD_Listview.Items(ArrayListIndex).SubItems(14).Text = iCounter
                lvwD_Listview.Items(ArrayListIndex).SubItems(15).Text = txtTC_CountQty.Text
            End If
        End If

        ' Get the index of next line for the same grade, loc, pallet etc
        ' SelectedLineArrayListIndex is used for displaying the next line
        ' and can only derived from ArrayList, not Listview
        SelectedLineArrayListIndex = FindNextLvwDIndexOfLvwD_RecordNo(CLng(txtTC_RecordNo.Text), m_lvwD_ListviewPrivate)

        ' The next line is looked up in the backing list because the visible list may have had
        ' rows removed or filtered out.
        If SelectedLineArrayListIndex >= 0 Then
            ' Choose the next line from ArrayList but 
            With m_lvwD_ListviewPrivate.Items(SelectedLineArrayListIndex)
                txtTC_RecordNo.Text = .Text
                txtTC_Location.Text = .SubItems(1).Text
                txtTC_PalletNo.Text = .SubItems(13).Text

                txtTQ_Location.Text = txtTC_Location.Text
                cboTQ_PalletNo.text = txtTC_PalletNo.text

                txtTC_ItemNo.Text = .SubItems(2).Text
                txtTC_ItemDescription.Text = .SubItems(20).Text
                txtTC_Grade.Text = .SubItems(5).Text
                txtTC_LotNo.Text = .SubItems(7).Text
                txtTC_BatchNo.Text = .SubItems(6).Text
                txtTC_ExpiryDate.Text = TextDate(.SubItems(8).Text, g_UserProfile.DateFormat)
                txtTC_MfgDate.Text = TextDate(.SubItems(9).Text, g_UserProfile.DateFormat)
                If m_BlindCountFlag = "Y" Then
                    txtTC_SystemQty.Text = "***"
                Else
                    txtTC_SystemQty.Text = .SubItems(3).Text
                End If
                lblTC_UOM.Text = .SubItems(4).Text 'lowest UOM

                m_InCountingMode = True
                EnableTextBoxesFromProductAttr(txtTC_ItemNo)

                ' Add to attr1
                txtA1_BatchNo.Text = .SubItems(6).Text
                txtA1_LotNo.Text = .SubItems(7).Text
                txtA1_ExpiryDate.Text = TextDate(.SubItems(8).Text, g_UserProfile.DateFormat)
                txtA1_MfgDate.Text = TextDate(.SubItems(9).Text, g_UserProfile.DateFormat)
                txtA1_ItemSize.Text = .SubItems(10).Text
                txtA1_ItemColor.Text = .SubItems(11).Text
                txtA1_ItemClass.Text = .SubItems(12).Text

                txtA2_Owner.Text = .SubItems(21).Text
            End With

            ' Only in Uncounted Items mode is the next line selected and scrolled into view in the
            ' visible list, using its own index there, which can differ from the backing-list
            ' index.
            If cboD_ItemDisplayMode.SelectedIndex = 0 Then
                ' If showing non-zero counter lines only
                ' highlights the next line in the listview

                ' Get the index for the next line from the Listview
                ' This ListView Index is used for setting .Selected
                ArrayListIndex = LV_IndexOfKey(lvwD_Listview, txtTC_RecordNo.Text)
                ' Highlighting the line and making it visible
                lvwD_Listview.Items(ArrayListIndex).Selected = True
                lvwD_Listview.EnsureVisible(ArrayListIndex)
            End If
        End If

        Call HideWaitCursor()

        RemoveCountedTrx = SelectedLineArrayListIndex
    End Function

    ''' <summary>
    ''' Scans InListview from the top for the row whose text matches InRecordNo. It then walks the
    ''' rows that follow while column 18 and column 1 (location) still equal that row's values. It
    ''' returns the index of the first such row whose counter (column 14) is 0, or -1.
    ''' </summary>
    Private Function FindNextLvwDIndexOfLvwD_RecordNo(ByVal InRecordNo As Long, ByRef InListview As ListView) As Integer
        Dim iRetVal As Integer
        Dim iFound As Boolean = False
        Dim iCounter As Integer = 0
        Dim sGrade As String = ""
        Dim sLocation As String = ""

        iRetVal = -1

        For iCounter = 0 To InListview.Items.Count - 1
            ' Until the matching row has supplied a location, rows are compared by record number
            ' only.
            If sLocation = "" Then ' Haven't found a matching record, looking for the first line based on recno
                If InListview.Items(iCounter).Text = InRecordNo Then
                    sGrade = InListview.Items(iCounter).SubItems(18).Text
                    sLocation = InListview.Items(iCounter).SubItems(1).Text
                End If
            Else ' Found a matching record, looking for next lines based on grade, loc
                ' If matching a subsequent line based on grade, loc, and count in zero-line
                ' Otherwise, stop searching
                If InListview.Items.Item(iCounter).SubItems(18).Text = sGrade And InListview.Items.Item(iCounter).SubItems(1).Text = sLocation Then
                    If CDbl(InListview.Items.Item(iCounter).SubItems(14).Text) = 0 Then
                        iRetVal = iCounter
                        iFound = True
                        Exit For
                    End If
                Else
                    Exit For
                End If
            End If
        Next iCounter
        FindNextLvwDIndexOfLvwD_RecordNo = iRetVal
    End Function

    ''' <summary>
    ''' On Enter, checks the Trx(Qty) location and moves focus to the pallet or item field.
    ''' </summary>
    Private Sub txtTA_Location_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Location.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtTQ_Location)
            If txtTQ_Location.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Location must be specified.", Me.Text)
                SetFocusTextbox(txtTQ_Location, False)
            Else
                ' Get location
                If GetLocationInfo() < 0 Then
                    Exit Sub
                End If

                If PromptRecountLocationConfirmation() = False Then
                    Exit Sub
                End If

                ' With exactly one pallet at the location it is filled in and the pallet step is
                ' skipped. With none or several, the user must choose the pallet.
                m_StockCountPalletList = m_SCLocationStockInfo.StockCountPalletList()
                If m_StockCountPalletList.Count = 1 Then
                    ' Only 1 pallet, go to item no
                    cboTQ_PalletNo.Text = CStr(m_StockCountPalletList.Item(0))

                    txtTQ_ItemNo.Focus()
                Else
                    cboTQ_PalletNo.Focus()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Grade post-processing runs only when Enter is pressed on a grade that is not empty.
    ''' </summary>
    Private Sub txtTA_Grade_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Grade.KeyUp
        If e.KeyCode = Keys.Enter Then
            If txtTQ_Grade.Text <> "" Then
                PostProcess_Grade()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On Enter, checks the pallet number against the data identifier rules, the pallets at the
    ''' location, the pallet's current location and any earlier stock count of the pallet.
    ''' </summary>
    Private Sub cboTA_PalletNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTQ_PalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim sExistingLocation As String
            Dim sExistingWarehouse As String

            ProcessText2(cboTQ_PalletNo)
            If DI_ProcessText(cboTQ_PalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" & cboTQ_PalletNo.Text & """" & " must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """" & "!", Me.Text)
                SetFocusComboBox(cboTQ_PalletNo, False)
                Exit Sub
            End If

            ' A blank pallet is accepted only when the location holds exactly one pallet, which is
            ' then filled in. Zero or several pallets require an entry.
            If cboTQ_PalletNo.Text = "" Then
                If m_StockCountPalletList.Count > 1 Then
                    Sound_Error()
                    ErrorMsgBox("Please specify a pallet number from one of the " & m_StockCountPalletList.Count.ToString & " pallets in this location.", Me.Text)
                    cboTQ_PalletNo.Focus()
                    Exit Sub
                ElseIf m_StockCountPalletList.Count = 0 Then
                    Sound_Error()
                    ErrorMsgBox("Please specify a pallet number (click [N] to generate a new pallet number.", Me.Text)
                    cboTQ_PalletNo.Focus()
                    Exit Sub
                ElseIf m_StockCountPalletList.Count = 1 Then
                    cboTQ_PalletNo.Text = CStr(m_StockCountPalletList.Item(0))
                End If
            End If

            ' The pallet object is reassigned only when the client or pallet number differs from
            ' what it already holds.
            If m_PalletInfo.Client <> txtN_Client.Text Or _
               m_PalletInfo.PalletNo <> cboTQ_PalletNo.Text Then
                m_PalletInfo.Client = txtN_Client.Text
                m_PalletInfo.PalletNo = cboTQ_PalletNo.Text
            End If

            ' A pallet that already exists may only be counted at the location it is already tied
            ' to.
            If m_PalletInfo.PalletExists Then
                If m_PalletInfo.Location <> m_StockCountLocation.Location Then
                    Sound_Error()
                    ErrorMsgBox("Pallet " & Me.cboTQ_PalletNo.Text & " is already associated with location " & m_PalletInfo.Location & ", and cannot be re-associated to location " & m_StockCountLocation.Location, Me.Text)
                    cboTQ_PalletNo.Text = ""
                    cboTQ_PalletNo.Focus()
                    Exit Sub
                End If
            End If

            sExistingWarehouse = ""
            sExistingLocation = ""
            Call RF3_STKCOUNT_GET_PALLET_STOCKCOUNT_LOCATION(cboTQ_PalletNo.Text, sExistingWarehouse, sExistingLocation)
            ' Both outputs blank means the pallet has not been stock counted elsewhere. The
            ' warehouse is tested first, so a pallet counted in another warehouse reports the
            ' warehouse even if the location also differs.
            If sExistingWarehouse <> "" Or sExistingLocation <> "" Then
                If sExistingWarehouse <> m_StockCountLocation.Warehouse Then
                    Sound_Error()
                    ErrorMsgBox("Pallet " & cboTQ_PalletNo.Text & " has already been stockcounted in warehouse " & sExistingWarehouse & ". Please generate another pallet number.", Me.Text)
                    cboTQ_PalletNo.Text = ""
                    cboTQ_PalletNo.Focus()
                    Exit Sub
                ElseIf sExistingLocation <> m_StockCountLocation.Location Then
                    Sound_Error()
                    ErrorMsgBox("Pallet " & cboTQ_PalletNo.Text & " has already been stockcounted in location " & sExistingLocation & ". Please generate another pallet number.", Me.Text)
                    cboTQ_PalletNo.Text = ""
                    cboTQ_PalletNo.Focus()
                    Exit Sub
                End If
            End If

            ' Go to the first empty field of item, grade and UOM, or directly to Qty
            If txtTQ_ItemNo.Text = "" Then
                SetFocusTextbox(txtTQ_ItemNo, False)
            ElseIf txtTQ_Grade.Text = "" Then
                SetFocusTextbox(txtTQ_Grade, False)
            ElseIf txtTQ_UOM.Text = "" Then
                SetFocusTextbox(txtTQ_UOM, False)
            Else
                SetFocusTextbox(txtTQ_Qty, False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the whole/loose quantity form for the current item and UOM, seeded with the system
    ''' quantity. Blind mode seeds it with 0 so the system quantity is not exposed. Calculate runs
    ''' before Show so the form opens already filled.
    ''' </summary>
    Private Sub btnTC_CountQty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTC_CountQty.Click
        m_LastActiveControlName = CType(sender, Button).Name
        m_frmQueryWholeLoose = CType(OpenForm("frmQueryWholeLoose", True), frmQueryWholeLoose)
        m_frmQueryWholeLoose.Client = txtN_Client.Text
        m_frmQueryWholeLoose.ItemNo = txtTC_ItemNo.Text
        m_frmQueryWholeLoose.InUOM = lblTC_UOM.Text
        If m_BlindCountFlag = "Y" Then
            m_frmQueryWholeLoose.InQty = 0
        Else
            m_frmQueryWholeLoose.InQty = CDbl2(txtTC_SystemQty.Text)
        End If
        m_frmQueryWholeLoose.Calculate()
        m_frmQueryWholeLoose.Show()
        m_frmQueryWholeLoose.BringToFront()

    End Sub

    Private Sub txtA1_CountryOrigin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtA1_CountryOrigin.TextChanged

    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so either toggle sets the count type from the cycle
    ''' count button alone.
    ''' </summary>
    Private Sub rbN_CycleCount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbN_StockTake.CheckedChanged, rbN_CycleCount.CheckedChanged
        m_CountType = IIf(rbN_CycleCount.Checked = True, "CYCLECOUNT", "STOCKTAKE")
    End Sub

    ''' <summary>
    ''' Without a client no stock count number is requested.
    ''' </summary>
    Private Sub GetActiveStockCountRefNo()
        If txtN_Client.Text = "" Then
            Exit Sub
        End If

        Call RF3_STKCOUNT_GET_STOCKCOUNT_NO()
    End Sub

End Class
