' Moves a quantity of one item from the source pallet listed in lvwTL_SourcePalletContents onto
' the mobile pallet, and rebuilds the grid that shows the mobile pallet's contents. A Pick click
' first finds a matching grid row, unless a row is already selected and txtT_Ptr holds an index.
' It then hands off to PickQty for loose stock or PickPartialCarton for carton stock. txtT_Ptr is
' the shared link: the locate routines write the chosen row index into it, and PickQty reads it
' back. After a successful pick, the refresh flags are set so that RefreshDetailPage later reloads
' m_MobilePalletInfo and repopulates the detail grid.
Option Explicit On
Imports WMS_RF3_ClassLibrary

Partial Public Class frmPickingAdhoc
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

#End Region

#Region " Transfer Pallet Contents "

#End Region

#Region " Transfer Pallet Contents "


#Region " Transfer Pallet Contents - Helper Routines "

#Region " Transfer By Qty "

    ''' <summary>
    ''' Runs the checks in order: source pallet, item number, quantity present, numeric, then not
    ''' negative. Each failure beeps, shows a message, focuses the offending box and stops before
    ''' any stock is moved. A zero quantity passes these checks.
    ''' </summary>
    Private Sub PickQty()
        'Check that Source Pallet No is valid
        If m_SourcePalletInfo.PalletExists = False Then
            Sound_Error()
            ErrorMsgBox("Please specify a valid Source Location and Source Pallet.", Me.Text)
            ' Returns the user to tab page 2, focusing the location box if it is blank and
            ' otherwise the pallet box.
            SwitchTabPage(2, True)
            If txtTL_SourceLocation.Text = "" Then
                SetFocusTextbox(txtTL_SourceLocation, False)
            Else
                SetFocusTextbox(txtTL_SourcePalletNo, False)
            End If
            Exit Sub
        End If

        'Check that Item is a valid field
        If txtT_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a valid Item No.", Me.Text)
            SetFocusTextbox(txtT_ItemNo, False)
            Exit Sub
        End If

        'Check that Qty is a valid field
        If txtT_Qty.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a Qty.", Me.Text)
            SetFocusTextbox(txtT_Qty, False)
            Exit Sub
        ElseIf IsValidNumeric(txtT_Qty.Text) = False Then
            Sound_Error()
            ErrorMsgBox("Please enter a valid Qty.", Me.Text)
            SetFocusTextbox(txtT_Qty, False)
            Exit Sub
        End If

        'Check that Qty is not negative
        Dim lQty As Double = DecimalValue(txtT_Qty.Text)
        ' The quantity is parsed once here, and lQty is reused for the stock check, the relocation
        ' call and the grid update.
        If lQty < 0 Then
            Sound_Error()
            ErrorMsgBox("Qty cannot be a Negative number.", Me.Text)
            SetFocusTextbox(txtT_Qty, False)
            Exit Sub
        End If

        'Check that there is sufficient qty of this item to pick from
        Dim lPalletLineNo As Integer = -1
        Dim lItemNo As String = txtT_ItemNo.Text
        Dim lConvFactor As Integer
        Dim lGrade As String = ""
        Dim lUOM As String = ""

        ' A non-empty txtT_Ptr is a row index left by a locate routine, so that row is used
        ' directly. Column 3 holds its quantity, 8 the conversion factor and 9 the UOM. Example:
        ' the row holds 10, its UOM is EA and 12 is requested, so the pick is refused with "cannot
        ' exceed 10 EA".
        If txtT_Ptr.Text <> "" Then
            lPalletLineNo = CInt2(txtT_Ptr.Text)
            lUOM = lvwTL_SourcePalletContents.Items(lPalletLineNo).SubItems(9).Text
            If CDbl2(lvwTL_SourcePalletContents.Items(lPalletLineNo).SubItems(3).Text) < lQty Then
                Sound_Error()
                ErrorMsgBox("Pick Qty cannot exceed " & CDbl2(lvwTL_SourcePalletContents.Items(lPalletLineNo).SubItems(3).Text) & " " & lUOM & "!", Me.Text)
                SetFocusTextbox(txtT_Qty, False)
                Exit Sub
            End If

            lConvFactor = CInt2(lvwTL_SourcePalletContents.Items(lPalletLineNo).SubItems(8).Text)
            ' Grade comes from the textbox, which the locate routine filled from the same row's
            ' grade column.
            lGrade = txtT_Grade.Text
        Else
            Dim objListItem As ListViewItem
            Dim bItemFound As Boolean = False

            ' Fallback scan: lPalletLineNo starts at -1 and rises with each row, so on exit it is
            ' the index of the first row whose item matches and whose quantity covers lQty.
            ' Example: row 0 holds item A qty 3 and row 1 holds item A qty 8; a pick of 5 lands on
            ' row 1.
            For Each objListItem In lvwTL_SourcePalletContents.Items
                lPalletLineNo = lPalletLineNo + 1
                If objListItem.SubItems(2).Text = lItemNo Then
                    If CDbl2(objListItem.SubItems(3).Text) >= lQty Then
                        'Found
                        lConvFactor = CInt2(objListItem.SubItems(8).Text)
                        lGrade = objListItem.SubItems(D_LV_GRADE).Text
                        bItemFound = True
                        Exit For
                    End If
                End If
            Next
            If bItemFound = False Then
                Sound_Error()
                ErrorMsgBox("No such item or insufficient qty found on source pallet.", Me.Text)
                SetFocusTextbox(txtT_ItemNo, False)
                Exit Sub
            End If
        End If

        ' Client and item are assigned only when they differ from the current values. SerialNoFlag
        ' is read right after, so this assignment must come before that test.
        If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> txtT_ItemNo.Text Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = txtT_ItemNo.Text
        End If

        ' Serial-tracked items are refused here and must be picked by serials instead.
        If m_ProductInfo.SerialNoFlag = "T" Then
            'This item has Serial Tracking enabled.
            Sound_Error()
            ErrorMsgBox("Item " & txtT_ItemNo.Text & " has Serial Tracking enabled. Please pick by Serials.", Me.Text)
            Exit Sub
        End If

        Dim lMsg As String = ""
        Dim lRetCode As Integer

        ' The relocation moves lQty from the source pallet to the mobile pallet at its warehouse
        ' and location. A non-zero return code means failure, and lMsg carries the text shown to
        ' the user.
        lRetCode = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtH_Client.Text, lConvFactor, m_SourcePalletNo, _
                                    m_MobileLocation.Warehouse, m_MobileLocation.Location, _
                                    m_MobilePalletNo, lQty, lGrade, lMsg, "", "")

        ' On failure the grid is left untouched, so the displayed source stock still matches what
        ' was there before the call.
        If lRetCode <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & lRetCode.ToString & vbCrLf & vbCrLf & _
                        lMsg, _
                        Me.Text)
            SetFocusTextbox(txtT_ItemNo, False)
            Exit Sub

        Else
            ' Keeps the grid in step without reloading it. A full pick removes the row and clears
            ' the transfer-location boxes. Otherwise the quantity is reduced in place, for example
            ' 10 - 4 leaves 6.
            If CDbl2(lvwTL_SourcePalletContents.Items(lPalletLineNo).SubItems(3).Text) = lQty Then
                lvwTL_SourcePalletContents.Items.RemoveAt(lPalletLineNo)
                ClearTrxLocTextboxes()
            Else
                lvwTL_SourcePalletContents.Items(lPalletLineNo).SubItems(3).Text = CDbl2(lvwTL_SourcePalletContents.Items(lPalletLineNo).SubItems(3).Text) - lQty
            End If

            ' Marks both pages as stale and suppresses the empty-pallet message, so the next
            ' refresh reloads the data.
            m_DetailPageRefreshRequired = True
            m_TrxLocPageRefreshRequired = True
            m_TrxLocPageShowEmptyPalletMessage = False

            Sound_OK()

            ClearTrx1Page()
            ' Focus goes to Qty if clearing the page emptied it, and otherwise back to Item No for
            ' the next scan.
            If txtT_Qty.Text = "" Then
                SetFocusTextbox(txtT_Qty, False)
            Else
                SetFocusTextbox(txtT_ItemNo, False)
            End If

            Exit Sub
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Finds the first row matching item number, quantity and optional carton or size/colour/class,
    ''' copies its attributes into the textboxes and stores its index in txtT_Ptr. Returns -1 for an
    ''' empty grid and -2 when nothing matches and no carton candidate was seen. Returns -3 when the
    ''' second pass finds nothing, 0 on a match, and 1 when any candidate seen in the first pass sat
    ''' in a carton.
    ''' </summary>
    Private Function LocateItemInSourcePalletGrid() As Integer

        If lvwTL_SourcePalletContents.Items.Count < 1 Then Return -1

        Dim lItemFound As Integer = -1
        Dim I As Integer = 0

        Dim lItemNo As String = txtT_ItemNo.Text
        Dim lQty As Double = DecimalValue(txtT_Qty.Text)
        Dim lCartonNo As String = txtT_CartonNo.Text
        Dim lItemSize, lItemColor, lItemClass As String
        Dim bCheckLevel3Keys As Boolean
        Dim bCartonFound As Boolean

        lItemSize = txtT_ItemSize.Text
        lItemColor = txtT_ItemColor.Text
        lItemClass = txtT_ItemClass.Text
        bCheckLevel3Keys = False
        ' Size, colour and class are compared only if at least one was entered. With all three
        ' blank, rows differing in those keys still qualify.
        If lItemSize <> "" Or lItemColor <> "" Or lItemClass <> "" Then bCheckLevel3Keys = True

        bCartonFound = False
        ' Cleared first so a failed search leaves no stale row index for PickQty to use.
        txtT_Ptr.Text = ""

        'For loose stock, only 1LN is stocked per pallet so we can go by pallet line no
        For I = 0 To lvwTL_SourcePalletContents.Items.Count - 1
            If lvwTL_SourcePalletContents.Items(I).SubItems(2).Text <> lItemNo Then GoTo PossibleNextOne
            If bCheckLevel3Keys Then
                If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_SIZE).Text <> lItemSize Then GoTo PossibleNextOne
                If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_COLOR).Text <> lItemColor Then GoTo PossibleNextOne
                If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_CLASS).Text <> lItemClass Then GoTo PossibleNextOne
            End If
            If CDbl2(lvwTL_SourcePalletContents.Items(I).SubItems(3).Text) < lQty Then GoTo PossibleNextOne
            ' With a carton entered, only that carton's row is accepted. Without one, a loose row
            ' (blank carton) wins, and carton rows only set bCartonFound.
            If lCartonNo <> "" Then
                If lvwTL_SourcePalletContents.Items(I).SubItems(5).Text = lCartonNo Then
                    lItemFound = I
                    Exit For
                Else
                    GoTo PossibleNextOne
                End If
            Else
                If lvwTL_SourcePalletContents.Items(I).SubItems(5).Text = "" Then
                    lItemFound = I
                    Exit For
                Else
                    bCartonFound = True
                End If
            End If
PossibleNextOne:
        Next I

        ' The second pass runs only when no row was chosen but a carton row qualified, which
        ' happens when the carton box was blank. It takes the first qualifying row regardless of
        ' carton and writes that row's carton into txtT_CartonNo.
        If lItemFound < 0 Then
            If bCartonFound = False Then Return -2
            For I = 0 To lvwTL_SourcePalletContents.Items.Count - 1
                If lvwTL_SourcePalletContents.Items(I).SubItems(2).Text <> lItemNo Then GoTo PossibleNextOne2
                If bCheckLevel3Keys Then
                    If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_SIZE).Text <> lItemSize Then GoTo PossibleNextOne2
                    If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_COLOR).Text <> lItemColor Then GoTo PossibleNextOne2
                    If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_CLASS).Text <> lItemClass Then GoTo PossibleNextOne2
                End If
                If CDbl2(lvwTL_SourcePalletContents.Items(I).SubItems(3).Text) < lQty Then GoTo PossibleNextOne2
                txtT_CartonNo.Text = lvwTL_SourcePalletContents.Items(I).SubItems(5).Text
                lItemFound = I
                Exit For
PossibleNextOne2:
            Next I
        End If
        If lItemFound < 0 Then Return -3

        ' Selecting the row and filling txtT_Ptr together satisfy the Pick handler's test, so the
        ' next click skips the search.
        lvwTL_SourcePalletContents.Items(lItemFound).Selected = True

        'Copy info
        txtT_Grade.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_GRADE).Text
        txtT_LotNo.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_LOT_NO).Text
        txtT_BatchNo.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_BATCH_NO).Text

        txtT_ItemSize.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_ITEM_SIZE).Text
        txtT_ItemColor.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_ITEM_COLOR).Text
        txtT_ItemClass.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_ITEM_CLASS).Text

        txtT_Ptr.Text = lItemFound

        If bCartonFound = True Then Return 1 'item was also found in a carton

        Return 0
    End Function

    ''' <summary>
    ''' Works like LocateItemInSourcePalletGrid and returns the same codes. Size, colour and class
    ''' come from m_SkuInfo and are always compared, so blank SKU values must match blank grid
    ''' cells.
    ''' </summary>
    Private Function LocateSKUInSourcePalletGrid() As Integer

        If lvwTL_SourcePalletContents.Items.Count < 1 Then Return -1

        Dim lItemFound As Integer = -1
        Dim I As Integer = 0

        Dim lItemNo As String = txtT_ItemNo.Text
        Dim lQty As Double = DecimalValue(txtT_Qty.Text)
        Dim lCartonNo As String = txtT_CartonNo.Text
        Dim lItemSize As String = m_SkuInfo.ItemSize
        Dim lItemColor As String = m_SkuInfo.ItemColor
        Dim lItemClass As String = m_SkuInfo.ItemClass
        Dim bCartonFound As Boolean

        bCartonFound = False
        txtT_Ptr.Text = ""

        'For loose stock, only 1LN is stocked per pallet so we can go by pallet line no
        For I = 0 To lvwTL_SourcePalletContents.Items.Count - 1
            If lvwTL_SourcePalletContents.Items(I).SubItems(2).Text <> lItemNo Then GoTo PossibleNextOne
            If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_SIZE).Text <> lItemSize Then GoTo PossibleNextOne
            If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_COLOR).Text <> lItemColor Then GoTo PossibleNextOne
            If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_CLASS).Text <> lItemClass Then GoTo PossibleNextOne
            If CDbl2(lvwTL_SourcePalletContents.Items(I).SubItems(3).Text) < lQty Then GoTo PossibleNextOne
            If lCartonNo <> "" Then
                If lvwTL_SourcePalletContents.Items(I).SubItems(5).Text = lCartonNo Then
                    lItemFound = I
                    Exit For
                Else
                    GoTo PossibleNextOne
                End If
            Else
                If lvwTL_SourcePalletContents.Items(I).SubItems(5).Text = "" Then
                    lItemFound = I
                    Exit For
                Else
                    bCartonFound = True
                End If
            End If
PossibleNextOne:
        Next I

        If lItemFound < 0 Then
            If bCartonFound = False Then Return -2
            For I = 0 To lvwTL_SourcePalletContents.Items.Count - 1
                If lvwTL_SourcePalletContents.Items(I).SubItems(2).Text <> lItemNo Then GoTo PossibleNextOne2
                If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_SIZE).Text <> lItemSize Then GoTo PossibleNextOne2
                If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_COLOR).Text <> lItemColor Then GoTo PossibleNextOne2
                If lvwTL_SourcePalletContents.Items(I).SubItems(D_LV_ITEM_CLASS).Text <> lItemClass Then GoTo PossibleNextOne2
                If CDbl2(lvwTL_SourcePalletContents.Items(I).SubItems(3).Text) < lQty Then GoTo PossibleNextOne2
                txtT_CartonNo.Text = lvwTL_SourcePalletContents.Items(I).SubItems(5).Text
                lItemFound = I
                Exit For
PossibleNextOne2:
            Next I
        End If
        If lItemFound < 0 Then Return -3

        lvwTL_SourcePalletContents.Items(lItemFound).Selected = True

        'Copy info
        txtT_Grade.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_GRADE).Text
        txtT_LotNo.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_LOT_NO).Text
        txtT_BatchNo.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_BATCH_NO).Text

        txtT_ItemSize.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_ITEM_SIZE).Text
        txtT_ItemColor.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_ITEM_COLOR).Text
        txtT_ItemClass.Text = lvwTL_SourcePalletContents.Items(lItemFound).SubItems(D_LV_ITEM_CLASS).Text

        txtT_Ptr.Text = lItemFound

        If bCartonFound = True Then Return 1 'item was also found in a carton

        Return 0
    End Function


#End Region

    Private Sub btnT_PickQty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_PickQty.Click
        ' A search runs when nothing is selected or no row index is held. Otherwise the earlier
        ' located row is picked as it stands.
        If lvwTL_SourcePalletContents.SelectedIndices.Count = 0 Or txtT_Ptr.Text = "" Then
            'Need to find item in list
            Dim lRetCode As Integer = LocateItemInSourcePalletGrid()
            Select Case lRetCode
                Case 0 'first time this item/sku has been located in src plt contents
                    'continue
                Case 1 'first time this item/sku has been located in contents but with a different carton
                    Sound_Attention()
                    InfoMsgBox("Item " & txtT_ItemNo.Text & " was found in carton " & txtT_CartonNo.Text & _
                                "." & vbCrLf & vbCrLf & "Please re-confirm picking from this carton by clicking the Pick button again.", _
                                Me.Text)
                    Exit Sub
                Case -999
                    Sound_Error()
                    ErrorMsgBox("Error : " & lRetCode & vbCrLf & vbCrLf & _
                                "Unspecified erro.", _
                                Me.Text)
                    Exit Sub
                Case -1 'no items found
                    Sound_Error()
                    ErrorMsgBox("Error : " & lRetCode & vbCrLf & vbCrLf & _
                                "There are no items on source pallet.", _
                                Me.Text)
                    ' An empty source pallet sends the user back to tab page 2 to choose another
                    ' pallet.
                    SwitchTabPage(2, True)
                    Exit Sub
                Case -2 'item not found
                    Sound_Error()
                    ErrorMsgBox("Error : " & lRetCode & vbCrLf & vbCrLf & _
                                "Item " & txtT_ItemNo.Text & " is not found in the Source Pallet.", _
                                Me.Text)
                    Exit Sub
                Case -3 'item not found (2nd pass)
                    Sound_Error()
                    ErrorMsgBox("Error : " & lRetCode & vbCrLf & vbCrLf & _
                                "Item " & txtT_ItemNo.Text & " is not found in the Source Pallet (2nd pass).", _
                                Me.Text)
                    Exit Sub
            End Select
        End If

        ' A blank carton number means a loose-stock pick. Any carton number, including one filled
        ' in by the locate routine, routes to the carton pick.
        If txtT_CartonNo.Text = "" Then
            'pick all matching
            PickQty()
        Else
            PickPartialCarton()
        End If
    End Sub

#End Region

#Region " Detail Page "

#Region " Detail - Helper Routines "

    ''' <summary>
    ''' Rebuilds the mobile pallet grid from scratch out of m_MobilePalletInfo, one row per standard
    ''' item with a 1-based line number in column 0. Columns 4 and 6 are blank placeholders that
    ''' keep later columns at fixed positions. Dates are formatted with the user profile's date
    ''' format.
    ''' </summary>
    Private Sub RefreshDetailPageListview()
        'refilter listview
        Dim I As Integer
        Dim objListItem As ListViewItem

        lvwD_MobilePalletContents.Items.Clear()

        ' A count of zero leaves the grid empty after the clear above.
        Dim lTotalItems As Integer = m_MobilePalletInfo.StdItemListCount

        If lTotalItems > 0 Then
            For I = 0 To lTotalItems - 1
                objListItem = New ListViewItem
                With objListItem
                    .Text = I + 1
                    ' Rows with a carton number are tagged CTN, and all others ITM.
                    If m_MobilePalletInfo(I).CartonNo <> "" Then
                        .SubItems.Add("CTN")
                    Else
                        .SubItems.Add("ITM")
                    End If
                    .SubItems.Add(m_MobilePalletInfo(I).ItemNo)
                    .SubItems.Add(m_MobilePalletInfo(I).QtyAvail.ToString)
                    .SubItems.Add("")
                    .SubItems.Add(m_MobilePalletInfo(I).CartonNo)
                    .SubItems.Add("")
                    .SubItems.Add(m_MobilePalletInfo(I).ItemDescription)
                    .SubItems.Add(m_MobilePalletInfo(I).RecNum.ToString)
                    .SubItems.Add(m_MobilePalletInfo(I).UOM)
                    .SubItems.Add(m_MobilePalletInfo(I).Grade)
                    .SubItems.Add(m_MobilePalletInfo(I).LotNo)
                    .SubItems.Add(m_MobilePalletInfo(I).BatchNo)
                    .SubItems.Add(m_MobilePalletInfo(I).CustomLotNo)
                    .SubItems.Add(m_MobilePalletInfo(I).ItemSize)
                    .SubItems.Add(m_MobilePalletInfo(I).ItemColor)
                    .SubItems.Add(m_MobilePalletInfo(I).ItemClass)
                    .SubItems.Add(TextDate(m_MobilePalletInfo(I).ExpiryDate, g_UserProfile.DateFormat))
                    .SubItems.Add(TextDate(m_MobilePalletInfo(I).MfgDate, g_UserProfile.DateFormat))
                    .SubItems.Add(m_MobilePalletInfo(I).Supplier)
                    .SubItems.Add(m_MobilePalletInfo(I).Owner)
                    .SubItems.Add(m_MobilePalletInfo(I).CountryOrigin)
                    .SubItems.Add(m_MobilePalletInfo(I).PPQPacking)
                    .SubItems.Add(m_MobilePalletInfo(I).PPQQty.ToString)
                    .SubItems.Add(m_MobilePalletInfo(I).UDF1)
                    .SubItems.Add(m_MobilePalletInfo(I).UDF2)
                    .SubItems.Add(m_MobilePalletInfo(I).UDF3)
                    .SubItems.Add(m_MobilePalletInfo(I).UDF4)
                    .SubItems.Add(m_MobilePalletInfo(I).UDF5)
                End With
                lvwD_MobilePalletContents.Items.Add(objListItem)
            Next I
        End If
        ' Undo is disabled after every rebuild.
        btnD_Undo.Enabled = False
    End Sub

    Private Sub RefreshTrxLocPage()
        ' Reloads the transfer-location page by re-reading the source pallet details.
        GetSourcePalletDetails()
    End Sub

    Private Sub RefreshDetailPage()
        ' The data is refreshed before the grid is rebuilt, so the listview shows the reloaded
        ' contents rather than stale ones.
        m_MobilePalletInfo.Refresh()
        RefreshDetailPageListview()
        ' Creating SO details is allowed only when the mobile pallet holds at least one item.
        If m_MobilePalletInfo.StdItemListCount = 0 Then
            btnH_CreateSODetails.Enabled = False
        Else
            btnH_CreateSODetails.Enabled = True
        End If
        ' Clears the flag PickQty sets, so the page is not reloaded again until another pick
        ' succeeds.
        m_DetailPageRefreshRequired = False
    End Sub

#End Region


#End Region

End Class
