Imports WMS_RF3.modGlobalVariables

Partial Public Class frmRelocate
    Inherits System.Windows.Forms.Form

#Region " Source Pallet Tracking "

    ''' <summary>
    ''' Validates the client and the source location, then loads the pallets in the source location.
    ''' It reloads even when the location is unchanged.
    ''' </summary>
    Private Sub btnL_GetSourceInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_GetSourceInventory.Click

        'Resets status message.
        lblL_SourceQtyStatus.Text = ""

        If txtL_Client.Text = "" Then
            'No client text is entered.  Display an error message.
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtL_Client, False)
            Return
        End If

        If txtL_SourceLocation.Text = "" Then
            'No location text is entered.  Display an error message.
            Sound_Error()
            ErrorMsgBox("Source Location must be specified.", Me.Text)
            SetFocusTextbox(txtL_SourceLocation, False)
            Return
        End If

        ' This check skips the lookup when the text already matches the validated location. A
        ' successful check-digit lookup rewrites the box to the plain location, so a second click
        ' goes straight to reloading the stock.
        If txtL_SourceLocation.Text <> m_SourceLocation.Location Then

            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                'Checks for location in all warehouses.  Sets the warehouse to the location warehouse if it is found.
                m_SourceLocation.Warehouse = txtL_Warehouse.Text
                ' The location is tried with its check digit first. If that fails, the same text
                ' is tried as a plain location, so either form of entry is accepted.
                m_SourceLocation.LocationWithCheckdigit = txtL_SourceLocation.Text
                'Check that the location has the correct checkdigit
                If m_SourceLocation.LocationExists = False Then 'Checkdigit supplied is wrong
                    'If checkdigit is wrong then the location warehouse on m_Sourcelocation is not filled.
                    'Set m_Sourcelocation warehouse back to txtL_warehouse box. Location is then checked as without checkdigit below
                    m_SourceLocation.Warehouse = txtL_Warehouse.Text
                    ' The warehouse is reset before the plain lookup because the failed
                    ' check-digit lookup leaves it unfilled.
                    m_SourceLocation.Location = txtL_SourceLocation.Text
                    If m_SourceLocation.LocationExists = False Then
                        'Error message
                        Sound_Error()
                        ErrorMsgBox("Incorrect checkdigit or invalid source location specified.", Me.Text)
                        SetFocusTextbox(txtL_SourceLocation, False)
                        Exit Sub
                    End If
                Else 'Checkdigit supplied is correct
                    'Set location as value without checkdigit
                    txtL_SourceLocation.Text = m_SourceLocation.Location
                End If
            Else 'Does not have checkdigit
                'Checks for location with entered warehouse only.
                'Sets the warehouse to the warehouse entered on the form.
                m_SourceLocation.Warehouse = txtL_Warehouse.Text
                m_SourceLocation.Location = txtL_SourceLocation.Text
                'Check location exists
                If m_SourceLocation.LocationExists = False Then
                    'Error message
                    Sound_Error()
                    ErrorMsgBox("Location " & txtL_SourceLocation.Text & " is invalid.", Me.Text)
                    SetFocusTextbox(txtL_SourceLocation, False)
                    Exit Sub
                End If
            End If

        End If

        GetSourceLocationStockInfo()

    End Sub

    Private Sub DisplayPalletPanels()

        If rbP_Source.Checked = True Then
            'Displays Source tab buttons, menus
            tabPallet.BackColor = pnlP_Source.BackColor
            pnlP_Source.BringToFront()
            pnlP_Destination.SendToBack()
        Else
            'Displays Destination tab buttons, menus
            tabPallet.BackColor = pnlP_Destination.BackColor
            pnlP_Destination.BringToFront()
            pnlP_Source.SendToBack()
        End If

    End Sub

    ''' <summary>
    ''' This handler serves both radio buttons, so one switch runs it twice. The result depends only
    ''' on rbP_Source.Checked, so both runs show the same panel.
    ''' </summary>
    Private Sub rbP_Source_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbP_Source.CheckedChanged, rbP_Destination.CheckedChanged

        DisplayPalletPanels()

    End Sub

    Private Sub InitListView()

        Call InitPalletNoListView(lvwP_Source) 'Initialises the listview 
        'Sets the listview size and location for ease of use
        With lvwP_Source
            ' The list is stretched to the panel width and keeps its designed height.
            .Size = New Size(pnlP_Source.Size.Width, lvwP_Source.Size.Height)
            .Location = New Point(0, 0)
        End With

        Call InitPalletNoListView(lvwP_Destination) 'Initialises the listview 
        'Sets the listview size and location for ease of use
        With lvwP_Destination
            .Size = New Size(pnlP_Destination.Size.Width, lvwP_Destination.Size.Height)
            .Location = New Point(0, 0)
        End With

        'Initialises the listview 
        Call InitPalletItemListView(lvwI_Source)
        'Sets the listview size and location for ease of use
        With lvwI_Source
            .Size = New Size(pnlI_Source.Size.Width, lvwI_Source.Size.Height)
            ' Item and serial lists start 30 units down, scaled to the screen, to leave room for
            ' the controls above them. For example, YScaling 2 gives an offset of 60 pixels.
            .Location = New Point(0, CInt(30 * g_DeviceInfo.YScaling))
        End With

        'Initialises the listview 
        Call InitPalletItemListView(lvwI_Destination)
        'Sets the listview size and location for ease of use
        With lvwI_Destination
            .Size = New Size(pnlI_Destination.Size.Width, lvwI_Destination.Size.Height)
            .Location = New Point(0, CInt(30 * g_DeviceInfo.YScaling))
        End With

        'Initialises the listview 
        Call InitPalletSerialListView(lvwS_Source)
        'Sets the listview size and location for ease of use
        With lvwS_Source
            .Size = New Size(pnlS_Source.Size.Width, lvwS_Source.Size.Height)
            .Location = New Point(0, CInt(30 * g_DeviceInfo.YScaling))
        End With

        'Initialises the listview 
        Call InitPalletSerialListView(lvwS_Destination)
        'Sets the listview size and location for ease of use
        With lvwS_Destination
            .Size = New Size(pnlS_Destination.Size.Width, lvwS_Destination.Size.Height)
            .Location = New Point(0, CInt(30 * g_DeviceInfo.YScaling))
        End With

    End Sub

    ''' <summary>
    ''' Relocates the first selected source pallet to the destination and moves its row between the
    ''' lists.
    ''' </summary>
    Private Sub btnP_Source2Destination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP_SourceMoveToDestination.Click

        'Disables the Bold text on the specified button.
        BoldOff(btnP_SourceMoveToDestination)

        'checks that a pallet is selected from the listview.
        If lvwP_Source.SelectedIndices.Count < 1 Then
            Sound_Error()
            ErrorMsgBox("Please select a pallet from the source location.", Me.Text)
            Exit Sub
        End If

        Dim SourceSelectedIndex As Integer
        Dim sPallet As String = ""
        ' This takes only the first selected row. SourceSelectedIndex keeps that index after Exit
        ' For, and later lines use it to read and remove the same row.
        For Each SourceSelectedIndex In lvwP_Source.SelectedIndices
            sPallet = lvwP_Source.Items(SourceSelectedIndex).SubItems(1).Text.ToString
            Exit For
        Next

        If sPallet = "" Then
            Sound_Error()
            ErrorMsgBox("Please select a pallet from the source location.", Me.Text)
            Exit Sub
        End If

        Dim iReturnCode As Integer = RF3_RELOCATE_RELOCATE_PALLET(sPallet, IIf(chkP_Grade.Checked, txtP_Grade.Text, ""))
        ' A non-zero return leaves both lists unchanged.
        If iReturnCode <> 0 Then Exit Sub

        'Adds the pallets to the top of the listview, and removes the pallets from the source listview.
        Dim DestinationListViewItem As New ListViewItem
        ' The new row is numbered count + 1 but inserted at the top. Existing rows are not
        ' renumbered, and the source list keeps gaps after removal.
        Dim iItemCount As Integer = lvwP_Destination.Items.Count + 1
        With DestinationListViewItem
            .Text = CStr(iItemCount)
            ' The pallet number is read from the source row before the row is removed below.
            ' Reversing these steps would read the wrong row or fail.
            .SubItems.Add(lvwP_Source.Items(SourceSelectedIndex).SubItems(1).Text)
        End With
        lvwP_Destination.Items.Insert(0, DestinationListViewItem)

        lvwP_Source.Items.Remove(lvwP_Source.Items(SourceSelectedIndex))
    End Sub

    ''' <summary>
    ''' Validates a typed pallet number against client, warehouse and location, relocates it, then
    ''' updates both pallet lists.
    ''' </summary>
    Private Sub AddPalletToDestinationLocation()

        'Initializes a clsPalletInfo object.
        Dim oPallet As New clsPalletInfo("")
        oPallet.ListProcessingMode = modEnumerations.ListProcessingMode.PalletNo
        oPallet.Client = txtL_Client.Text
        oPallet.PalletNo = txtP_DestinationPalletNo.Text
        If oPallet.PalletExists = False Then
            Sound_Error()
            ErrorMsgBox(txtP_DestinationPalletNo.Text & " is an invalid pallet number.", Me.Text)
            SetFocusTextbox(txtP_DestinationPalletNo, False)
            Exit Sub
        End If

        ' Pallets can only be relocated within the warehouse entered on the form.
        If oPallet.Warehouse <> txtL_Warehouse.Text Then
            Sound_Error()
            ErrorMsgBox(txtP_DestinationPalletNo.Text & " is in warehouse " & oPallet.Warehouse & " and cannot be relocated to " & txtL_Warehouse.Text & ".", Me.Text)
            SetFocusTextbox(txtP_DestinationPalletNo, False)
            Exit Sub
        End If

        ' A pallet already in the destination is rejected unless a grade change is ticked. With
        ' the tick, the same location is allowed so only the grade changes.
        If oPallet.Location = txtL_DestinationLocation.Text Then
            If chkP_Grade.Checked = False Then
                Sound_Error()
                ErrorMsgBox(txtP_DestinationPalletNo.Text & " is already in location " & txtL_DestinationLocation.Text & " and does not need relocation.", Me.Text)
                SetFocusTextbox(txtP_DestinationPalletNo, False)
                Exit Sub
            End If
        End If

        Dim iReturnCode As Integer = RF3_RELOCATE_RELOCATE_PALLET(txtP_DestinationPalletNo.Text, IIf(chkP_Grade.Checked, txtP_Grade.Text, ""))
        If iReturnCode <> 0 Then Exit Sub

        ' When the pallet's location already equals the destination (a grade-only change), no row
        ' is added, so the pallet is not listed twice.
        If oPallet.Location <> m_DestinationLocation.Location Then

            'If the product is still in the same location, leave it as is. Else add it to the top of the listview
            Dim DestinationListViewItem As New ListViewItem
            Dim iItemCount As Integer = lvwP_Destination.Items.Count + 1
            With DestinationListViewItem
                .Text = CStr(iItemCount)
                .SubItems.Add(txtP_DestinationPalletNo.Text)
            End With
            lvwP_Destination.Items.Insert(0, DestinationListViewItem)

        End If

        ' If the pallet came from the listed source location, its row is dropped from the source
        ' list so both lists match the move.
        If oPallet.Location = m_SourceLocation.Location Then
            'The pallet being relocated from the source location.
            'Remove it from the source list

            Dim oListViewItem As ListViewItem
            For Each oListViewItem In lvwP_Source.Items
                If oListViewItem.SubItems(1).Text = txtP_DestinationPalletNo.Text Then
                    ' Exit For straight after Remove stops enumeration over the collection that
                    ' was just changed. Only the first row with this pallet number is removed.
                    lvwP_Source.Items.Remove(oListViewItem)
                    Exit For
                End If
            Next oListViewItem

        End If

    End Sub

    Private Sub btnP_AddPalletToDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP_DestinationAddPallet.Click

        If txtP_DestinationPalletNo.Text = "" Then
            'No pallet number is entered.  Display an error message.
            Sound_Error()
            ErrorMsgBox("Pallet number must be specified.", Me.Text)
            SetFocusTextbox(txtP_DestinationPalletNo, False)
            Exit Sub
        End If

        AddPalletToDestinationLocation()

    End Sub

    Private Sub btnL_GetDestinationInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_GetDestinationInventory.Click

        If txtL_Client.Text = "" Then

            'No client text is entered.  Display an error message.
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtL_Client, False)
            Exit Sub

        End If

        If txtL_DestinationLocation.Text = "" Then

            'No location text is entered.  Display an error message.
            Sound_Error()
            ErrorMsgBox("Destination Location must be specified.", Me.Text)
            SetFocusTextbox(txtL_DestinationLocation, False)
            Exit Sub

        End If

        If txtL_DestinationLocation.Text <> m_DestinationLocation.Location Then

            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                'Checks for location in all warehouses.  Sets the warehouse to the location warehouse if it is found.
                m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                m_DestinationLocation.LocationWithCheckdigit = txtL_DestinationLocation.Text
                If m_DestinationLocation.LocationExists = False Then
                    'If checkdigit is wrong then the location warehouse on m_DestinationLocation is not filled.
                    'Set m_DestinationLocation warehouse back to txtL_warehouse box. Location is then checked as without checkdigit below

                    m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                    m_DestinationLocation.Location = txtL_DestinationLocation.Text
                    'Check location exists
                    If m_DestinationLocation.LocationExists = False Then
                        'Error message
                        Sound_Error()
                        ErrorMsgBox("Incorrect checkdigit or invalid destination location specified.", Me.Text)
                        SetFocusTextbox(txtL_DestinationLocation, False)
                        Exit Sub
                    End If
                Else
                    'Set location as value without checkdigit
                    txtL_DestinationLocation.Text = m_DestinationLocation.Location
                End If

            Else
                'Does not have checkdigit
                'Checks for location with entered warehouse only.
                'Sets the warehouse to the warehouse entered on the form.
                m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                m_DestinationLocation.Location = txtL_DestinationLocation.Text
                'Check location exists
                If m_DestinationLocation.LocationExists = False Then
                    'Error message
                    Sound_Error()
                    ErrorMsgBox("Location " & txtL_DestinationLocation.Text & " is invalid.", Me.Text)
                    SetFocusTextbox(txtL_DestinationLocation, False)
                    Exit Sub
                End If
            End If

        End If

        GetDestinationLocationStockInfo()

    End Sub

    ''' <summary>
    ''' Rebuilds the destination pallet list from the validated destination warehouse and location.
    ''' </summary>
    Private Sub GetDestinationLocationStockInfo()

        lblL_DestinationQtyStatus.Text = ""

        ShowWaitCursor()

        m_DestinationLocationStockInfo.Client = txtL_Client.Text
        m_DestinationLocationStockInfo.Warehouse = m_DestinationLocation.Warehouse
        m_DestinationLocationStockInfo.Location = m_DestinationLocation.Location

        lvwP_Destination.Items.Clear()

        Dim iLoopCount As Integer
        Dim iListItemCount As Integer = m_DestinationLocationStockInfo.PalletListCount
        If iListItemCount > 0 Then
            'There is at least 1 pallet in the location.
            iListItemCount = 0
            For iLoopCount = 0 To m_DestinationLocationStockInfo.PalletListCount - 1
                Dim oListViewItem As New ListViewItem
                iListItemCount += 1
                With oListViewItem
                    .Text = CStr(iListItemCount)
                    .SubItems.Add(m_DestinationLocationStockInfo.Item(iLoopCount).ToString)
                End With
                lvwP_Destination.Items.Add(oListViewItem)
            Next iLoopCount
            lblL_DestinationQtyStatus.Text = "OK"
        Else
            'There are no pallets in this location
            lblL_DestinationQtyStatus.Text = "EMPTY"
        End If

        HideWaitCursor()

    End Sub

#End Region

#Region " Destination Pallet Tracking "

    Private Sub txtP_DestinationPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtP_DestinationPalletNo.KeyUp

        If e.KeyCode = Keys.Enter Then
            'The user has pressed the Enter key.
            ProcessText2(txtP_DestinationPalletNo)

            ' The text is tested after ProcessText2 has run on the box. An empty result skips the
            ' add with no error, unlike the button path.
            If txtP_DestinationPalletNo.Text <> "" Then        'It is not nothing
                AddPalletToDestinationLocation()
            End If
        End If

    End Sub

    Private Sub lvwP_Source_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwP_Source.SelectedIndexChanged

        If lvwP_Source.SelectedIndices.Count > 0 Then

            Dim iSelectedIndex As Integer = lvwP_Source.SelectedIndices(0)
            Dim sPalletNo As String = lvwP_Source.Items(iSelectedIndex).SubItems(1).Text.ToString

            'Clear the pallet item list if the pallet no changes due to item selection
            If txtI_SourcePalletNo.Text <> sPalletNo Then
                ' The item list is cleared only when a different pallet is chosen, so reselecting
                ' the same pallet keeps the loaded items.
                lvwI_Source.Items.Clear()
            End If


            'Enables the Bold text on the specified button.
            BoldOn(btnP_SourceMoveToDestination)

            'Move text to the item and serial tab controls
            txtI_SourcePalletNo.Text = sPalletNo
            ' The serial tab gets the same pallet so both tabs work on one selection.
            txtS_SourcePalletNo.Text = sPalletNo

        End If

    End Sub

    Private Sub lvwP_Destination_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwP_Destination.SelectedIndexChanged

        If lvwP_Destination.SelectedIndices.Count > 0 Then

            Dim iSelectedIndex As Integer = lvwP_Destination.SelectedIndices(0)
            Dim sPalletNo As String = lvwP_Destination.Items(iSelectedIndex).SubItems(1).Text.ToString

            'Clear the pallet item list if the pallet no changes due to item selection
            If txtI_DestinationPalletNo.Text <> sPalletNo Then
                lvwI_Destination.Items.Clear()
            End If

            'Move text to the item and serial tab controls
            txtI_DestinationPalletNo.Text = sPalletNo
            txtS_DestinationPalletNo.Text = sPalletNo

        End If

    End Sub

#End Region

#Region " Source Pallet Items Tracking "

    Private Sub rbI_Source_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbI_Source.CheckedChanged, rbI_Destination.CheckedChanged

        DisplayItemPanels()

    End Sub

    Private Sub DisplayItemPanels()

        If rbI_Source.Checked = True Then
            'Displays Source tab buttons, menus
            tabItem.BackColor = pnlI_Source.BackColor
            pnlI_Source.BringToFront()
            pnlI_Destination.SendToBack()
        Else
            'Displays Destination tab buttons, menus
            tabItem.BackColor = pnlI_Destination.BackColor
            pnlI_Destination.BringToFront()
            pnlI_Source.SendToBack()
        End If

    End Sub

    Private Sub btnI_GetSourcePalletItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_SourceGetPalletItems.Click

        'Disables the Bold text on the specified button.
        BoldOff(btnI_SourceMoveToDestination)

        'checks that the txtI_SourcePalletNo text box control is not empty.
        If txtI_SourcePalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a source pallet number, or choose a source pallet from the 'Pallet' tab.", Me.Text)
            Exit Sub
        End If

        GetSourcePalletInfo()

    End Sub

    Private Sub GetSourcePalletInfo()

        m_SourcePalletInfo.ListProcessingMode = modEnumerations.ListProcessingMode.ClientPalletNo
        m_SourcePalletInfo.Client = txtL_Client.Text
        m_SourcePalletInfo.PalletNo = txtI_SourcePalletNo.Text
        UpdatePalletItemListView(m_SourcePalletInfo, lvwI_Source)

    End Sub

    Private Sub GetDestinationPalletInfo_I()

        m_DestinationPalletInfo_I.ListProcessingMode = modEnumerations.ListProcessingMode.ClientPalletNo
        m_DestinationPalletInfo_I.Client = txtL_Client.Text
        m_DestinationPalletInfo_I.PalletNo = txtI_DestinationPalletNo.Text
        UpdatePalletItemListView(m_DestinationPalletInfo_I, lvwI_Destination)

    End Sub

    Private Sub btnI_GetDestinationPalletItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_DestinationGetPalletItems.Click

        'checks that the txtI_DestinationPalletNo text box control is not empty.
        If txtI_DestinationPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a destination pallet number, or choose a destination pallet from the 'Pallet' tab.", Me.Text)
            Exit Sub
        End If

        GetDestinationPalletInfo_I()

    End Sub

    ''' <summary>
    ''' Moves a quantity of one non-serial item between pallets, with an optional grade change, then
    ''' updates both item lists without a full reload where possible.
    ''' </summary>
    Private Sub btnI_Source2Destination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_SourceMoveToDestination.Click
        Dim qtyMove As Double   'this is the contents of the txtI_SourceQtyToMove textbox on the form.
        Dim itemid As Long
        Dim qtySource As Double
        Dim iReturnCode As Integer
        Dim sMessage As String
        Dim sGrade As String
        Dim sGrade_Source As String
        Dim sItemNo As String

        'Disables the Bold text on the specified button.
        BoldOff(btnI_SourceMoveToDestination)

        'checks that the txtI_SourcePalletNo text box control is not empty.
        If txtI_SourcePalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a source pallet number, or choose a source pallet from the 'Pallet' tab.", Me.Text)
            Exit Sub
        End If

        'checks that an item is selected from the listview.
        If lvwI_Source.SelectedIndices.Count < 1 Then
            Sound_Error()
            ErrorMsgBox("Please select an item from pallet " & txtI_SourcePalletNo.Text & ".", Me.Text)
            Exit Sub
        End If

        If txtI_DestinationPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify a destination pallet number, or choose a destination pallet from the 'Pallet' tab.", Me.Text)
            Exit Sub
        End If


        'Check Qty. 

        'Define SourceSelectedIndex, This will be used in the items in case qty is big.
        Dim SourceSelectedIndex As Integer
        sGrade = ""
        sGrade_Source = ""
        sItemNo = ""
        ' Columns read: 1 item id, 2 item number, 3 quantity, 7 grade.
        For Each SourceSelectedIndex In lvwI_Source.SelectedIndices
            itemid = DBLong(lvwI_Source.Items(SourceSelectedIndex).SubItems(1).Text)
            sGrade_Source = CStr(lvwI_Source.Items(SourceSelectedIndex).SubItems(7).Text)
            qtySource = DBDouble(lvwI_Source.Items(SourceSelectedIndex).SubItems(3).Text)
            sItemNo = CStr(lvwI_Source.Items(SourceSelectedIndex).SubItems(2).Text)
            Exit For
        Next

        qtyMove = DBDouble(txtI_SourceQtyToMove.Text)
        ' The quantity may equal the row's quantity but not exceed it, e.g. with 10 on hand, 10 is
        ' accepted and 10.5 is refused.
        If qtyMove > qtySource Then
            Sound_Error()
            ErrorMsgBox("Qty to move must be equal or less than " & qtySource & "!", Me.Text)
            SetFocusTextbox(txtI_SourceQtyToMove, False)
            Exit Sub
        End If

        ' Client and ItemNo are assigned only when either differs, so moving the same item again
        ' keeps the object's current state.
        If m_ProductInfo.Client <> txtL_Client.Text Or m_ProductInfo.ItemNo <> sItemNo Then
            'Updates the product info object with the source item information.
            m_ProductInfo.Client = txtL_Client.Text
            m_ProductInfo.ItemNo = sItemNo
        End If


        'Check serial flag
        If m_ProductInfo.SerialNoFlag = "T" Then
            ' Message for item is serial tracked and serial is required
            Sound_Error()
            ' Serial-tracked items cannot be moved by quantity here; they must go through the
            ' Serial tab. This test runs after the quantity check.
            ErrorMsgBox("Item " & sItemNo & " has Serial Tracking enabled. Please relocate by serials from the ""Serial"" tab.", Me.Text)
            Exit Sub
        End If


        'copy grade
        If chkI_Grade.Checked And txtI_Grade.Text <> "" Then
            ' The grade is overridden only when ticked and non-blank. Ticked but blank keeps the
            ' source row's grade.
            sGrade = txtI_Grade.Text
        Else 'use source
            sGrade = sGrade_Source
        End If


        sMessage = ""
        ' The move uses the last validated destination held in m_DestinationLocation, not the raw
        ' destination text.
        iReturnCode = modSQL2K.SP_RF3A_RELOCATE_RELOCATE_ITEM(txtL_Client.Text, itemid, txtI_SourcePalletNo.Text, m_DestinationLocation.Warehouse, m_DestinationLocation.Location, txtI_DestinationPalletNo.Text, qtyMove, sGrade, sMessage, "", "")

        ' The returned message is shown whether the call succeeds or fails.
        txtStatusMessage.Text = sMessage

        If iReturnCode <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iReturnCode.ToString & vbCrLf & vbCrLf & sMessage, Me.Text)
        Else
            Sound_OK()
            'Keep a copy of the moved item before the source listview changes
            Dim oMovedItem As ListViewItem = CType(lvwI_Source.Items(SourceSelectedIndex).Clone, ListViewItem)
            ' If the pallet number was edited after the items were loaded, the list is reloaded
            ' instead of patched, because the list shows a different pallet.
            If txtI_SourcePalletNo.Text <> m_SourcePalletInfo.PalletNo Then
                GetSourcePalletInfo()
            Else
                ' Moving the whole quantity removes the row. Otherwise the row keeps the
                ' remainder, e.g. 10 on hand minus 4 moved leaves 6.
                If qtyMove = qtySource Then
                    lvwI_Source.Items.Remove(lvwI_Source.Items(SourceSelectedIndex))
                Else
                    'Tidy up the source listview
                    lvwI_Source.Items(SourceSelectedIndex).SubItems(3).Text = CStr(qtySource - qtyMove)
                End If
            End If

            ' The quantity is cleared so the next move needs a fresh entry.
            txtI_SourceQtyToMove.Text = ""

            ' The destination list is patched only when it already shows this pallet. The moved
            ' quantity is added as a new top row even if the pallet already shows the item.
            If txtI_DestinationPalletNo.Text <> m_DestinationPalletInfo_I.PalletNo Then
                GetDestinationPalletInfo_I()
            Else
                Dim DestinationListViewItem As New ListViewItem
                Dim iItemCount As Integer = lvwI_Destination.Items.Count + 1
                DestinationListViewItem = oMovedItem
                With DestinationListViewItem
                    .Text = CStr(iItemCount)
                    ' The row shows the quantity moved, not the source quantity, e.g. 4 of 10.
                    .SubItems(3).Text = CStr(qtyMove)
                    .SubItems(7).Text = sGrade
                End With
                lvwI_Destination.Items.Insert(0, DestinationListViewItem)
            End If
        End If

    End Sub

#End Region

End Class
