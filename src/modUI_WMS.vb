' Fills list views with pallet, carton and serial contents, and splits a scanned string into a
' data-identifier type and value. Each Init routine builds a fixed column layout once and stamps
' the control's Tag with its own marker string. Called again on a control already carrying that
' marker, it only clears the rows; any other Tag makes it rebuild the columns. Each Update routine
' clears the rows and adds one row per entry, writing sub-items by position, so it must follow the
' Init whose column order it matches on the same control. ProcessDataIdentifierInput shares no
' state with the list routines.
Option Explicit On

Imports WMS_RF3_ControlLibrary

Module modUI_WMS

    ''' <summary>
    ''' Shows one row per standard item of the pallet, pairing with InitPalletItemListView: the row
    ''' text plus 32 sub-items fill its 33 columns in the same order, with RecNum landing in the
    ''' hidden second column. Rows are numbered from 1, since RowNo is always Index + 1, and items
    ''' are fetched through clsPalletInfo's default indexer.
    ''' </summary>
    Public Sub UpdatePalletItemListView(ByRef InPalletInfo As clsPalletInfo, ByRef InListview As ListView)
        ' Rows are cleared before any check, so a missing pallet or an empty item list leaves the
        ' view empty rather than still showing the previous pallet.
        InListview.Items.Clear()
        If InPalletInfo.PalletExists Then
            Dim RowNo, Index As Integer
            Dim ItemCount As Integer = InPalletInfo.StdItemListCount
            If ItemCount = 0 Then
                Exit Sub
            End If
            RowNo = 0
            ' The wait cursor is turned on only after the empty check, so the early Exit Sub never
            ' needs to turn it off; it is turned off after the last row.
            ShowWaitCursor()
            Dim ListItem As ListViewItem
            For Index = 0 To ItemCount - 1
                ListItem = New ListViewItem
                RowNo += 1
                With ListItem
                    .Text = CStr(RowNo)
                    .SubItems.Add(CStr(InPalletInfo(Index).RecNum))
                    .SubItems.Add(InPalletInfo(Index).ItemNo)
                    .SubItems.Add(CStr(InPalletInfo(Index).QtyAvail))
                    .SubItems.Add(CStr(InPalletInfo(Index).QtyBooked))
                    .SubItems.Add(CStr(InPalletInfo(Index).QtyRcvd))
                    .SubItems.Add(InPalletInfo(Index).UOM)
                    .SubItems.Add(InPalletInfo(Index).Grade)
                    .SubItems.Add(InPalletInfo(Index).LotNo)
                    .SubItems.Add(InPalletInfo(Index).BatchNo)
                    .SubItems.Add(InPalletInfo(Index).CustomLotNo)
                    .SubItems.Add(InPalletInfo(Index).ItemSize)
                    .SubItems.Add(InPalletInfo(Index).ItemColor)
                    .SubItems.Add(InPalletInfo(Index).ItemClass)
                    .SubItems.Add(InPalletInfo(Index).Supplier)
                    .SubItems.Add(InPalletInfo(Index).Owner)
                    .SubItems.Add(InPalletInfo(Index).CountryOrigin)
                    .SubItems.Add(InPalletInfo(Index).PPQPacking)
                    .SubItems.Add(CStr(InPalletInfo(Index).PPQQty))
                    .SubItems.Add(InPalletInfo(Index).UDF1)
                    .SubItems.Add(InPalletInfo(Index).UDF2)
                    .SubItems.Add(InPalletInfo(Index).UDF3)
                    .SubItems.Add(InPalletInfo(Index).UDF4)
                    .SubItems.Add(InPalletInfo(Index).UDF5)
                    ' Dates are formatted by TextDate using the date format from g_UserProfile.
                    .SubItems.Add(TextDate(InPalletInfo(Index).ExpiryDate, g_UserProfile.DateFormat))
                    .SubItems.Add(TextDate(InPalletInfo(Index).MfgDate, g_UserProfile.DateFormat))
                    .SubItems.Add(InPalletInfo(Index).ItemDescription)
                    .SubItems.Add(InPalletInfo(Index).CartonNo)
                    .SubItems.Add(InPalletInfo(Index).SerCtnSkuItmType)
                    .SubItems.Add(CStr(InPalletInfo(Index).ItemHeight))
                    .SubItems.Add(CStr(InPalletInfo(Index).ItemWidth))
                    .SubItems.Add(CStr(InPalletInfo(Index).ItemDepth))
                    .SubItems.Add(CStr(InPalletInfo(Index).ItemWeight))
                End With
                InListview.Items.Add(ListItem)
            Next
            HideWaitCursor()
        End If
    End Sub

    ''' <summary>
    ''' Builds the 33-column layout used by UpdatePalletItemListView. Each Init here keeps a
    ''' distinct marker, so one control can be switched between layouts; for example, calling this
    ''' on a view tagged PALLET_CARTON_LISTVIEW fails the Tag test, clears its two columns and adds
    ''' these.
    ''' </summary>
    Public Sub InitPalletItemListView(ByRef InListview As ListView)
        Dim ListViewTag As String = "PALLET_ITEM_LISTVIEW"
        ' Option Strict is off in this file, so the Object Tag is compared to the string
        ' late-bound; a control whose Tag was never set fails the test, which forces the
        ' first-time build.
        If InListview.Tag = ListViewTag Then
            InListview.Items.Clear()
        Else
            With InListview
                .Items.Clear()
                With .Columns
                    .Clear()
                    .Add(LV_GridColumnHeader("#", -1, ""))
                    ' RecNum is added with width 0, so it is hidden from the user, but each row
                    ' still carries its value at sub-item index 1.
                    .Add("RecNum", 0, HorizontalAlignment.Left)
                    .Add(LV_GridColumnHeader("Item No", -1, ""))
                    .Add(LV_GridColumnHeader("Qty Avail", -1, ""))
                    .Add(LV_GridColumnHeader("Qty Booked", -1, ""))
                    .Add(LV_GridColumnHeader("Qty Rcvd", -1, ""))
                    .Add(LV_GridColumnHeader("UOM", -1, ""))
                    .Add(LV_GridColumnHeader("Grade", -1, ""))
                    .Add(LV_GridColumnHeader("Lot No", -1, ""))
                    .Add(LV_GridColumnHeader("Batch No", -1, ""))
                    .Add(LV_GridColumnHeader("Cust Lot", -1, ""))
                    .Add(LV_GridColumnHeader("Item Size", -1, ""))
                    .Add(LV_GridColumnHeader("Item Color", -1, ""))
                    .Add(LV_GridColumnHeader("Item Class", -1, ""))
                    .Add(LV_GridColumnHeader("Supplier", -1, ""))
                    .Add(LV_GridColumnHeader("Owner", -1, ""))
                    .Add(LV_GridColumnHeader("Country", -1, ""))
                    .Add(LV_GridColumnHeader("PPQ Packing", -1, ""))
                    .Add(LV_GridColumnHeader("PPQ Qty", -1, ""))
                    .Add(LV_GridColumnHeader("UDF1", -1, ""))
                    .Add(LV_GridColumnHeader("UDF2", -1, ""))
                    .Add(LV_GridColumnHeader("UDF3", -1, ""))
                    .Add(LV_GridColumnHeader("UDF4", -1, ""))
                    .Add(LV_GridColumnHeader("UDF5", -1, ""))
                    .Add(LV_GridColumnHeader("Expiry Date", -1, ""))
                    .Add(LV_GridColumnHeader("Mfg Date", -1, ""))
                    .Add(LV_GridColumnHeader("Item Desc", -1, ""))
                    .Add(LV_GridColumnHeader("Carton No", -1, ""))
                    .Add(LV_GridColumnHeader("SCKI", 5, ""))
                    .Add(LV_GridColumnHeader("Height", -1, ""))
                    .Add(LV_GridColumnHeader("Width", -1, ""))
                    .Add(LV_GridColumnHeader("Depth", -1, ""))
                    .Add(LV_GridColumnHeader("Weight", -1, ""))
                End With
                .FullRowSelect = True
                .View = View.Details
                ' Setting the marker last means a later call skips the rebuild only once the full
                ' layout is in place.
                .Tag = ListViewTag
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same scheme with its own marker. Its first 27 columns match InitPalletItemListView, and a
    ''' single Client column takes the place of the Carton No to Weight columns, giving 28 in all.
    ''' Rows written into it must follow that order.
    ''' </summary>
    Public Sub InitPalletStdItemListView(ByRef InListview As ListView)
        Dim ListViewTag As String = "PALLET_ITEM_STD_LISTVIEW"
        If InListview.Tag = ListViewTag Then
            InListview.Items.Clear()
        Else
            With InListview
                .Items.Clear()
                With .Columns
                    .Clear()
                    .Add(LV_GridColumnHeader("#", -1, ""))
                    .Add("RecNum", 0, HorizontalAlignment.Left)
                    .Add(LV_GridColumnHeader("Item No", -1, ""))
                    .Add(LV_GridColumnHeader("Qty Avail", -1, ""))
                    .Add(LV_GridColumnHeader("Qty Booked", -1, ""))
                    .Add(LV_GridColumnHeader("Qty Rcvd", -1, ""))
                    .Add(LV_GridColumnHeader("UOM", -1, ""))
                    .Add(LV_GridColumnHeader("Grade", -1, ""))
                    .Add(LV_GridColumnHeader("Lot No", -1, ""))
                    .Add(LV_GridColumnHeader("Batch No", -1, ""))
                    .Add(LV_GridColumnHeader("Cust Lot", -1, ""))
                    .Add(LV_GridColumnHeader("Item Size", -1, ""))
                    .Add(LV_GridColumnHeader("Item Color", -1, ""))
                    .Add(LV_GridColumnHeader("Item Class", -1, ""))
                    .Add(LV_GridColumnHeader("Supplier", -1, ""))
                    .Add(LV_GridColumnHeader("Owner", -1, ""))
                    .Add(LV_GridColumnHeader("Country", -1, ""))
                    .Add(LV_GridColumnHeader("PPQ Packing", -1, ""))
                    .Add(LV_GridColumnHeader("PPQ Qty", -1, ""))
                    .Add(LV_GridColumnHeader("UDF1", -1, ""))
                    .Add(LV_GridColumnHeader("UDF2", -1, ""))
                    .Add(LV_GridColumnHeader("UDF3", -1, ""))
                    .Add(LV_GridColumnHeader("UDF4", -1, ""))
                    .Add(LV_GridColumnHeader("UDF5", -1, ""))
                    .Add(LV_GridColumnHeader("Expiry Date", -1, ""))
                    .Add(LV_GridColumnHeader("Mfg Date", -1, ""))
                    .Add(LV_GridColumnHeader("Item Desc", -1, ""))
                    .Add(LV_GridColumnHeader("Client", -1, ""))
                End With
                .FullRowSelect = True
                .View = View.Details
                .Tag = ListViewTag
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shows one row per carton item, pairing with InitCartonItemListView: the text plus 13
    ''' sub-items fill its 14 columns, with RecNum last and visible, unlike in the pallet layout.
    ''' Items are read through StdItemList(Index).
    ''' </summary>
    Public Sub UpdateCartonItemListView(ByRef InCartonInfo As clsCartonInfo, ByRef InListview As ListView)
        ' Cleared first, so a missing carton or zero items leaves no stale rows.
        InListview.Items.Clear()
        If InCartonInfo.CartonExists Then
            Dim RowNo, Index As Integer
            Dim ItemCount As Integer = InCartonInfo.StdItemListCount
            If ItemCount = 0 Then
                Exit Sub
            End If
            RowNo = 0
            Dim ListItem As ListViewItem
            For Index = 0 To ItemCount - 1
                ListItem = New ListViewItem
                RowNo += 1
                With ListItem
                    .Text = CStr(RowNo)
                    .SubItems.Add(InCartonInfo.StdItemList(Index).ItemNo)
                    .SubItems.Add(InCartonInfo.StdItemList(Index).UOM)
                    .SubItems.Add(CStr(InCartonInfo.StdItemList(Index).QtyAvail))
                    .SubItems.Add(CStr(InCartonInfo.StdItemList(Index).QtyBooked))
                    .SubItems.Add(InCartonInfo.StdItemList(Index).Grade)
                    .SubItems.Add(InCartonInfo.StdItemList(Index).LotNo)
                    .SubItems.Add(InCartonInfo.StdItemList(Index).BatchNo)
                    .SubItems.Add(InCartonInfo.StdItemList(Index).CustomLotNo)
                    .SubItems.Add(InCartonInfo.StdItemList(Index).ItemSize)
                    .SubItems.Add(InCartonInfo.StdItemList(Index).ItemColor)
                    .SubItems.Add(InCartonInfo.StdItemList(Index).ItemClass)
                    .SubItems.Add(InCartonInfo.StdItemList(Index).ItemDescription)
                    ' RecNum fills the last column; its position must stay in step with the RecNum
                    ' header that InitCartonItemListView adds last.
                    .SubItems.Add(InCartonInfo.StdItemList(Index).RecNum.ToString())
                End With
                InListview.Items.Add(ListItem)
            Next
            HideWaitCursor()
        End If
    End Sub

    ''' <summary>
    ''' Builds the 14-column carton layout under its own marker; reorder these headers only together
    ''' with the sub-item order in UpdateCartonItemListView.
    ''' </summary>
    Public Sub InitCartonItemListView(ByRef InListview As ListView)
        Dim ListViewTag As String = "CARTON_ITEM_LISTVIEW"
        If InListview.Tag = ListViewTag Then
            InListview.Items.Clear()
        Else
            With InListview
                .Items.Clear()
                With .Columns
                    .Clear()
                    .Add(LV_GridColumnHeader("#", -1, ""))
                    .Add(LV_GridColumnHeader("Item No", -1, ""))
                    .Add(LV_GridColumnHeader("UOM", -1, ""))
                    .Add(LV_GridColumnHeader("Qty Avail", -1, ""))
                    .Add(LV_GridColumnHeader("Qty Booked", -1, ""))
                    .Add(LV_GridColumnHeader("Grade", -1, ""))
                    .Add(LV_GridColumnHeader("Lot No", -1, ""))
                    .Add(LV_GridColumnHeader("Batch No", -1, ""))
                    .Add(LV_GridColumnHeader("Cust Lot No", -1, ""))
                    .Add(LV_GridColumnHeader("Item Size", -1, ""))
                    .Add(LV_GridColumnHeader("Item Color", -1, ""))
                    .Add(LV_GridColumnHeader("Item Class", -1, ""))
                    .Add(LV_GridColumnHeader("Item Desc", -1, ""))
                    .Add(LV_GridColumnHeader("RecNum", -1, ""))
                End With
                .FullRowSelect = True
                .View = View.Details
                .Tag = ListViewTag
            End With
        End If
    End Sub

    ''' <summary>
    ''' Lists the pallet's carton numbers, one row each holding the row number and the element's
    ''' ToString() text, which matches the two columns of InitPalletCartonListView. CartonNoList is
    ''' an untyped ArrayList, so any element type is accepted and shown through its ToString.
    ''' </summary>
    Public Sub UpdatePalletCartonListView(ByRef InPalletInfo As clsPalletInfo, ByRef InListview As ListView)
        InListview.Items.Clear()
        If InPalletInfo.PalletExists Then
            Dim CartonCount, RowNo, Index As Integer
            Dim CartonList As ArrayList = InPalletInfo.CartonNoList
            CartonCount = CartonList.Count
            ' Returns before the wait cursor is shown when the pallet has no cartons.
            If CartonCount = 0 Then
                Exit Sub
            End If
            RowNo = 0
            ShowWaitCursor()
            Dim ListItem As ListViewItem
            For Index = 0 To CartonCount - 1
                ListItem = New ListViewItem
                RowNo += 1
                With ListItem
                    .Text = CStr(RowNo)
                    .SubItems.Add(CartonList(Index).ToString())
                End With
                InListview.Items.Add(ListItem)
            Next
            HideWaitCursor()
        End If
    End Sub

    Public Sub InitPalletCartonListView(ByRef InListview As ListView)
        Dim ListViewTag As String = "PALLET_CARTON_LISTVIEW"
        If InListview.Tag = ListViewTag Then
            InListview.Items.Clear()
        Else
            With InListview
                .Items.Clear()
                With .Columns
                    .Clear()
                    .Add(LV_GridColumnHeader("#", -1, ""))
                    .Add(LV_GridColumnHeader("Carton No", -1, ""))
                End With
                .FullRowSelect = True
                .View = View.Details
                .Tag = ListViewTag
            End With
        End If
    End Sub

    ''' <summary>
    ''' Lists each serial number with its item number, matching the three columns of
    ''' InitPalletSerialListView; the count comes from ItemSerialListCount and each entry from
    ''' ItemSerialList(Index).
    ''' </summary>
    Public Sub UpdatePalletSerialListView(ByRef InPalletInfo As clsPalletInfo, ByRef InListview As ListView)
        InListview.Items.Clear()
        If InPalletInfo.PalletExists Then
            Dim RowNo, Index As Integer
            Dim SerialCount As Integer = InPalletInfo.ItemSerialListCount
            If SerialCount = 0 Then
                Exit Sub
            End If
            RowNo = 0
            ShowWaitCursor()
            Dim ListItem As ListViewItem
            For Index = 0 To SerialCount - 1
                ListItem = New ListViewItem
                RowNo += 1
                With ListItem
                    .Text = CStr(RowNo)
                    .SubItems.Add(InPalletInfo.ItemSerialList(Index).SerialNo)
                    .SubItems.Add(InPalletInfo.ItemSerialList(Index).ItemNo)
                End With
                InListview.Items.Add(ListItem)
            Next
            HideWaitCursor()
        End If
    End Sub

    ''' <summary>
    ''' Three-column serial layout under its own marker.
    ''' </summary>
    Public Sub InitPalletSerialListView(ByRef InListview As ListView)
        Dim ListViewTag As String = "PALLET_SERIAL_LISTVIEW"
        If InListview.Tag = ListViewTag Then
            InListview.Items.Clear()
        Else
            With InListview
                .Items.Clear()
                With .Columns
                    .Clear()
                    .Add(LV_GridColumnHeader("#", -1, ""))
                    .Add(LV_GridColumnHeader("Serial No", -1, ""))
                    .Add(LV_GridColumnHeader("Item No", -1, ""))
                End With
                .FullRowSelect = True
                .View = View.Details
                .Tag = ListViewTag
            End With
        End If
    End Sub

    ''' <summary>
    ''' Two-column layout for pallet numbers under its own marker; rows added to it need the row
    ''' number as text and the pallet number as the single sub-item.
    ''' </summary>
    Public Sub InitPalletNoListView(ByRef InListview As ListView)
        Dim ListViewTag As String = "PALLET_NO_LISTVIEW"
        If InListview.Tag = ListViewTag Then
            InListview.Items.Clear()
        Else
            With InListview
                .Items.Clear()
                With .Columns
                    .Clear()
                    .Add(LV_GridColumnHeader("#", -1, ""))
                    .Add(LV_GridColumnHeader("Pallet No", -1, ""))
                End With
                .FullRowSelect = True
                .View = View.Details
                .Tag = ListViewTag
            End With
        End If
    End Sub

    ''' <summary>
    ''' Splits a scanned string into a data-identifier type and the text after its prefix. Entries
    ''' of InDataIdentifierInfo.Lookup are tried in enumeration order, and the first key that
    ''' prefixes the input wins. So when one key is a prefix of another, such as A and AB, the
    ''' result depends on that order. Returns True on a match; on no match the outputs are Undefined
    ''' and an empty string.
    ''' </summary>
    Public Function ProcessDataIdentifierInput(ByRef InText As String, ByRef InDataIdentifierInfo As clsDataIdentifier, ByRef OutDataType As clsDataIdentifier.DI_TYPES, ByRef OutDataValue As String) As Boolean
        Dim TextLength, KeyLength As Integer
        Dim Found As Boolean = False
        TextLength = InText.Length
        ' Outputs are reset before the search, so a miss never leaves values from a previous call.
        OutDataValue = ""
        OutDataType = clsDataIdentifier.DI_TYPES.Undefined
        For Each Entry As KeyValuePair(Of String, clsDataIdentifier.DI_TYPES) In InDataIdentifierInfo.Lookup
            KeyLength = Entry.Key.Length
            ' The input must be strictly longer than the key, so a scan made of the prefix alone
            ' is not a match and a matched value is never empty.
            If InText.Length > KeyLength Then
                ' Mid is 1-based: Mid(InText, 1, KeyLength) is the first KeyLength characters and
                ' Mid(InText, KeyLength + 1) is the rest. For key AB and input ABX42, the length 5
                ' exceeds 2, the first two characters equal AB, and OutDataValue becomes X42.
                If Mid(InText, 1, KeyLength) = Entry.Key Then
                    OutDataValue = Mid(InText, KeyLength + 1)
                    OutDataType = Entry.Value
                    Found = True
                    Exit For
                End If
            End If
        Next
        Return Found
    End Function

End Module
