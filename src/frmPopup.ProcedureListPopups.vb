Option Compare Text

Imports System.Data.SqlClient

''' <summary>
''' The list popups that fill their rows from one stored procedure or data class each. Every one
''' works like the others in frmPopup: columns are rebuilt only when the popup kind changes, a failed
''' query shows as a numbered row, the popup opens with nothing selected, and the selection codes in
''' frmPopup.ListSelection.vb hand the chosen row's columns back through SelectedResult..SelectedResult5.
''' </summary>
Partial Public Class frmPopup
    Inherits System.Windows.Forms.Form

#Region "Common steps"

    ''' <summary>
    ''' Stores the caller, shows the wait cursor, and sets up columns and titles for InPopup.
    ''' </summary>
    Private Sub PopupBegin(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InPopup As String, ByVal InTitle As String, ByVal InCaption As String, ByVal InColumns() As String)
        m_CallingForm = sender
        m_FocusControl = InFocusControl
        m_OptionalControl2 = Nothing

        ' A previous LOCATION_PALLETS popup may have left a client box here. Clearing it on each
        ' open stops SetFocusOnExit from writing m_SelectedResult2 into that box after an
        ' unrelated popup. PopupLocationPallets sets it again after this call returns.
        ShowWaitCursor()

        ' The wait cursor is paired with HideWaitCursor in PopupShow, so it stays up while the
        ' query runs and the rows are added.
        With ListView1
            If m_CurrentPopup <> InPopup Then
                m_CurrentPopup = InPopup
                ' Popups that share a kind string reuse the columns the last of them built. Each
                ' of them must therefore pass a column list whose length and order suit the
                ' positions the selection codes read. A new kind clears both the columns and the
                ' rows.
                .Columns.Clear()
                .Items.Clear()
                .Columns.Add(LV_GridColumnHeader("#", -1, ""))
                ' A blank caption is a spacer column kept hidden, so later columns stay at the
                ' positions the selection codes read.
                For Each sColumn As String In InColumns
                    .Columns.Add(LV_GridColumnHeader(sColumn, CInt(IIf(sColumn = "", 0, -1)), ""))
                Next
            Else
                .Items.Clear()
            End If
        End With

        Me.Text = InTitle
        lblTitle.Text = InCaption
    End Sub

    ''' <summary>
    ''' Adds one numbered row; the number is the row's position in the list.
    ''' </summary>
    Private Sub PopupAddRow(ByVal ParamArray InValues() As String)
        Dim oItem As New ListViewItem
        oItem.Text = CStr(ListView1.Items.Count + 1)
        For Each sValue As String In InValues
            ' The number is one more than the rows already listed. With three rows present, the
            ' new row gets "4". Error rows and filtered-out records therefore never leave gaps.
            oItem.SubItems.Add(sValue)
        Next
        ListView1.Items.Add(oItem)
    End Sub

    ''' <summary>
    ''' Runs InCmd and adds a row per record with the named columns; a name starting "d:" is a date
    ''' shown in the user's date format and a blank name a blank spacer. Only rows whose
    ''' InFilterColumn equals InFilterValue are kept when a filter column is given, only rows whose
    ''' InPrefixColumn starts with InPrefixValue when a prefix is given, and with InDistinct a row
    ''' whose first column is already listed is skipped. A failed query adds the error as a row.
    ''' </summary>
    Private Sub PopupReadRows(ByVal InCmd As SqlCommand, ByVal InFields() As String, Optional ByVal InFilterColumn As String = "", Optional ByVal InFilterValue As String = "", Optional ByVal InDistinct As Boolean = False, Optional ByVal InPrefixColumn As String = "", Optional ByVal InPrefixValue As String = "")
        Dim oReader As SqlDataReader = Nothing
        Dim sValues(InFields.Length - 1) As String
        Dim oListed As New Collections.Generic.List(Of String)
        ' This buffer is sized to the field list and refilled for each record. PopupAddRow copies
        ' its strings into new subitems, so the refill leaves earlier rows intact.
        Dim i As Integer

        Try
            oReader = InCmd.ExecuteReader()
        Catch SQLex As SqlException
            PopupAddRow(ExceptionMessage("SQL Exception", SQLex, InCmd))
            Exit Sub
        Catch ex As Exception
            PopupAddRow(ExceptionMessage("Timeout Error", ex, InCmd))
            Exit Sub
        End Try

        ' A failure partway through reading keeps the rows already added and adds an error row after
        ' them.
        Try
            While oReader.Read()
                If InFilterColumn <> "" Then
                    If oReader(InFilterColumn).ToString <> InFilterValue Then Continue While
                End If
                If InPrefixColumn <> "" And InPrefixValue <> "" Then
                    ' The prefix test needs both a column and a value, so a blank InPrefixValue
                    ' keeps every row that passed the filter. Like is case-insensitive here and
                    ' treats ?, # and [ in the value as pattern characters. A value of "PO12"
                    ' keeps "PO123" and "po12A" but not "XPO12".
                    If Not oReader(InPrefixColumn).ToString Like InPrefixValue & "*" Then Continue While
                End If
                For i = 0 To InFields.Length - 1
                    If InFields(i) = "" Then
                        ' A blank field name fills a spacer column without touching the record, so
                        ' later fields keep their column positions.
                        sValues(i) = ""
                    ElseIf InFields(i).StartsWith("d:") Then
                        ' Substring(2) drops the "d:" marker, so "d:expiry_date" reads the
                        ' expiry_date column and TextDate shows it in the user's date format.
                        sValues(i) = TextDate(oReader(InFields(i).Substring(2)), g_UserProfile.DateFormat)
                    Else
                        ' A field name missing from the result set throws here. The read ends with
                        ' the error row placed after the rows already added.
                        sValues(i) = oReader(InFields(i)).ToString
                    End If
                Next
                If InDistinct Then
                    ' The duplicate check runs after the filter and prefix tests and uses the
                    ' shown first value. List.Contains compares exactly, so unlike the filter it
                    ' is case-sensitive: "A1" and "a1" give two rows.
                    If oListed.Contains(sValues(0)) Then Continue While
                    oListed.Add(sValues(0))
                End If
                PopupAddRow(sValues)
            End While
        Catch ex As Exception
            PopupAddRow(ExceptionMessage("Read Error", ex, InCmd))
        End Try

        Try
            ' Close is attempted even after a read error. Only a SqlException from it is
            ' swallowed.
            oReader.Close()
        Catch SQLex As SqlException
        End Try
    End Sub

    Private Function PopupCommand(ByVal InProcedure As String) As SqlCommand
        ' The new command is handed to TestConnection before its type and text are set. Callers
        ' then add parameters by name, and PopupReadRows executes it.
        Dim oCmd As New SqlCommand
        TestConnection(oCmd)
        oCmd.CommandType = CommandType.StoredProcedure
        oCmd.CommandText = InProcedure
        Return oCmd
    End Function

    ''' <summary>
    ''' Opens the popup with nothing selected and Select disabled. A non-blank InMenu1Text labels
    ''' MenuItem1 (the delete command), which a selection then enables.
    ''' </summary>
    Private Sub PopupShow(Optional ByVal InMenu1Text As String = "")
        ' Only the first five results are reset. m_SelectedResult6 and m_SelectedResult7 keep
        ' whatever a DB_CONNECTION selection last wrote until that case sets them again.
        m_SelectedResult = ""
        m_SelectedResult2 = ""
        m_SelectedResult3 = ""
        m_SelectedResult4 = ""
        m_SelectedResult5 = ""
        ' Both flags start False, so after this opening the caller sees no choice and no delete
        ' unless the user made one.
        m_Selected = False
        m_Deleted = False

        ' Select stays off until ListView1_SelectedIndexChanged enables it on the first selection
        ' change.
        btnSelect.Enabled = False
        MenuItem1.Text = InMenu1Text
        ' For PALLET_ITEMS_STANDARD and PACK_PALLET_ITEMS_STANDARD, the selection code changes
        ' MenuItem1.Enabled only when this label is non-blank. A blank label keeps delete off for
        ' those kinds during the whole opening.
        MenuItem1.Enabled = False
        MenuItem2.Text = ""
        MenuItem2.Enabled = False

        HideWaitCursor()

        BringToFront()
        ' Show is modeless, so the opener's code carries on at once. The choice reaches it later
        ' through the selection fields and flags.
        Show()
    End Sub

#End Region

#Region "Cartons and serials"

    Public Sub PopupCartonNos(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InUserID As String, ByVal InCartonMethod As String)
        ' Both carton popups use kind CARTON_NOS with the same six columns, so switching between
        ' them needs no column rebuild. The chosen row hands back the carton number from column 1.
        PopupBegin(sender, InFocusControl, "CARTON_NOS", "Cartons", "Cartons (" & InCartonMethod & ") - " & InClient, New String() {"Carton #", "Pallet #", "Item #", "Qty", "UOM", "Location"})
        PopupCartonList(InFocusControl, InClient, InUserID, InCartonMethod)
        PopupShow()
    End Sub

    Public Sub PopupCartonASNNos(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InUserID As String)
        PopupBegin(sender, InFocusControl, "CARTON_NOS", "ASN Cartons", "ASN Cartons - " & InClient, New String() {"Carton #", "Pallet #", "Item #", "Qty", "UOM", "Location"})
        ' ASN cartons come from the same query as PopupCartonNos, with the mode fixed to "ASN"
        ' instead of the caller's carton method.
        PopupCartonList(InFocusControl, InClient, InUserID, "ASN")
        PopupShow()
    End Sub

    ''' <summary>
    ''' The text already typed in the carton box narrows the list.
    ''' </summary>
    Private Sub PopupCartonList(ByVal InFocusControl As Control, ByVal InClient As String, ByVal InUserID As String, ByVal InMode As String)
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_carton_nos")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@operator", InUserID))
        ' The pattern is the focus control's current text, so an empty box sends an empty pattern.
        oCmd.Parameters.Add(New SqlParameter("@carton_pattern", InFocusControl.Text))
        oCmd.Parameters.Add(New SqlParameter("@mode", InMode))
        PopupReadRows(oCmd, New String() {"carton_no", "pallet_no", "item_no", "qty", "uom", "location"})
    End Sub

    Public Sub PopupCartonSerials(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InCartonNo As String)
        ' Kind CARTON_SERIALS has a single data column, so the selection code hands back the
        ' serial number from column 1.
        PopupBegin(sender, InFocusControl, "CARTON_SERIALS", "Carton Serials", "Serials in carton " & InCartonNo, New String() {"Serial #"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_query_carton")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@carton_no", InCartonNo))
        oCmd.Parameters.Add(New SqlParameter("@mode", "SERIAL"))
        PopupReadRows(oCmd, New String() {"serial_no"})
        PopupShow()
    End Sub

    Public Sub PopupSerialNos(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InUserID As String, ByVal InItemNo As String)
        ' The selection code for SERIAL_NOS reads only column 1, the serial number. Item, status,
        ' pallet and location are for display.
        PopupBegin(sender, InFocusControl, "SERIAL_NOS", "Serial Nos", "Serial Nos - " & InClient & " " & InItemNo, New String() {"Serial #", "Item #", "Status", "Pallet #", "Location"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_serial_nos")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@operator", InUserID))
        oCmd.Parameters.Add(New SqlParameter("@item_no", InItemNo))
        oCmd.Parameters.Add(New SqlParameter("@serial_pattern", InFocusControl.Text))
        PopupReadRows(oCmd, New String() {"serial_no", "item_no", "status", "pallet_no", "location"})
        PopupShow()
    End Sub

#End Region

#Region "Sales orders"

    ''' <summary>
    ''' InAdhocOnly lists only ad-hoc orders; InPickableOnly only orders released for picking
    ''' (WAITING or PICKING). With both False every open order of the client (and customer, if
    ''' given) is listed.
    ''' </summary>
    Public Sub PopupOpenSOs(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InCustomer As String, ByVal InAdhocOnly As Boolean, Optional ByVal InPickableOnly As Boolean = False)
        Dim sMode As String = "OPEN"
        ' ADHOC wins when both flags are True. PICKABLE applies only when InAdhocOnly is False.
        If InAdhocOnly Then
            sMode = "ADHOC"
        ElseIf InPickableOnly Then
            sMode = "PICKABLE"
        End If
        ' The selection code for OPEN_SOS and CURRENT_SOS reads the SO number from column 1 and
        ' the customer code from column 3, so those two columns must stay in place.
        PopupBegin(sender, InFocusControl, "OPEN_SOS", "Open SOs", "Open SOs - " & InClient, New String() {"SO #", "Doc Ref #", "Customer", "Customer Name", "Status", "Dlvr Date"})
        ' Open, ad-hoc and pickable lists pass the same fixed date for both date parameters. Only
        ' PopupCurrentSOs builds a real range.
        PopupSOList(InClient, InCustomer, sMode, #1/1/1900#, #1/1/1900#)
        PopupShow()
    End Sub

    ''' <summary>
    ''' Orders whose delivery date lies from InDaysBefore days before today to InDaysAfter days
    ''' after it, whatever their status.
    ''' </summary>
    Public Sub PopupCurrentSOs(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InCustomer As String, ByVal InDaysBefore As Integer, ByVal InDaysAfter As Integer)
        PopupBegin(sender, InFocusControl, "CURRENT_SOS", "Current SOs", "Current SOs - " & InClient, New String() {"SO #", "Doc Ref #", "Customer", "Customer Name", "Status", "Dlvr Date"})
        ' Today is midnight of the current day. With InDaysBefore 2 and InDaysAfter 3 on day D,
        ' the range runs from D-2 at midnight to D+4 at midnight. The extra day on the upper bound
        ' takes in all of D+3.
        PopupSOList(InClient, InCustomer, "CURRENT", Today.AddDays(-InDaysBefore), Today.AddDays(InDaysAfter + 1))
        PopupShow()
    End Sub

    Private Sub PopupSOList(ByVal InClient As String, ByVal InCustomer As String, ByVal InMode As String, ByVal InDateFrom As Date, ByVal InDateTo As Date)
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_so_list")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@customer", InCustomer))
        oCmd.Parameters.Add(New SqlParameter("@mode", InMode))
        oCmd.Parameters.Add(New SqlParameter("@date_from", InDateFrom))
        oCmd.Parameters.Add(New SqlParameter("@date_to", InDateTo))
        ' The "d:" prefix shows the delivery date in the user's date format rather than the raw
        ' value.
        PopupReadRows(oCmd, New String() {"so_no", "doc_ref_no", "customer", "customer_name", "status", "d:delivery_date"})
    End Sub

    Public Sub PopupSOSerialItems(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InSONo As String)
        PopupBegin(sender, InFocusControl, "SO_SERIAL_ITEMS", "SO Serial Items", "Serial items of SO " & InSONo, New String() {"Item #", "Description"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_so_serials")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@so_no", InSONo))
        ' The item parameter is blank here. PopupSOSerialNos passes a real item to the same
        ' procedure to list that item's serials.
        oCmd.Parameters.Add(New SqlParameter("@item_no", ""))
        ' No filter and no prefix are applied, but InDistinct is True, so an item number that
        ' repeats in the results is listed once.
        PopupReadRows(oCmd, New String() {"item_no", "item_description"}, "", "", True)
        PopupShow()
    End Sub

    Public Sub PopupSOSerialNos(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InSONo As String, ByVal InItemNo As String)
        PopupBegin(sender, InFocusControl, "SO_ITEM_SERIALS", "SO Serials", "Serials of " & InItemNo & " on SO " & InSONo, New String() {"Serial #", "Item #"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_so_serials")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@so_no", InSONo))
        oCmd.Parameters.Add(New SqlParameter("@item_no", InItemNo))
        PopupReadRows(oCmd, New String() {"serial_no", "item_no"})
        PopupShow()
    End Sub

    ''' <summary>
    ''' Pallets in the user's warehouse holding stock for one SO line (InSOLineNo). A row gives
    ''' location, pallet, warehouse, zone and record number to SelectedResult..SelectedResult5.
    ''' </summary>
    Public Sub PopupPickSOLineMatchingPallets(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InSONo As String, ByVal InSOLineNo As Integer)
        ' The column order puts Location, Pallet #, Warehouse, Zone and RecNum at 1, 2, 5, 6 and
        ' 7, the positions the selection code reads.
        PopupBegin(sender, InFocusControl, "PICK_SO_LINE_MATCHING_PALLETS", "Matching Pallets", "SO " & InSONo & " line " & InSOLineNo, New String() {"Location", "Pallet #", "Qty", "UOM", "Warehouse", "Zone", "RecNum"})
        Dim oMatch As New clsSODetail_MatchingPallet(InClient, InSONo, InSOLineNo)
        Dim oPallet As clsSODetail_MatchingPallet.clsSODetail_MatchingPallet_Info
        For i As Integer = 0 To oMatch.MatchingPalletListCount - 1
            oPallet = oMatch(i)
            ' The warehouse test runs here on the client, case-insensitive under Option Compare
            ' Text. Pallets of other warehouses are skipped and take no row number.
            If oPallet.Warehouse = g_UserProfile.Warehouse Then
                PopupAddRow(oPallet.Location, oPallet.PalletNo, clsUOM.FormatQty(oPallet.UOM, oPallet.Qty), oPallet.UOM, oPallet.Warehouse, oPallet.Zone, CStr(oPallet.RecNum))
            End If
        Next
        PopupShow()
    End Sub

#End Region

#Region "Locations"

    ''' <summary>
    ''' Every location of the warehouse; the text already typed narrows the list.
    ''' </summary>
    Public Sub PopupLocations(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InWarehouse As String)
        PopupBegin(sender, InFocusControl, "LOCATIONS", "Locations", "Locations in " & InWarehouse, New String() {"Location"})
        ' The zone-type location procedure is used with a blank zone type. The typed text narrows
        ' the list as a location pattern.
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_zonetype_locations")
        oCmd.Parameters.Add(New SqlParameter("@zone_type", ""))
        oCmd.Parameters.Add(New SqlParameter("@warehouse", InWarehouse))
        oCmd.Parameters.Add(New SqlParameter("@location_pattern", InFocusControl.Text))
        PopupReadRows(oCmd, New String() {"location"})
        PopupShow()
    End Sub

    Public Sub PopupLocationsWithStock(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InWarehouse As String, ByVal InClient As String)
        ' This shares kind LOCATIONS with PopupLocations. The selection code takes the location
        ' from column 1 in both.
        PopupBegin(sender, InFocusControl, "LOCATIONS", "Locations", "Locations with stock - " & InClient, New String() {"Location", "Pallets"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_stock_locations")
        oCmd.Parameters.Add(New SqlParameter("@warehouse", InWarehouse))
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        PopupReadRows(oCmd, New String() {"location", "pallet_count"})
        PopupShow()
    End Sub

    ''' <summary>
    ''' Pallets in one location with their client; a "txt" InClientControl receives the chosen
    ''' pallet's client on exit.
    ''' </summary>
    Public Sub PopupLocationPallets(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InWarehouse As String, ByVal InLocation As String, ByVal InClientControl As Control)
        PopupBegin(sender, InFocusControl, "LOCATION_PALLETS", "Location Pallets", "Pallets in " & InLocation, New String() {"Pallet #", "Client"})
        ' This must come after PopupBegin, which clears the field. The client in column 2 becomes
        ' m_SelectedResult2, and SetFocusOnExit copies it into this control when its name starts
        ' with "txt".
        m_OptionalControl2 = InClientControl
        Dim oCmd As SqlCommand = PopupCommand("rf3_query_location")
        oCmd.Parameters.Add(New SqlParameter("@warehouse", InWarehouse))
        oCmd.Parameters.Add(New SqlParameter("@location", InLocation))
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@mode", "PALLET"))
        oCmd.Parameters.Add(New SqlParameter("@carton_method", ""))
        PopupReadRows(oCmd, New String() {"pallet_no", "client"})
        PopupShow()
    End Sub

    Public Sub PopupUserWarehouses(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InUserID As String)
        ' The selection code hands back the warehouse from column 1.
        PopupBegin(sender, InFocusControl, "USER_WAREHOUSES", "Warehouses", "Warehouses of " & InUserID, New String() {"Warehouse"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_user_warehouses")
        oCmd.Parameters.Add(New SqlParameter("@operator", InUserID))
        PopupReadRows(oCmd, New String() {"warehouse"})
        PopupShow()
    End Sub

#End Region

#Region "Pallets"

    Public Sub PopupPalletNos(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InUserID As String)
        PopupBegin(sender, InFocusControl, "PALLET_NOS", "Pallets", "Pallets - " & InClient, New String() {"Pallet #", "Warehouse", "Location", "Status"})
        ' A blank warehouse and mode are sent with the caller's user ID. The two pending lists
        ' pass a warehouse, a mode and the logged-in user from g_UserProfile instead.
        PopupPalletList(InFocusControl, InClient, "", InUserID, "")
        PopupShow()
    End Sub

    Public Sub PopupPalletsPendingPutaway(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InWarehouse As String)
        PopupBegin(sender, InFocusControl, "PALLETS_PENDING_PUTAWAY", "Pallets Pending Putaway", "Pallets pending putaway - " & InWarehouse, New String() {"Pallet #", "Warehouse", "Location", "Status"})
        ' The mode picks which pending state is listed. The pallet number in column 1 is what the
        ' selection code returns for all three pallet kinds.
        PopupPalletList(InFocusControl, InClient, InWarehouse, g_UserProfile.UserID, "PENDING_PUTAWAY")
        PopupShow()
    End Sub

    Public Sub PopupPalletsPendingDespatch(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InWarehouse As String)
        PopupBegin(sender, InFocusControl, "PALLETS_PENDING_DESPATCH", "Pallets Pending Despatch", "Pallets pending despatch - " & InWarehouse, New String() {"Pallet #", "Warehouse", "Location", "Status"})
        PopupPalletList(InFocusControl, InClient, InWarehouse, g_UserProfile.UserID, "PENDING_DESPATCH")
        PopupShow()
    End Sub

    ''' <summary>
    ''' The text already typed in the pallet box narrows the list.
    ''' </summary>
    Private Sub PopupPalletList(ByVal InFocusControl As Control, ByVal InClient As String, ByVal InWarehouse As String, ByVal InUserID As String, ByVal InMode As String)
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_pallet_nos")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@warehouse", InWarehouse))
        oCmd.Parameters.Add(New SqlParameter("@operator", InUserID))
        ' The pattern is the focus control's current text, shared by all three pallet lists.
        oCmd.Parameters.Add(New SqlParameter("@pallet_pattern", InFocusControl.Text))
        oCmd.Parameters.Add(New SqlParameter("@mode", InMode))
        PopupReadRows(oCmd, New String() {"pallet_no", "warehouse", "location", "status"})
    End Sub

    ''' <summary>
    ''' The stock lines of a pallet; item, description and record number go to
    ''' SelectedResult..SelectedResult3.
    ''' </summary>
    Public Sub PopupPalletItems(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InPalletNo As String)
        ' The selection code reads columns 1, 2 and 8, so RecNum must stay eighth in this list and
        ' in the row built below.
        PopupBegin(sender, InFocusControl, "PALLET_ITEMS", "Pallet Items", "Items on pallet " & InPalletNo, New String() {"Item #", "Description", "Qty", "UOM", "Grade", "Lot #", "Batch #", "RecNum"})
        ' Client and pallet number are set before StdItemList is read in the loop.
        Dim oPallet As New clsPalletInfo(clsPalletInfo.ListProcessingModes.StdItemList)
        oPallet.Client = InClient
        oPallet.PalletNo = InPalletNo
        For i As Integer = 0 To oPallet.StdItemListCount - 1
            With oPallet.StdItemList(i)
                ' Only the available quantity is shown, formatted for the line's UOM.
                PopupAddRow(.ItemNo, .ItemDescription, clsUOM.FormatQty(.UOM, .QtyAvail), .UOM, .Grade, .LotNo, .BatchNo, CStr(.RecNum))
            End With
        Next
        PopupShow()
    End Sub

    ''' <summary>
    ''' The full stock lines of a pallet, record number last (column 29). Lines holding no qty at all
    ''' (available, booked and received all 0) are listed only with InIncludeEmptyLines.
    ''' InAllowDelete offers Delete, which hands the line's item and record number back.
    ''' </summary>
    Public Sub PopupPalletItemStandard(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InPalletNo As String, ByVal InIncludeEmptyLines As Boolean, ByVal InAllowDelete As Boolean)
        PopupBegin(sender, InFocusControl, "PALLET_ITEMS_STANDARD", "Pallet Items", "Items on pallet " & InPalletNo, New String() {"Item #", "Description", "Qty Avail", "Qty Booked", "Qty Rcvd", "UOM", "Grade", "Lot #", "Batch #", "Custom Lot #", "Size", "Color", "Class", "Expiry Date", "Mfg Date", "Catch Wt", "Height", "Width", "Depth", "Weight", "PPQ Pkg", "PPQ Qty", "Origin", "Supplier", "Owner", "Carton #", "Client", "Type", "RecNum"})
        Dim oPallet As New clsPalletInfo(clsPalletInfo.ListProcessingModes.StdItemList)
        oPallet.Client = InClient
        oPallet.PalletNo = InPalletNo
        For i As Integer = 0 To oPallet.StdItemListCount - 1
            With oPallet.StdItemList(i)
                ' A line with 0 available, 5 booked and 0 received is kept, because all three
                ' quantities must be 0 for it to be skipped. With InIncludeEmptyLines True,
                ' nothing is skipped.
                If Not InIncludeEmptyLines And .QtyAvail = 0 And .QtyBooked = 0 And .QtyRcvd = 0 Then Continue For
                PopupAddRow(.ItemNo, .ItemDescription, clsUOM.FormatQty(.UOM, .QtyAvail), clsUOM.FormatQty(.UOM, .QtyBooked), clsUOM.FormatQty(.UOM, .QtyRcvd), .UOM, .Grade, .LotNo, .BatchNo, .CustomLotNo, .ItemSize, .ItemColor, .ItemClass, _
                            TextDate(.ExpiryDate, g_UserProfile.DateFormat), TextDate(.MfgDate, g_UserProfile.DateFormat), CStr(.CatchWeight), CStr(.ItemHeight), CStr(.ItemWidth), CStr(.ItemDepth), CStr(.ItemWeight), .PPQPacking, CStr(.PPQQty), _
                            .CountryOrigin, .Supplier, .Owner, .CartonNo, .Client, .SerCtnSkuItmType, CStr(.RecNum))
            End With
        Next
        ' The Delete label appears only with InAllowDelete. The selection code then enables it
        ' only when column 1 (item) and column 29 (RecNum) are both non-blank.
        PopupShow(CStr(IIf(InAllowDelete, "Delete", "")))
    End Sub

    ''' <summary>
    ''' The picked lines on a pack (despatch) pallet; columns 24 and 25 hold the stock record number
    ''' and the despatch detail row, which Delete hands back for unpicking when InAllowDelete.
    ''' </summary>
    Public Sub PopupPackPalletItemStandard(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InPalletNo As String, Optional ByVal InAllowDelete As Boolean = False)
        ' Column 24 (RecNum) and column 25 (DD Row) are read into m_SelectedResult2 and
        ' m_SelectedResult3. Delete is enabled only when column 25 is non-blank.
        PopupBegin(sender, InFocusControl, "PACK_PALLET_ITEMS_STANDARD", "Pack Pallet Items", "Items on pack pallet " & InPalletNo, New String() {"Item #", "Description", "Qty", "UOM", "Grade", "Lot #", "Batch #", "Custom Lot #", "Size", "Color", "Class", "Expiry Date", "Mfg Date", "Catch Wt", "PPQ Pkg", "PPQ Qty", "Origin", "Supplier", "Owner", "SO #", "SO Line", "WO #", "Serial #", "RecNum", "DD Row"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_pack_pallet_items")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        ' The 25 field names match the 25 captions one for one, and the two dates use the "d:"
        ' prefix for the user's format. Inserting a field shifts RecNum and DD Row away from 24
        ' and 25.
        PopupReadRows(oCmd, New String() {"item_no", "item_description", "qty", "uom", "grade", "lot_no", "batch_no", "custom_lot_no", "item_size", "item_color", "item_class", "d:expiry_date", "d:mfg_date", "catch_weight", "ppq_packing", "ppq_qty", "country_origin", "supplier", "owner", "so_no", "so_line_no", "wo_no", "serial_no", "rec_num", "dd_row_id"})
        PopupShow(CStr(IIf(InAllowDelete, "Delete", "")))
    End Sub

    ''' <summary>
    ''' The count lines recorded on one pallet in a stock count, count record number last (column
    ''' 29).
    ''' </summary>
    Public Sub PopupPalletItemStockCount(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InStockCountNo As String, ByVal InPalletNo As String)
        ' Five blank captions make hidden spacer columns 24 to 28, so Record # lands in column 29.
        ' The selection code reads that column into m_SelectedResult2.
        PopupBegin(sender, InFocusControl, "PALLET_ITEMS_STOCKCOUNT", "Pallet Count Items", "Items counted on pallet " & InPalletNo, New String() {"Item #", "Description", "System Qty", "Count Qty", "Variance", "UOM", "Grade", "Lot #", "Batch #", "Size", "Color", "Class", "Expiry Date", "Mfg Date", "Location", "Warehouse", "Zone", "Owner", "Count #", "Status", "Remark", "RecNum", "Pallet #", "", "", "", "", "", "Record #"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_stkcount_get_stockcount_trxs")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@stockcount_no", InStockCountNo))
        ' These are the same count parameters PopupStockCountLocations sends to this procedure.
        oCmd.Parameters.Add(New SqlParameter("@count_no", -1))
        oCmd.Parameters.Add(New SqlParameter("@no_of_trxs", 0))
        ' The procedure covers the whole stock count. Only rows whose pallet_no equals InPalletNo,
        ' ignoring case, are kept.
        PopupReadRows(oCmd, New String() {"item_no", "item_description", "system_qty", "count_qty", "variance", "uom", "grade", "lot_no", "batch_no", "item_size", "item_color", "item_class", "d:expiry_date", "d:mfg_date", "location", "warehouse", "zone", "owner", "count_no", "status", "remark", "rec_num", "pallet_no", "", "", "", "", "", "record_no"}, "pallet_no", InPalletNo)
        PopupShow()
    End Sub

#End Region

#Region "Stock count"

    Public Sub PopupStockCountLocations(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InStockCountNo As String)
        PopupBegin(sender, InFocusControl, "STOCK_COUNT_LOCATIONS", "Count Locations", "Locations of count " & InStockCountNo, New String() {"Location", "Warehouse", "Zone"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_stkcount_get_stockcount_trxs")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@stockcount_no", InStockCountNo))
        oCmd.Parameters.Add(New SqlParameter("@count_no", -1))
        oCmd.Parameters.Add(New SqlParameter("@no_of_trxs", 0))
        ' Rows are kept only for the user's warehouse and made distinct on location. A location
        ' that appears in many transaction rows is therefore listed once.
        PopupReadRows(oCmd, New String() {"location", "warehouse", "zone"}, "warehouse", g_UserProfile.Warehouse, True)
        PopupShow()
    End Sub

    Public Sub PopupStockCountPallets(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InStockCountNo As String, ByVal InWarehouse As String, ByVal InLocation As String)
        PopupBegin(sender, InFocusControl, "STOCK_COUNT_PALLETS", "Count Pallets", "Pallets to count in " & InLocation, New String() {"Pallet #"})
        ' The pallet numbers come from clsLocationStockInfo rather than a query, so no error row
        ' can appear here.
        Dim oLocation As New clsLocationStockInfo(InWarehouse, InLocation, InClient)
        For Each sPalletNo As String In oLocation.StockCountPalletList
            PopupAddRow(sPalletNo)
        Next
        PopupShow()
    End Sub

#End Region

#Region "Products, receipts and purchase orders"

    Public Sub PopupItemUOM(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InItemNo As String)
        ' The selection code hands back the UOM from column 1. The other columns show how it
        ' breaks down.
        PopupBegin(sender, InFocusControl, "ITEM_UOMS", "Item UOMs", "UOMs of " & InItemNo, New String() {"UOM", "Child UOM", "Child Qty", "Lowest UOM Qty"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_product_uom")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@item_no", InItemNo))
        oCmd.Parameters.Add(New SqlParameter("@uom", ""))
        PopupReadRows(oCmd, New String() {"uom", "child_uom", "child_uom_qty", "luom_equivalent"})
        PopupShow()
    End Sub

    ''' <summary>
    ''' Items of a client matching InCriteria. InActiveFlag "Y" lists active items only;
    ''' InSearchType "1" matches the start of item number or description, anything else any part;
    ''' InSkuFlag "Y" also matches the items' SKU barcodes; InSerialFlag "Y" lists serialised items
    ''' only.
    ''' </summary>
    Public Sub PopupProductList(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InCriteria As String, ByVal InActiveFlag As String, ByVal InSearchType As String, ByVal InSkuFlag As String, ByVal InSerialFlag As String)
        PopupBegin(sender, InFocusControl, "PRODUCT_LIST", "Products", "Products - " & InClient, New String() {"Item #", "Description", "Status", "Lowest UOM"})
        PopupProducts(InClient, InCriteria, InActiveFlag, InSearchType, InSkuFlag, InSerialFlag, "")
        PopupShow()
    End Sub

    ''' <summary>
    ''' The items a serial number is recorded against.
    ''' </summary>
    Public Sub PopupSerialProductList(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InSerialNo As String)
        PopupBegin(sender, InFocusControl, "PRODUCT_LIST", "Products", "Products of serial " & InSerialNo, New String() {"Item #", "Description", "Status", "Lowest UOM"})
        ' The flags are fixed here: not limited to active items, search type "1", no SKU matching,
        ' and serialised items only. The serial number narrows the list while the item pattern
        ' stays blank.
        PopupProducts(InClient, "", "N", "1", "N", "Y", InSerialNo)
        PopupShow()
    End Sub

    Private Sub PopupProducts(ByVal InClient As String, ByVal InCriteria As String, ByVal InActiveFlag As String, ByVal InSearchType As String, ByVal InSkuFlag As String, ByVal InSerialFlag As String, ByVal InSerialNo As String)
        ' Both product popups end here. Only the serial-number parameter is blank for a plain
        ' product search.
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_product_list")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@item_pattern", InCriteria))
        oCmd.Parameters.Add(New SqlParameter("@active_flag", InActiveFlag))
        oCmd.Parameters.Add(New SqlParameter("@search_type", InSearchType))
        oCmd.Parameters.Add(New SqlParameter("@sku_flag", InSkuFlag))
        oCmd.Parameters.Add(New SqlParameter("@serial_flag", InSerialFlag))
        oCmd.Parameters.Add(New SqlParameter("@serial_no", InSerialNo))
        PopupReadRows(oCmd, New String() {"item_no", "item_description", "status", "lowest_uom"})
    End Sub

    Public Sub PopupPOItems(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InPONo As String)
        PopupBegin(sender, InFocusControl, "PO_ITEMS", "PO Items", "Items of PO " & InPONo, New String() {"Item #", "Description", "Qty", "Qty Rcvd", "UOM", "Line #"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_get_po_detail")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@po_no", InPONo))
        ' The selection code hands back the item number from column 1.
        PopupReadRows(oCmd, New String() {"item_no", "item_description", "qty", "qty_rcvd", "uom", "line_no"})
        PopupShow()
    End Sub

    ''' <summary>
    ''' Open receipts of the user's warehouse whose PO number starts with InPONo; the row hands back
    ''' receipt, PO and doc ref numbers.
    ''' </summary>
    Public Sub PopupOpenReceiptsByPO(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InPONo As String)
        ' The window title names the user's warehouse. The selection code reads receipt, PO and
        ' doc ref numbers from columns 1, 2 and 3.
        PopupBegin(sender, InFocusControl, "OPEN_RECEIPTS_BY_PO", "Open Receipts - " & g_UserProfile.Warehouse, "Open Receipts by PO " & InPONo, New String() {"Rcpt #", "PO #", "Doc Ref #", "Status", "Rcpt Type", "Warehouse", "Station", "Rcpt Date", "Supplier", "ASN Flag"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_receipt_get_open_receipts")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        ' Receipt number and type are sent blank, so the warehouse and PO narrowing happens in
        ' PopupReadRows.
        oCmd.Parameters.Add(New SqlParameter("@receipt_no", ""))
        oCmd.Parameters.Add(New SqlParameter("@receipt_type", ""))
        ' Only receipts of the user's warehouse whose PO number starts with the typed PO are listed.
        PopupReadRows(oCmd, New String() {"receipt_no", "client_po_no", "receipt_ref_no", "status", "receipt_type", "warehouse", "receipt_station", "receipt_date", "supplier", "asn_flag"}, "warehouse", g_UserProfile.Warehouse, False, "client_po_no", InPONo)
        PopupShow()
    End Sub

    Public Sub PopupReceiptCustomLotNos(ByVal sender As Object, ByVal InFocusControl As Control, ByVal InClient As String, ByVal InReceiptNo As String)
        PopupBegin(sender, InFocusControl, "RECEIPT_CUSTOM_LOT_NOS", "Custom Lot Nos", "Custom lot nos of receipt " & InReceiptNo, New String() {"Custom Lot #", "Item #", "Qty", "UOM"})
        Dim oCmd As SqlCommand = PopupCommand("rf3_receipt_get_custom_lot_nos")
        oCmd.Parameters.Add(New SqlParameter("@client", InClient))
        oCmd.Parameters.Add(New SqlParameter("@receipt_no", InReceiptNo))
        ' The selection code for RECEIPT_CUSTOM_LOT_NOS hands back the custom lot number from
        ' column 1.
        PopupReadRows(oCmd, New String() {"custom_lot_no", "item_no", "qty", "uom"})
        PopupShow()
    End Sub

#End Region

End Class
