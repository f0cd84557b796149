' Runs the location page of the pallet relocation form. The user enters a client, then a source
' location, then a destination location, and each entry is confirmed with Enter. Each location is
' checked against the warehouse in txtL_Warehouse and kept in m_SourceLocation or
' m_DestinationLocation. Those checked objects, not the raw text boxes, feed the stock-info
' objects that fill the pallet list views. A selected source pallet is moved by
' RF3_RELOCATE_RELOCATE_PALLET, and only on success is the row moved between lists. The popup
' buttons record the calling button in m_LastActiveControlName before opening g_frmPopup.
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary
Imports System.Data.SqlServerCe
Imports System.Collections.Generic


Partial Public Class frmRelocate1
    Inherits System.Windows.Forms.Form

#Region "Private Functions"
    ''' <summary>
    ''' Finds where a pallet sits for the current client. The strings passed to
    ''' SP_RF3_QUERY_PALLET_LOCATION are read back afterwards as the pallet's warehouse and
    ''' location. Those values are written straight into the warehouse and source boxes, with no
    ''' location check and no stock reload.
    ''' </summary>
    Private Sub GetPalletInfo()
        ' An empty pallet number does nothing, so the previous status message and location boxes
        ' stay as they were.
        If txtPalletNo.Text = "" Then
            Exit Sub
        End If

        Dim strSKU As String = ""
        Dim strDescription As String = ""
        Dim strWarehouse As String = ""
        Dim strSourceLocation As String = ""

        strSKU = ""
        strDescription = ""
        strWarehouse = ""
        ' Clears the status line so a message from an earlier lookup does not stay next to the new
        ' result.
        txtStatusMessage.Text = ""

        Call SP_RF3_QUERY_PALLET_LOCATION(txtL_Client.Text, _
                                          txtPalletNo.Text, _
                                          strWarehouse, _
                                          strSourceLocation)

        txtL_Warehouse.Text = strWarehouse
        txtL_SourceLocation.Text = strSourceLocation

        ' A pallet counts as unknown only when both values come back empty. If either one is
        ' filled, input moves on to the destination box.
        If txtL_Warehouse.Text = "" And txtL_SourceLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Invalid Pallet No!", Me.Text)
            SetFocusTextbox(txtPalletNo, False)
        Else
            SetFocusTextbox(txtL_DestinationLocation, False)
        End If

    End Sub

    ''' <summary>
    ''' Handles Enter in the destination box. The location is checked against the warehouse in
    ''' txtL_Warehouse, so a blank warehouse gives a lookup with no warehouse. On success it loads
    ''' the destination pallets and keeps focus here, ready for the next destination scan.
    ''' </summary>
    Private Sub txtL_DestinationLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtL_DestinationLocation.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtL_DestinationLocation)
            If txtL_DestinationLocation.Text <> "" Then
                'Verify Destination Location
                If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                    'When checkdigit is used, user can input either with or without checkdigit.
                    'So we need to check both cases.
                    m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                    ' The text is first tried as a location that carries its check digit. Only if
                    ' that lookup fails is it tried again as a plain location.
                    m_DestinationLocation.LocationWithCheckdigit = txtL_DestinationLocation.Text
                    If m_DestinationLocation.LocationExists = False Then
                        ' The warehouse is set again before the plain lookup, so the second check
                        ' runs with the same warehouse as the first.
                        m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                        m_DestinationLocation.Location = txtL_DestinationLocation.Text
                        If m_DestinationLocation.LocationExists = False Then
                            Sound_Error()
                            ErrorMsgBox("Incorrect checkdigit or invalid destination location specified.", Me.Text)
                            SetFocusTextbox(txtL_DestinationLocation, False)
                            Exit Sub
                        End If
                    Else
                        ' After a match that included the check digit, the box is rewritten to the
                        ' plain location held by the object. Later comparisons with
                        ' m_DestinationLocation.Location then line up.
                        txtL_DestinationLocation.Text = m_DestinationLocation.Location
                    End If
                Else
                    m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                    m_DestinationLocation.Location = txtL_DestinationLocation.Text
                    If m_DestinationLocation.LocationExists = False Then
                        Sound_Error()
                        ErrorMsgBox("Location " & txtL_DestinationLocation.Text & " is invalid.", Me.Text)
                        SetFocusTextbox(txtL_DestinationLocation, False)
                        Exit Sub
                    End If
                End If

                ' Runs only after the location has passed the check, so the stock query always
                ' uses a location that passed the check.
                GetDestinationLocationStockInfo()

                SetFocusTextbox(txtL_DestinationLocation, False)
            End If
        End If
    End Sub

    Private Sub btnP_Grade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP_Grade.Click
        ' Records which button opened the popup before it is shown.
        m_LastActiveControlName = CType(sender, Button).Name

        ' The grade popup works from m_ClientInfo, so the grades offered follow the client last
        ' checked in txtL_Client.
        g_frmPopup.PopupClientGrades(Me, txtP_Grade, m_ClientInfo)
    End Sub

    Private Sub chkP_Grade_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkP_Grade.CheckStateChanged
        ' Ticking or unticking the grade box re-applies whether the grade can be changed. The same
        ' tick decides whether txtP_Grade is sent with a pallet move.
        EnableDisablePalletGradeChange()
    End Sub

    Private Sub btnPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPalletNo.Click
        m_LastActiveControlName = CType(sender, Button).Name

        ' The pallet popup is filtered by the client text as typed and the signed-in user, and its
        ' choice lands in txtPalletNo.
        g_frmPopup.PopupPalletNos(Me, txtPalletNo, txtL_Client.Text, g_UserProfile.UserID)
    End Sub

#End Region


    ''' <summary>
    ''' Stores the print choice as the string "TRUE" or "FALSE" and saves it at once to the user's
    ''' config. The saved value is what the LAST_ACCESSED_RELOCATE_PRINT_MODE key holds afterwards.
    ''' </summary>
    Private Sub chkPrintLabel_CheckStateChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintLabel.CheckStateChanged
        If chkPrintLabel.Checked = True Then
            m_PrintMode = "TRUE"
        Else
            m_PrintMode = "FALSE"
        End If

        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE", m_PrintMode)

    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtL_Client.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtL_Client)
            ' Re-validates only when the client differs from the one already held. Pressing Enter
            ' again on the same valid client skips the lookup.
            If m_ClientInfo.Client <> txtL_Client.Text Then
                m_ClientInfo.Client = txtL_Client.Text
                If txtL_Client.Text <> "" Then
                    If m_ClientInfo.ClientExists = False Then
                        ' Clearing the held client after a failed check makes the next Enter
                        ' differ from it again, so a retry of the same text is checked instead of
                        ' skipped.
                        m_ClientInfo.Client = ""
                        Sound_Error()
                        SetFocusTextbox(txtL_Client, False)
                        Exit Sub
                    End If
                End If
                RememberClient(txtL_Client.Text)
            End If
            ' Focus moves to the source location only when a client is present. An empty client
            ' leaves the cursor where it is.
            If txtL_Client.Text <> "" Then
                SetFocusTextbox(txtL_SourceLocation, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles Enter in the source box with the same two-step check-digit test as the destination
    ''' box. After loading the source pallets, focus moves to the destination box, which gives the
    ''' client, source, destination input order.
    ''' </summary>
    Private Sub txtL_SourceLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtL_SourceLocation.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtL_SourceLocation)
            If txtL_SourceLocation.Text <> "" Then
                'Verify source Location
                If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                    'When checkdigit is used, user can input either with or without checkdigit.
                    'So we need to check both cases.
                    m_SourceLocation.Warehouse = txtL_Warehouse.Text
                    ' The check-digit form is tried first, then the plain form, as with the
                    ' destination.
                    m_SourceLocation.LocationWithCheckdigit = txtL_SourceLocation.Text
                    If m_SourceLocation.LocationExists = False Then
                        m_SourceLocation.Warehouse = txtL_Warehouse.Text
                        m_SourceLocation.Location = txtL_SourceLocation.Text
                        If m_SourceLocation.LocationExists = False Then
                            Sound_Error()
                            ErrorMsgBox("Incorrect checkdigit or invalid source location specified.", Me.Text)
                            SetFocusTextbox(txtL_SourceLocation, False)
                            Exit Sub
                        End If
                    Else
                        ' Rewrites the box to the plain location. btnL_GetSourceInventory_Click
                        ' compares this text with m_SourceLocation.Location and skips checking
                        ' again when they match.
                        txtL_SourceLocation.Text = m_SourceLocation.Location
                    End If
                Else
                    m_SourceLocation.Warehouse = txtL_Warehouse.Text
                    m_SourceLocation.Location = txtL_SourceLocation.Text
                    If m_SourceLocation.LocationExists = False Then
                        Sound_Error()
                        ErrorMsgBox("Location " & txtL_SourceLocation.Text & " is invalid.", Me.Text)
                        SetFocusTextbox(txtL_SourceLocation, False)
                        Exit Sub
                    End If
                End If

                GetSourceLocationStockInfo()

                SetFocusTextbox(txtL_DestinationLocation, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When no warehouse has been found yet, the user's profile warehouse is filled in. That value
    ''' then also becomes the warehouse used by later location checks.
    ''' </summary>
    Private Sub btnL_SourceLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_SourceLocation.Click
        If txtL_Warehouse.Text = "" Then
            txtL_Warehouse.Text = g_UserProfile.Warehouse
        End If

        m_LastActiveControlName = CType(sender, Button).Name
        ' The popup lists locations of the warehouse now shown and writes the choice into the
        ' source box.
        g_frmPopup.PopupLocations(Me, txtL_SourceLocation, txtL_Warehouse.Text)
    End Sub

    Private Sub btnL_DestLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_DestinationLocation.Click
        If txtL_Warehouse.Text = "" Then
            txtL_Warehouse.Text = g_UserProfile.Warehouse
        End If

        m_LastActiveControlName = CType(sender, Button).Name
        ' Same as the source popup, but the choice goes into the destination box.
        g_frmPopup.PopupLocations(Me, txtL_DestinationLocation, txtL_Warehouse.Text)
    End Sub

    ''' <summary>
    ''' Loads the source location's pallets for the current client into lvwP_Source. Rows are
    ''' numbered from 1, and the pallet number is kept in sub-item 1, where the move button reads
    ''' it. For example, three pallets give rows 1, 2 and 3, and the status shows OK. No pallets
    ''' show EMPTY.
    ''' </summary>
    Private Sub GetSourceLocationStockInfo()
        lblL_SourceQtyStatus.Text = ""

        ShowWaitCursor()

        Dim intListItemNo As Integer = 0

        ' Takes warehouse and location from the checked m_SourceLocation rather than the text
        ' boxes, so only checked values reach the stock query.
        m_SourceLocationStockInfo.Client = txtL_Client.Text
        m_SourceLocationStockInfo.Warehouse = m_SourceLocation.Warehouse
        m_SourceLocationStockInfo.Location = m_SourceLocation.Location

        lvwP_Source.Items.Clear()
        BoldOff(btnP_SourceMoveToDestination)

        Dim intPalletCount As Integer
        ' PalletListCount is read once, and Pallet(i) is then read with indexes from 0 to count -
        ' 1.
        intPalletCount = m_SourceLocationStockInfo.PalletListCount

        Dim intItemNo As Integer

        If intPalletCount > 0 Then
            intListItemNo = 0
            For intItemNo = 0 To intPalletCount - 1
                Dim objListItem As ListViewItem
                objListItem = New ListViewItem
                intListItemNo = intListItemNo + 1
                With objListItem
                    ' The running number is an Integer assigned to the row text, where it becomes
                    ' a string.
                    .Text = intListItemNo
                    .SubItems.Add(m_SourceLocationStockInfo.Pallet(intItemNo).ToString)
                End With
                lvwP_Source.Items.Add(objListItem)
            Next
            lblL_SourceQtyStatus.Text = "OK"
        Else
            lblL_SourceQtyStatus.Text = "EMPTY"
        End If


        'For Item Source
        lvwI_Source.Items.Clear()
        txtI_SourcePalletNo.Text = ""
        BoldOff(btnI_SourceMoveToDestination)

        'For Serial Source
        lvwS_Source.Items.Clear()
        txtS_SourcePalletNo.Text = ""
        BoldOff(btnS_SourceMoveToDestination)

        'For Carton Source
        lvwC_Source.Items.Clear()
        txtC_SourcePalletNo.Text = ""
        BoldOff(btnC_SourceMoveToDestination)

        HideWaitCursor()

    End Sub

    ''' <summary>
    ''' Mirrors the source loader for the destination: numbered rows, pallet number in sub-item 1,
    ''' and status OK or EMPTY. It also empties the item, serial and carton destination lists and
    ''' their pallet boxes.
    ''' </summary>
    Private Sub GetDestinationLocationStockInfo()
        lblL_DestinationQtyStatus.Text = ""

        ShowWaitCursor()

        Dim intListItemNo As Integer

        ' Uses the checked m_DestinationLocation values for the query, as the source loader does.
        m_DestinationLocationStockInfo.Client = txtL_Client.Text
        m_DestinationLocationStockInfo.Warehouse = m_DestinationLocation.Warehouse
        m_DestinationLocationStockInfo.Location = m_DestinationLocation.Location

        lvwP_Destination.Items.Clear()

        Dim intPalletCount As Integer
        intPalletCount = m_DestinationLocationStockInfo.PalletListCount

        Dim intItemNo As Integer

        If intPalletCount > 0 Then
            intListItemNo = 0
            For intItemNo = 0 To intPalletCount - 1
                Dim objListItem As ListViewItem
                objListItem = New ListViewItem
                intListItemNo = intListItemNo + 1
                With objListItem
                    .Text = intListItemNo
                    .SubItems.Add(m_DestinationLocationStockInfo.Pallet(intItemNo).ToString)
                End With
                lvwP_Destination.Items.Add(objListItem)
            Next
            lblL_DestinationQtyStatus.Text = "OK"
        Else
            lblL_DestinationQtyStatus.Text = "EMPTY"
        End If

        'For Item Destination
        lvwI_Destination.Items.Clear()
        txtI_DestinationPalletNo.Text = ""

        'For Serial Destination
        lvwS_Destination.Items.Clear()
        txtS_DestinationPalletNo.Text = ""

        'For Carton Destination
        lvwC_Destination.Items.Clear()
        txtC_DestinationPalletNo.Text = ""

        HideWaitCursor()

    End Sub
    ''' <summary>
    ''' Reloads the source pallets on demand. It requires a client and a source location first. The
    ''' location is checked again only when the box text differs from the location already held.
    ''' Otherwise the held location is used directly and its stock is always refreshed.
    ''' </summary>
    Private Sub btnL_GetSourceInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_GetSourceInventory.Click
        lblL_SourceQtyStatus.Text = ""

        If txtL_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtL_Client, False)
            Exit Sub
        End If

        If txtL_SourceLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Source Location must be specified.", Me.Text)
            SetFocusTextbox(txtL_SourceLocation, False)
            Exit Sub
        End If

        ' After a check-digit match the box was rewritten to the plain form, so entering it again
        ' here does not repeat the lookup.
        If txtL_SourceLocation.Text <> m_SourceLocation.Location Then
            'Verify source Location
            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                'When checkdigit is used, user can input either with or without checkdigit.
                'So we need to check both cases.
                m_SourceLocation.Warehouse = txtL_Warehouse.Text
                m_SourceLocation.LocationWithCheckdigit = txtL_SourceLocation.Text
                If m_SourceLocation.LocationExists = False Then
                    m_SourceLocation.Warehouse = txtL_Warehouse.Text
                    m_SourceLocation.Location = txtL_SourceLocation.Text
                    If m_SourceLocation.LocationExists = False Then
                        Sound_Error()
                        ErrorMsgBox("Incorrect checkdigit or invalid source location specified.", Me.Text)
                        SetFocusTextbox(txtL_SourceLocation, False)
                        Exit Sub
                    End If
                Else
                    txtL_SourceLocation.Text = m_SourceLocation.Location
                End If
            Else
                m_SourceLocation.Warehouse = txtL_Warehouse.Text
                m_SourceLocation.Location = txtL_SourceLocation.Text
                If m_SourceLocation.LocationExists = False Then
                    Sound_Error()
                    ErrorMsgBox("Location " & txtL_SourceLocation.Text & " is invalid.", Me.Text)
                    SetFocusTextbox(txtL_SourceLocation, False)
                    Exit Sub
                End If
            End If

        End If

        GetSourceLocationStockInfo()
    End Sub

    ''' <summary>
    ''' Shows the source or destination pallet panel according to the radio buttons. The tab
    ''' background takes the visible panel's colour, so the tab shows which side is active.
    ''' </summary>
    Private Sub DisplayPalletPanels()
        If rbP_Source.Checked = True Then
            tabPallet.BackColor = pnlP_Source.BackColor
            pnlP_Source.BringToFront()
            pnlP_Destination.SendToBack()
        Else
            tabPallet.BackColor = pnlP_Destination.BackColor
            pnlP_Destination.BringToFront()
            pnlP_Source.SendToBack()
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. Each change of either one redraws the panels from the
    ''' current selection.
    ''' </summary>
    Private Sub rbP_Source_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbP_Destination.CheckedChanged, rbP_Source.CheckedChanged
        DisplayPalletPanels()
    End Sub

    ''' <summary>
    ''' Sets up the columns of all eight list views and stretches each to its panel's width. The
    ''' pallet lists sit at the top of their panels. The item, serial and carton lists start 30
    ''' units down, scaled by the device's Y factor, so with a factor of 2 they start at 60 pixels.
    ''' </summary>
    Private Sub InitListView()
        InitPalletNoListView(lvwP_Source)
        lvwP_Source.Size = New Size(pnlP_Source.Size.Width, lvwP_Source.Size.Height)
        lvwP_Source.Location = New Point(0, 0)

        InitPalletNoListView(lvwP_Destination)
        lvwP_Destination.Size = New Size(pnlP_Destination.Size.Width, lvwP_Destination.Size.Height)
        lvwP_Destination.Location = New Point(0, 0)

        InitPalletItemListView(lvwI_Source)
        lvwI_Source.Size = New Size(pnlI_Source.Size.Width, lvwI_Source.Size.Height)
        lvwI_Source.Location = New Point(0, 30 * g_DeviceInfo.YScaling)

        InitPalletItemListView(lvwI_Destination)
        lvwI_Destination.Size = New Size(pnlI_Destination.Size.Width, lvwI_Destination.Size.Height)
        lvwI_Destination.Location = New Point(0, 30 * g_DeviceInfo.YScaling)

        InitPalletSerialListView(lvwS_Source)
        lvwS_Source.Size = New Size(pnlS_Source.Size.Width, lvwS_Source.Size.Height)
        lvwS_Source.Location = New Point(0, 30 * g_DeviceInfo.YScaling)

        InitPalletSerialListView(lvwS_Destination)
        lvwS_Destination.Size = New Size(pnlS_Destination.Size.Width, lvwS_Destination.Size.Height)
        lvwS_Destination.Location = New Point(0, 30 * g_DeviceInfo.YScaling)

        InitPalletCartonListView(lvwC_Source)
        lvwC_Source.Size = New Size(pnlC_Source.Size.Width, lvwC_Source.Size.Height)
        lvwC_Source.Location = New Point(0, 30 * g_DeviceInfo.YScaling)

        InitPalletCartonListView(lvwC_Destination)
        lvwC_Destination.Size = New Size(pnlC_Destination.Size.Width, lvwC_Destination.Size.Height)
        lvwC_Destination.Location = New Point(0, 30 * g_DeviceInfo.YScaling)

    End Sub

    ''' <summary>
    ''' Moves one selected source pallet to the destination. Only the first selected index is used,
    ''' because the loop exits at once and leaves intItemNo holding that index. The same index later
    ''' copies the row and removes it.
    ''' </summary>
    Private Sub btnP_Source2Destination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP_SourceMoveToDestination.Click
        BoldOff(btnP_SourceMoveToDestination)
        If lvwP_Source.SelectedIndices.Count < 1 Then
            Sound_Error()
            ErrorMsgBox("Please select a pallet from the source location.", Me.Text)
        Else
            Dim intItemNo As Integer
            Dim strPalletNo As String
            strPalletNo = ""
            For Each intItemNo In lvwP_Source.SelectedIndices
                strPalletNo = lvwP_Source.Items(intItemNo).SubItems(1).Text.ToString
                Exit For
            Next

            ' Guards against a selected row whose pallet column is empty.
            If strPalletNo = "" Then
                Sound_Error()
                ErrorMsgBox("Please select a pallet from the source location.", Me.Text)
            Else
                Dim intResult As Integer
                ' The grade box is passed only when chkP_Grade is ticked. A result of 0 means
                ' success. Any other value leaves both lists unchanged.
                intResult = RF3_RELOCATE_RELOCATE_PALLET(strPalletNo, IIf(chkP_Grade.Checked, txtP_Grade.Text, ""))
                If intResult = 0 Then
                    Dim objListItem As ListViewItem
                    Dim intListItemNo As Integer
                    objListItem = New ListViewItem
                    ' The new row is numbered one past the destination count and inserted at the
                    ' top. For example, with 2 rows already present, the moved pallet shows as 3
                    ' in the first position.
                    intListItemNo = lvwP_Destination.Items.Count + 1
                    With objListItem
                        .Text = intListItemNo
                        .SubItems.Add(lvwP_Source.Items(intItemNo).SubItems(1).Text)
                    End With
                    lvwP_Destination.Items.Insert(0, objListItem)

                    ' Removing the source row does not renumber the rows that remain, so their
                    ' numbers can show gaps until the source list is loaded again.
                    lvwP_Source.Items.Remove(lvwP_Source.Items(intItemNo))
                End If
            End If
        End If


    End Sub

End Class
