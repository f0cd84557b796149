' Runs the item and serial scanning steps of the picking form on an RF device, driven by the Enter
' key in each text box. The operator scans a pick location, then an optional pallet, then item and
' serial pairs that are added to or removed from a list view. The location handler resolves the
' location into m_PickingLocation, and the pallet and serial handlers reuse that cached state, so
' it normally runs first; the pallet handler resolves it again if the text has changed. Each
' failed check plays an error sound or shows a message and puts focus back on the field to fix.
' Accepted pairs are counted both in the list total and per item in m_TIS_ItemNoCount.
Imports WMS_RF3_ClassLibrary

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Resolves the scanned location into m_PickingLocation and rejects it unless its status is
    ''' AVAIL. When the warehouse uses check digits, the code treats an empty Location after
    ''' assigning LocationWithCheckdigit as a check-digit mismatch.
    ''' </summary>
    Private Sub txtTIS_Location_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTIS_Location.KeyUp

        ' KeyUp fires for every key, so only Enter triggers validation and any other key is
        ' ignored.
        If e.KeyCode <> System.Windows.Forms.Keys.Enter Then
            Exit Sub
        End If

        ProcessText2(txtTIS_Location)
        ' m_Location holds the raw scan here, which may still carry a check digit; it is replaced
        ' with the bare location further down.
        m_Location = txtTIS_Location.Text

        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            m_PickingLocation.Warehouse = g_UserProfile.Warehouse
            m_PickingLocation.LocationWithCheckdigit = m_Location
            If m_PickingLocation.Location = "" Then
                Sound_Error()
                ErrorMsgBox("Incorrect checkdigit specified for Picking location.", Me.Text)
                SetFocusTextbox(txtTIS_Location, False)
                Exit Sub
            End If
        Else
            m_PickingLocation.Warehouse = g_UserProfile.Warehouse
            m_PickingLocation.Location = m_Location
        End If

        ' From here on, messages and later comparisons use the location without its check digit.
        m_Location = m_PickingLocation.Location

        'Get the work order's zone
        txtTIS_WOZoneFrom.Text = m_PickingLocation.Zone

        'Check that the work order zone is AVAIL to be picked
        'This is to prevent picking from HOLD cells
        If m_PickingLocation.AvailStatus <> "AVAIL" Then
            ' An empty AvailStatus is reported as an unknown location. Any other non-AVAIL value
            ' is named in the message.
            If m_PickingLocation.AvailStatus = "" Then
                Sound_Error()
                ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox(m_Location & " is a " & m_PickingLocation.AvailStatus & " location and cannot be used.", Me.Text)
            End If
            SetFocusTextbox(txtTIS_Location, False)
            Exit Sub
        End If

        ' The pallet is filled in only when the box is blank and the client does not require a
        ' scanned picked pallet. It is set only when the location holds exactly one pallet; with
        ' none or with two or more it stays blank.
        If txtTIS_PalletNo.Text = "" Then
            If m_ClientInfo.PickingRequirePickedPalletNoFlag = "N" Then
                Dim locinfo As New clsLocationStockInfo(m_PickingLocation.Warehouse, m_PickingLocation.Location, txtH_Client.Text)
                If locinfo.PalletListCount = 1 Then
                    ' only 1 pallet in the location so default the pallet number to that pallet no
                    txtTIS_PalletNo.Text = locinfo(0)
                End If
            End If
        End If

        ' Focus moves to the pallet box even when it was defaulted, so the pallet checks run when
        ' Enter is pressed there.
        SetFocusTextbox(txtTIS_PalletNo, False)

    End Sub

    ''' <summary>
    ''' Checks that the location is usable and that any entered pallet is in the user's warehouse
    ''' and in the resolved pick location. A blank pallet is accepted once the location passes.
    ''' </summary>
    Private Sub txtTIS_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTIS_PalletNo.KeyUp

        If e.KeyCode <> System.Windows.Forms.Keys.Enter Then
            Exit Sub
        End If

        ProcessText2(txtTIS_PalletNo)

        ' If the location text differs from the cached bare location, the location may have
        ' been changed without pressing Enter on it or scanned with a check digit, so it is
        ' resolved again here.
        If txtTIS_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location From must first be specified.", Me.Text)
            SetFocusTextbox(txtTIS_Location, False)
            Exit Sub
        ElseIf txtTIS_Location.Text <> m_PickingLocation.Location Then
            'location many have been scanned with checkdigit
            'Need to use without checkdigit
            m_Location = txtTIS_Location.Text

            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                m_PickingLocation.LocationWithCheckdigit = m_Location
                If m_PickingLocation.Location = "" Then
                    Sound_Error()
                    ErrorMsgBox("Incorrect checkdigit specified for Location.", Me.Text)
                    SetFocusTextbox(txtTIS_Location, False)
                    Exit Sub
                End If
            Else
                m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                m_PickingLocation.Location = m_Location
            End If

            m_Location = m_PickingLocation.Location
        End If

        'Check that the work order zone is AVAIL to be picked
        'This is to prevent picking from HOLD cells
        If m_PickingLocation.AvailStatus <> "AVAIL" Then
            ' The availability check is repeated because the location may have been resolved again
            ' just above.
            If m_PickingLocation.AvailStatus = "" Then
                Sound_Error()
                ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox(m_Location & " is a " & m_PickingLocation.AvailStatus & " location and cannot be used.", Me.Text)
            End If
            SetFocusTextbox(txtTIS_Location, False)
            Exit Sub
        End If

        'check that if a pallet no was entered that it is not in a different warehouse,
        'and that it is in the expected location

        m_PalletInfo.ListProcessingMode = 0
        ' The pallet's Warehouse and Location are read after these assignments, so the lookup is
        ' keyed on the header client and the entered pallet number.
        m_PalletInfo.Client = txtH_Client.Text
        m_PalletInfo.PalletNo = txtTIS_PalletNo.Text

        ' With no pallet there is nothing more to check, and focus stays where it is.
        If txtTIS_PalletNo.Text = "" Then Exit Sub

        ' On a mismatch the pallet box is cleared so the wrong pallet cannot be carried into later
        ' steps.
        If m_PalletInfo.Warehouse <> g_UserProfile.Warehouse Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtTIS_PalletNo.Text & " is currently in the " & m_PalletInfo.Warehouse & " warehouse and cannot be transacted from the " & g_UserProfile.Warehouse & " warehouse!", Me.Text)
            txtTIS_PalletNo.Text = ""
            SetFocusTextbox(txtTIS_PalletNo, False)
            Exit Sub
        End If

        'Check that the allocated pallet is in the specified pick location.
        If m_PalletInfo.Location <> m_PickingLocation.Location Then
            ' The comparison uses the bare location, so a location scanned with a check digit
            ' still matches the pallet's stored location.
            Sound_Error()
            ErrorMsgBox("Pallet " & txtTIS_PalletNo.Text & " is currently in location " & m_PalletInfo.Location & " and cannot be transacted from the " & m_PickingLocation.Location & " location!", Me.Text)
            txtTIS_PalletNo.Text = ""
            SetFocusTextbox(txtTIS_PalletNo, False)
        End If

    End Sub

    ''' <summary>
    ''' Validates the item scan. If a GS1-128 barcode supplies a serial that was not already
    ''' present, the pair goes straight to TIS_InsertSerialNo; otherwise focus moves to the serial
    ''' box.
    ''' </summary>
    Private Sub txtTIS_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTIS_ItemNo.KeyUp
        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If

        ProcessText2(txtTIS_ItemNo)

        ' A False result is reported as the scan lacking the client's item data identifier, and
        ' the text stays in place for correction.
        If Not DI_ProcessText(txtTIS_ItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag) Then
            Sound_Error()
            ErrorMsgBox("""" & txtTIS_ItemNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
            SetFocusTextbox(txtTIS_ItemNo, False)
            Exit Sub
        End If

        Dim SerialNo As String

        ' Input that is blank after data-identifier processing stops the handler without a
        ' message.
        If txtTIS_ItemNo.Text = "" Then
            Exit Sub
        End If

        ' The serial is captured before GS1 parsing so the code can tell afterwards whether the
        ' barcode itself supplied one.
        SerialNo = txtTIS_SerialNo.Text

        ' One GS1-128 barcode can carry both item and serial, so both boxes are updated from a
        ' single parse.
        If clsGS1_128.ProcessingEnabled Then
            clsGS1_128.Parse(txtTIS_ItemNo.Text)
            clsGS1_128.UpdateItemNoTextBox(txtTIS_ItemNo)
            clsGS1_128.UpdateSerialNoTextBox(txtTIS_SerialNo)

        End If
        If m_ClientInfo.DataIdentifier.ProcessingEnabled Then
        End If

        ' This is true only when the serial box was empty before parsing and is filled afterwards.
        If SerialNo = "" And txtTIS_SerialNo.Text <> "" Then
            TIS_InsertSerialNo()
            Exit Sub
        End If
        SetFocusTextbox(txtTIS_SerialNo, False)

    End Sub

    Private Sub TIS_InsertSerialNo()
    End Sub

    ''' <summary>
    ''' Validates a serial scan against the current item. In pick mode it checks for duplicates and
    ''' serial rules, then adds the pair to the top of the list. In removal mode it deletes the
    ''' matching pair. Both paths update the totals.
    ''' </summary>
    Private Sub txtTIS_SerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTIS_SerialNo.KeyUp

        Dim SerialNo As String
        Dim ItemNo As String
        Dim MsgText As String
        Dim PromptText As String
        Dim ErrorMsg As String
        Dim lvi As ListViewItem

        Dim Found As Boolean = False
        Dim Idx As Integer

        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If

        ProcessText2(txtTIS_SerialNo)

        ' Blank serial input stops silently. A serial entered with no item sends the operator back
        ' to the item box first.
        If Not DI_ProcessText(txtTIS_SerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) Then
            Sound_Error()
            ErrorMsgBox("""" & txtTIS_SerialNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_SerialNo & """!", Me.Text)
            SetFocusTextbox(txtTIS_SerialNo, False)
            Exit Sub
        ElseIf txtTIS_SerialNo.Text = "" Then
            Exit Sub
        ElseIf txtTIS_ItemNo.Text = "" Then
            SetFocusTextbox(txtTIS_ItemNo, False)
            Exit Sub
        End If

        'store the original item no
        ItemNo = txtTIS_ItemNo.Text

        'process GS1 e.g. length and check digit 
        If clsGS1_128.ProcessingEnabled Then
            ' A serial barcode may also encode an item; the item box is rewritten only when the
            ' parsed item differs from what was typed.
            clsGS1_128.Parse(txtTIS_SerialNo.Text)
            clsGS1_128.UpdateSerialNoTextBox(txtTIS_SerialNo)

            'If the parse part changes the ItemNo, then update the item no text box
            If ItemNo <> clsGS1_128.ItemNo Then
                clsGS1_128.UpdateItemNoTextBox(txtTIS_ItemNo)
            End If
        End If

        ' The serial is read after the GS1 update so the parsed value is what gets checked and
        ' stored.
        SerialNo = txtTIS_SerialNo.Text

        ' Index 0 means pick (add) and any other index means removal; the action-mode handler
        ' keeps the index at 0 or 1.
        If cboTIS_ActionMode.SelectedIndex = 0 Then
            'Picking - Add Items into List

            If m_ProductInfo.ItemNo <> txtTIS_ItemNo.Text Then
                ' The product record is reloaded only when the item changes. The client is set
                ' first so the lookup uses the header client.
                If m_ProductInfo.Client <> txtH_Client.Text Then m_ProductInfo.Client = txtH_Client.Text
                m_ProductInfo.ItemNo = txtTIS_ItemNo.Text
                'check the item no is not disabled.

                If m_ProductInfo.RecordExists = False Then
                    ' A code that is not a product number is tried as a SKU. If found, the SKU is
                    ' swapped for the system item number in both the box and m_ProductInfo. For
                    ' example, a scanned SKU is replaced by its stock code before the duplicate
                    ' check.
                    m_SkuInfo.Client = txtH_Client.Text
                    m_SkuInfo.SkuNo = txtTIS_ItemNo.Text
                    If Not m_SkuInfo.RecordExists Then

                        Sound_Error()
                        ErrorMsgBox("No such Item No " & txtTIS_ItemNo.Text & " has been defined for client " & txtH_Client.Text & ".", Me.Text)
                        SetFocusTextbox(txtTIS_ItemNo, False)
                        Exit Sub

                    Else
                        'Yes - use the system stockcode
                        txtTIS_ItemNo.Text = m_SkuInfo.ItemNo
                        m_ProductInfo.ItemNo = m_SkuInfo.ItemNo

                    End If
                Else

                    'its defined as a stockcode - so ensure skuinfo is clear...
                    m_SkuInfo.SkuNo = ""
                End If
            End If

            Idx = -1
            ' Rows are matched on item & "~" & serial, for example "ABC~123". The match is
            ' selected and scrolled into view, and the duplicate is then rejected.
            For Each lvi In lvwTIS_Listview.Items
                Idx = Idx + 1
                If lvi.Text & "~" & lvi.SubItems(1).Text = txtTIS_ItemNo.Text & "~" & SerialNo Then

                    lvwTIS_Listview.Items(Idx).Selected = True
                    lvwTIS_Listview.EnsureVisible(Idx)

                    Found = True

                    Exit For
                End If
            Next
            If Found Then
                'Serial + item No is the same as the one already in the list
                ErrorMsg = "Item/Serial (" & txtTIS_ItemNo.Text & " / " & SerialNo & ") has already been added to the current list."
                ErrorMsgBox(ErrorMsg, Me.Text)
                txtTIS_SerialNo.Text = ""
                SetFocusTextbox(txtTIS_SerialNo, False)
                Exit Sub
            End If

            ' Serial lookups below use client, item and serial together, so the same serial number
            ' under another item is a separate record.
            m_SerialInfo.Client = txtH_Client.Text
            m_SerialInfo.ItemNo = txtTIS_ItemNo.Text
            m_SerialInfo.SerialNo = SerialNo

            MsgText = ""

            ' Flag "T" requires the serial to exist, be checked in, not be picked or despatched,
            ' and sit in the pick location. Flags "R" and "O" only ask for confirmation when an
            ' existing serial already has a sales order, and accept unknown serials. Any other
            ' flag skips serial checks.
            Select Case m_ProductInfo.SerialNoFlag

                Case "T"
                    'Check that the serial No is defined and it is in the pick location...
                    If m_SerialInfo.SerialExists = False Then
                        MsgText = "Serial " & SerialNo & " does not exist for product " & txtTIS_ItemNo.Text & ". "

                    Else

                        ' Statuses not listed here leave MsgText empty and fall through to the
                        ' location check.
                        Select Case m_SerialInfo.SerialStatus
                            Case clsSerialInfo.SerialStatusEnum.BeforeCheckIn, clsSerialInfo.SerialStatusEnum.CheckingIn
                                MsgText = "Serial " & SerialNo & " has not been checked in (received), and cannot be picked."

                            Case clsSerialInfo.SerialStatusEnum.Picked, clsSerialInfo.SerialStatusEnum.Despatched
                                MsgText = "Serial " & SerialNo & " has already been picked."

                        End Select

                        If MsgText = "" Then
                            ' This compares against the bare location resolved by the location or
                            ' pallet handler, so a stale m_PickingLocation would give a wrong
                            ' result.
                            If m_SerialInfo.Location <> m_PickingLocation.Location Then
                                MsgText = "Serial " & SerialNo & " is in location " & m_SerialInfo.Location & " and not in the specified pick location " & m_PickingLocation.Location & "!"
                            Else
                                ' Then it is OK to pick the serial so long as its from the specified pick location

                            End If
                        End If

                    End If
                Case "R", "O"
                    If m_SerialInfo.SerialExists Then
                        If m_SerialInfo.SONo <> "" Then


                            PromptText = "Serial " & SerialNo & " for product " & txtTIS_ItemNo.Text & " has been picked previously for sales order " & m_SerialInfo.SONo & " on " & m_SerialInfo.PickedDate.ToString & "." & vbNewLine & vbNewLine & _
                                "Do you still want to pick serial " & SerialNo & " for this order?"
                            Sound_Error() 'give the error sound but no alert message
                            ' Any answer other than Yes clears the serial and leaves the list
                            ' unchanged. Yes falls through to add the pair.
                            If YesNoMsgBox(PromptText, "Re-Pick Serial?", 1) <> MsgBoxResult.Yes Then
                                txtTIS_SerialNo.Text = ""
                                SetFocusTextbox(txtTIS_SerialNo, False)
                                Exit Sub
                            End If
                        End If
                    End If

            End Select

            ' Only the "T" checks set MsgText. Any message here blocks the add and clears the
            ' serial for a rescan.
            If MsgText <> "" Then
                ErrorMsgBox(MsgText, Me.Text)
                MsgText = ""
                txtTIS_SerialNo.Text = ""
                SetFocusTextbox(txtTIS_SerialNo, False)
                Exit Sub
            End If


            lvi = New ListViewItem
            With lvi
                .Text = txtTIS_ItemNo.Text
                .SubItems.Add(SerialNo)

            End With

            lvwTIS_Listview.Items.Insert(0, lvi) ' Must insert at begining. If not, when both checkboxes are used, it causes an exception
            ' The new row is always at index 0, so selecting and scrolling to 0 shows the item
            ' just scanned.
            lvwTIS_Listview.Items(0).Selected = True
            lvwTIS_Listview.EnsureVisible(0)

            ' The total is the row count across all items, not a per-item figure.
            txtTIS_ScanQtyTotal.Text = lvwTIS_Listview.Items.Count.ToString


            ' The per-item counter starts at 0 on first sight, so two serials of item ABC leave
            ' ABC at 2.
            If Not m_TIS_ItemNoCount.ContainsKey(txtTIS_ItemNo.Text) Then
                m_TIS_ItemNoCount(txtTIS_ItemNo.Text) = 0
            End If
            m_TIS_ItemNoCount(txtTIS_ItemNo.Text) = m_TIS_ItemNoCount(txtTIS_ItemNo.Text) + 1

        Else

            'Removal Mode - scan items to take out of the list...

            Idx = -1
            ' Idx tracks the row position during For Each. RemoveAt is followed at once by Exit
            ' For, so enumeration never continues over the changed collection. Only the first
            ' matching row is removed, and its per-item counter drops by 1.
            For Each lvi In lvwTIS_Listview.Items
                Idx = Idx + 1
                If lvi.Text & "~" & lvi.SubItems(1).Text = txtTIS_ItemNo.Text & "~" & SerialNo Then
                    lvwTIS_Listview.Items(Idx).Selected = True
                    lvwTIS_Listview.EnsureVisible(Idx)
                    lvwTIS_Listview.Items.RemoveAt(Idx)
                    txtTIS_ScanQtyTotal.Text = lvwTIS_Listview.Items.Count.ToString
                    Found = True
                    m_TIS_ItemNoCount(txtTIS_ItemNo.Text) = m_TIS_ItemNoCount(txtTIS_ItemNo.Text) - 1
                    Exit For
                End If
            Next

            ' Item and serial are still cleared below after this message, so the operator starts
            ' the next pair from the item box.
            If Not Found Then
                'error - not in the list
                Sound_Error()
                ErrorMsgBox("Item/Serial (" & txtTIS_ItemNo.Text & " / " & SerialNo & ") has not been added to the list." & vbNewLine & vbNewLine & "Nothing to remove.", Me.Text)
            End If

        End If

        ' Both boxes are cleared and focus returns to the item so the next pair can be scanned.
        txtTIS_ItemNo.Text = ""
        txtTIS_SerialNo.Text = ""
        SetFocusTextbox(txtTIS_ItemNo, False)

    End Sub
    Private Sub txtU_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtU_CartonNo.KeyUp
        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If
        ' The carton box is only normalised by ProcessText2; nothing else happens on Enter.
        ProcessText2(txtU_CartonNo)
    End Sub

    ''' <summary>
    ''' Index 1 marks removal mode in red. Any other index is forced back to 0, which raises this
    ''' event again and shows the blue pick colours. Focus then returns to the item box.
    ''' </summary>
    Private Sub cboTIS_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTIS_ActionMode.SelectedIndexChanged
        Select Case cboTIS_ActionMode.SelectedIndex
            Case 1
                cboTIS_ActionMode.BackColor = Color.Red
                Panel_TIS.BackColor = Color.FromArgb(255, 192, 192)
            Case Else
                If cboTIS_ActionMode.SelectedIndex <> 0 Then cboTIS_ActionMode.SelectedIndex = 0
                cboTIS_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
                Panel_TIS.BackColor = Color.FromArgb(192, 192, 255)
        End Select
        SetFocusTextbox(txtTIS_ItemNo, False)
    End Sub

    ''' <summary>
    ''' Flips the description mode between 0 and 1 and redraws the description box.
    ''' </summary>
    Private Sub btnD_DescriptionToggle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD_DescriptionToggle.Click
        If m_D_ItemDescription_Mode = 0 Then
            m_D_ItemDescription_Mode = 1
        Else
            m_D_ItemDescription_Mode = 0
        End If
        Refresh_D_ItemDescription()
    End Sub

    ''' <summary>
    ''' Mode 0 shows the description text in black with a red "..." button. Mode 1 shows the
    ''' attributes text in red with a black "D" button.
    ''' </summary>
    Private Sub Refresh_D_ItemDescription()
        If m_D_ItemDescription_Mode = 0 Then
            btnD_DescriptionToggle.Text = "..."
            btnD_DescriptionToggle.ForeColor = Color.Red
            txtD_ItemDescription.Text = m_D_ItemDescriptionText
            txtD_ItemDescription.ForeColor = Color.Black

        Else
            btnD_DescriptionToggle.Text = "D"
            btnD_DescriptionToggle.ForeColor = Color.Black
            txtD_ItemDescription.Text = m_D_ItemAttributesText
            txtD_ItemDescription.ForeColor = Color.Red

        End If


    End Sub

    ''' <summary>
    ''' The view-pallet button turns red whenever a pallet number is shown, as a cue that it can be
    ''' viewed.
    ''' </summary>
    Private Sub cboTQ_PackPalletNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTQ_PackPalletNo.SelectedIndexChanged

        If cboTQ_PackPalletNo.Text <> "" Then
            btnTQ_ViewPallet.ForeColor = System.Drawing.Color.Red
        Else
            btnTQ_ViewPallet.ForeColor = System.Drawing.Color.Black

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the display-mode choices only when the pick type has changed. The Tag records which
    ''' type ("SO" or "WO") the list was built for. Sales orders get three entries and keep the
    ''' earlier selection; for example, going from WO at index 0 to SO keeps index 0. Work orders
    ''' get only "Open Items" at index 0.
    ''' </summary>
    Private Sub Refresh_cboD_ItemDisplayMode()

        ' Evaluate which mode is being displayed. Option for management

        Dim Ind As Integer
        Dim PickMode As Integer = -1

        ' On the first call the Tag is still empty, so PickMode stays -1 and the sales-order
        ' branch defaults it to 0.
        If cboD_ItemDisplayMode.Tag <> "" Then

            PickMode = cboD_ItemDisplayMode.SelectedIndex

            ' If the Tag already matches the checked pick type, the existing entries and selection
            ' are left untouched.
            If rbH_PickBySO.Checked And cboD_ItemDisplayMode.Tag = "SO" Then

                Exit Sub
            ElseIf rbH_PickByWO.Checked And cboD_ItemDisplayMode.Tag = "WO" Then

                Exit Sub
            End If

        End If

        With cboD_ItemDisplayMode
            .Items.Clear()
            .Items.Add(ML_Text("Open Items"))

            If rbH_PickBySO.Checked Then
                .Items.Add(ML_Text("Picked Items"))
                .Items.Add(ML_Text("All Items"))
                .Tag = "SO"
                If PickMode < 0 Then PickMode = 0
                Ind = PickMode

            Else
                'Work Order
                .Tag = "WO"
                Ind = 0

            End If

        End With

        cboD_ItemDisplayMode.SelectedIndex = Ind

    End Sub

    Private Sub txtTSK_Location_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTSK_Location.TextChanged

    End Sub

    Private Sub txtTSK_PalletNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTSK_PalletNo.TextChanged

    End Sub

    Private Sub txtTS_SerialNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTS_SerialNo.TextChanged

    End Sub

End Class
