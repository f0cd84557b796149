' Handles three pages of a relocation form. The SKU page builds a list of scanned SKUs with case
' and quantity totals. The serial page builds a list of serial numbers, each checked against the
' source pallet and location. The pallet page relocates the selected pallet rows straight to the
' mobile location. A scan passes through text clean-up, data identifier, check digit and GS1-128
' steps before it changes a list; the SKU page checks the digit before the GS1-128 parse, and the
' serial page does the reverse. Each page's mode combo treats index 0 as adding and 1 as removing,
' and the handlers share the m_ClientInfo, m_SkuInfo, m_SerialInfo and m_MobileLocation state.
Imports System.Text

Partial Public Class frmRelocate2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Module Level Declarations"

#Region "Tab Controls Vars"


#End Region

#End Region '/ Module Level Declarations

#Region "------ PAGE 4: Add SKU ------ "
    ''' <summary>
    ''' Runs only when Enter is pressed. Each accepted scan ends with the textbox cleared and
    ''' focused for the next scan; error paths clear it as well, except the data identifier failure,
    ''' which leaves the text in place.
    ''' </summary>
    Private Sub txtASK_SKUNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtASK_SKUNo.KeyUp

        Dim intDI_ItemSKU As Integer = 0

        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessText2(txtASK_SKUNo)

        ' Captured before data identifier processing, so the error message below quotes the text
        ' as scanned rather than as rewritten.
        Dim tSku As String = CStr(txtASK_SKUNo.Text)


        '------------------------------------------------
        ' Data Identifiers: Check data identifier
        '------------------------------------------------
        intDI_ItemSKU = DI_ProcessSKUText(txtASK_SKUNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)

        '-1 = wrong data identifier. Item No DI must be supplied.  -2 = error table missing
        If intDI_ItemSKU < 0 Then
            Sound_Error() : ErrorMsgBox("""" & tSku & """ does not contain a valid SKU number!", Me.Text)
            SetFocusTextbox(txtASK_SKUNo, False)
            Exit Sub
        End If

        ' Re-read because data identifier processing can change the textbox. An empty result ends
        ' the scan without a message.
        tSku = txtASK_SKUNo.Text
        If tSku = "" Then Exit Sub

        ' Barcode CheckDigit Verification.  Globally controlled by WMS_CUSTOMISATION table
        If m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T" Then

            tSku = txtASK_SKUNo.Text
            If clsCheckdigit.VerifyCheckdigit(tSku, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False)) = False Then
                Sound_Error() : ErrorMsgBox(txtASK_SKUNo.Text & " Checkdigit Error!", Me.Text)
                txtASK_SKUNo.Text = ""
                SetFocusTextbox(txtASK_SKUNo, False)
                Exit Sub
            End If

            ' If a checkdigit was found for transaction, update screen to reflect it
            If tSku <> txtASK_SKUNo.Text Then
                txtASK_SKUNo.Text = tSku
            End If
        End If

        '------------------------------------------------
        ' GS1 128 Processing
        '------------------------------------------------
        If clsGS1_128.ProcessingEnabled Then

            ' Parse works on the current textbox text, then UpdateItemNoTextBox writes the item
            ' number back into the box. tSku is re-read after this, and an empty result stops the
            ' scan.
            clsGS1_128.Parse(txtASK_SKUNo.Text)

            clsGS1_128.UpdateItemNoTextBox(txtASK_SKUNo)

            tSku = txtASK_SKUNo.Text
            If tSku = "" Then Exit Sub

        End If

        '================================================================================
        '### ADD LIST OF SKU TO BE SCANNED TO THE BELOW LISTVIEW 
        '================================================================================
        Dim ListItem As ListViewItem
        Dim SkuExistsInList As Boolean = False
        Dim intSelectedIndex As Integer
        Dim intQtyCases As Integer
        Dim dblLUOMQty As Double
        Dim dblQty As Double

        '=================================================================================================================
        ' ADD LIST OF SKU FUNCTIONALITY
        '=================================================================================================================
        If cboASK_ActionMode.SelectedIndex = 0 Then 'IF PLUS ITEM MODE....

            intSelectedIndex = -1

            'If SKU exists in the list, just increment its qty
            For Each ListItem In lvwASK_Listview.Items
                'Loops through the listview to see if the SKU is already there 
                intSelectedIndex += 1
                ' Matches on the exact SKU text. A repeat scan adds one case and one case's worth
                ' of quantity. For example, cases 2 and quantity 24 with LUOM 12 become cases 3
                ' and quantity 36.
                If ListItem.SubItems(1).Text = tSku Then
                    intQtyCases = CInt2(ListItem.SubItems(2).Text)
                    dblLUOMQty = CDbl2(ListItem.SubItems(9).Text)
                    dblQty = CDbl2(ListItem.SubItems(3).Text)

                    intQtyCases = intQtyCases + 1 'case * 1 (one by one)
                    dblQty = dblQty + dblLUOMQty


                    ListItem.SubItems(2).Text = CStr(intQtyCases)
                    ListItem.SubItems(3).Text = CStr(dblQty)
                    ListItem.Selected = True
                    lvwASK_Listview.EnsureVisible(intSelectedIndex)
                    SkuExistsInList = True
                    Exit For
                End If
            Next

            'SKU has not been selected
            If SkuExistsInList = False Then

                Dim bSkuExists As Boolean = False
                Dim intIndex As Integer = -1 'assign item to the listview
                Dim sError As String = ""

                Dim RegItems As System.Windows.Forms.ListViewItem
                RegItems = New System.Windows.Forms.ListViewItem()

                '------------------------------------------------------
                'Verify if the SKU exists and belongs to the client
                '------------------------------------------------------
                m_SkuInfo.Client = txtASK_Client.Text
                ' ItemStatus is read after Client and SkuNo are assigned. An empty status is
                ' reported as an undefined SKU, and any status other than ACTIVE is reported with
                ' the item number.
                m_SkuInfo.SkuNo = tSku

                If m_SkuInfo.ItemStatus <> "ACTIVE" Then

                    If m_SkuInfo.ItemStatus = "" Then
                        sError = tSku & " is not a defined SKU/Barcode No for client '" & txtASK_Client.Text & "'."
                    Else
                        sError = tSku & " is an SKU number for the " & m_SkuInfo.ItemNo & " item which is currently in " & m_SkuInfo.ItemStatus & " status. Only items with ACTIVE status can be transacted."
                    End If

                Else

                    'Item must not have SERIAL NO enabled.
                    If InStr("YT", m_SkuInfo.SerialNoFlag) > 0 Then
                        ' An item whose SerialNoFlag is found in "YT" is rejected, since this page
                        ' counts by SKU and carries no serial numbers.
                        sError = SKU_Text(tSku, m_SkuInfo.ItemNo) & " is a product requiring Serial Numbers to be supplied, and thus cannot be transacted by SKU."
                    Else
                        bSkuExists = True
                    End If

                End If


                If bSkuExists = False Then
                    Sound_Error() : ErrorMsgBox(sError, Me.Text)
                    txtASK_SKUNo.Text = "" : SetFocusTextbox(txtASK_SKUNo, False)
                    Exit Sub
                End If

                '------------------------------------------------------------------------------
                ' Once the SKU is confirmed, check the pallet for the sku...
                ' Should only plus the "L" number of records for each sku entry provided
                ' Useful also in resolving "Exists elsewhere on file" error when ref nos are same.
                '------------------------------------------------------------------------------

                Dim arrL As ArrayList = SP_RF3_PICK_FIND_RECNUM_MATCHING_SKU(txtASK_Client.Text, txtASK_SourcePalletNo.Text, txtASK_SKUNo.Text)

                If arrL.Count = 0 Then
                    Sound_Error() : ErrorMsgBox("There is no inventory for SKU " & txtASK_SKUNo.Text & " on pallet " & txtASK_SourcePalletNo.Text & ".", Me.Text)
                    txtASK_SKUNo.Text = "" : SetFocusTextbox(txtASK_SKUNo, False)
                    Exit Sub
                End If


                'Finally Add The Selections to list
                With RegItems
                    ' Row layout matches the columns read above. The case count starts at 1.
                    ' Column 3 and column 9 both start at LUOMQty: column 3 is the running total,
                    ' and column 9 stays as the per-case step.
                    .Text = CStr(lvwASK_Listview.Items.Count + 1)
                    .SubItems.Add(tSku)
                    .SubItems.Add(CStr(1))
                    .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                    .SubItems.Add(m_SkuInfo.ItemNo)
                    .SubItems.Add(m_SkuInfo.ItemSize) 'customer req  
                    .SubItems.Add(m_SkuInfo.ItemColor) 'customer req
                    .SubItems.Add(m_SkuInfo.ItemClass)
                    .SubItems.Add(m_SkuInfo.ItemDescription)
                    .SubItems.Add(CStr(m_SkuInfo.LUOMQty))
                End With
                lvwASK_Listview.Items.Add(RegItems)

                lvwASK_Listview.Items(lvwASK_Listview.Items.Count - 1).Selected = True
                lvwASK_Listview.EnsureVisible(lvwASK_Listview.Items.Count - 1)
                ' Posting becomes possible once at least one row has been added.
                btnASK_PostSKUList.Enabled = True

            End If

        Else

            'IF MINUS ITEM MODE....
            'Decrement it if it exists in the list.
            intSelectedIndex = -1
            ' Remove mode does not look the SKU up again; it only matches rows already in the
            ' list.
            For Each ListItem In lvwASK_Listview.Items
                'Loops through the listview to see if the SKU is already there 
                intSelectedIndex += 1
                If ListItem.SubItems(1).Text = tSku Then
                    intQtyCases = CInt2(ListItem.SubItems(2).Text)
                    dblLUOMQty = CDbl2(ListItem.SubItems(9).Text)
                    dblQty = CDbl2(ListItem.SubItems(3).Text)

                    ' The count never goes below zero. A row at zero stays in the list, and its
                    ' numbering is unchanged. For example, cases 1 and quantity 12 with LUOM 12
                    ' become 0 and 0.
                    If intQtyCases > 0 Then ' can only reduce by one case
                        ListItem.SubItems(2).Text = CStr(intQtyCases - 1)
                        ListItem.SubItems(3).Text = CStr(dblQty - dblLUOMQty)
                    End If

                    ListItem.Selected = True
                    lvwASK_Listview.EnsureVisible(intSelectedIndex)
                    SkuExistsInList = True
                    Exit For
                End If
            Next

            'SKU is NOT in the list
            If SkuExistsInList = False Then
                ' The scan is not in the list, so nothing changes. The textbox is still cleared by
                ' the reset below.
                Sound_Error() : ErrorMsgBox("SKU """ & txtASK_SKUNo.Text & """ has not been added to the list." & vbCrLf & vbCrLf & "Nothing to remove.", Me.Text)
            End If

        End If

        'Reset
        txtASK_SKUNo.Text = "" : SetFocusTextbox(txtASK_SKUNo, False)

    End Sub
    Private Sub cboASK_ActionMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboASK_ActionMode.SelectedIndexChanged
        ' Index 1 is remove mode and shows red. Any other index, including -1 when nothing is
        ' selected, is forced to 0 (add).
        Select Case cboASK_ActionMode.SelectedIndex
            Case 1
                cboASK_ActionMode.BackColor = Color.Red
            Case Else
                ' Setting SelectedIndex to 0 raises this event again, which lands in Case Else
                ' with index 0 and makes no further change.
                If cboASK_ActionMode.SelectedIndex <> 0 Then cboASK_ActionMode.SelectedIndex = 0
                cboASK_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
        End Select
        SetFocusTextbox(txtASK_SKUNo, False)
    End Sub
    Private Sub btnASK_PostSKUList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnASK_PostSKUList.Click
        ' Posting the SKU list is done entirely by AddSKUListToMobileLocation.
        AddSKUListToMobileLocation()
    End Sub
#End Region '------ PAGE 4: Add SKU ------ 

#Region "------ PAGE 5: Add Serial ------ "
    Private Sub cboAS_ActionMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAS_ActionMode.SelectedIndexChanged

        ' Same mode rules as the SKU page combo: 1 is remove (red), and anything else is forced
        ' back to 0 (add).
        Select Case cboAS_ActionMode.SelectedIndex
            Case 1
                cboAS_ActionMode.BackColor = Color.Red
            Case Else
                If cboAS_ActionMode.SelectedIndex <> 0 Then
                    cboAS_ActionMode.SelectedIndex = 0
                End If
                cboAS_ActionMode.BackColor = Color.FromArgb(128, 128, 255)
        End Select

        SetFocusTextbox(txtAS_SerialNo, False)

    End Sub
    ''' <summary>
    ''' Enter only, then text clean-up, data identifier, GS1-128, check digit, then add or remove;
    ''' the GS1-128 parse comes first so the check digit is tested on the serial, not the raw scan.
    ''' </summary>
    Private Sub txtAS_SerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAS_SerialNo.KeyUp

        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim i As Integer

        ' Unlike the SKU page, a data identifier failure here leaves the text in the box instead
        ' of clearing it.
        ProcessText2(txtAS_SerialNo)

        'Perform Data Identifier Processing.  Ensures txtSerialNo is prefixed with DI
        If DI_ProcessText(txtAS_SerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) = False Then
            Sound_Error()
            ErrorMsgBox("""" & txtAS_SerialNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_SerialNo & """!", Me.Text) : SetFocusTextbox(txtAS_SerialNo, False)
            Exit Sub
        End If

        Dim tSerialNo As String = CStr(txtAS_SerialNo.Text)
        If tSerialNo = "" Then Exit Sub

        '------------------------------------------------
        ' GS1 128 Processing
        '------------------------------------------------
        If clsGS1_128.ProcessingEnabled Then

            clsGS1_128.Parse(txtAS_SerialNo.Text)

            clsGS1_128.UpdateSerialNoTextBox(txtAS_SerialNo)

            tSerialNo = txtAS_SerialNo.Text
            If tSerialNo = "" Then Exit Sub

        End If

        ' Barcode CheckDigit Verification.  Globally controlled by WMS_CUSTOMISATION table
        If m_ClientInfo.SerialCheckdigitFlag = "Y" Or m_ClientInfo.SerialCheckdigitFlag = "T" Then

            If clsCheckdigit.VerifyCheckdigit(tSerialNo, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.SerialCheckdigitFlag = "T", True, False)) = False Then
                Sound_Error() : ErrorMsgBox(txtAS_SerialNo.Text & " Checkdigit Error!", Me.Text)
                txtAS_SerialNo.Text = ""
                SetFocusTextbox(txtAS_SerialNo, False)
                Exit Sub
            End If

            ' If a checkdigit was found for transaction, update screen to reflect it
            If tSerialNo <> txtAS_SerialNo.Text Then
                txtAS_SerialNo.Text = tSerialNo
            End If
        End If

        '=================================================================================================================
        ' ADD SERIAL FUNCTIONALITY
        '=================================================================================================================
        If cboAS_ActionMode.SelectedIndex = 0 Then 'IF PLUS ITEM MODE....

            ' Serial list columns: 1 serial number, 2 item number. A serial may appear only once
            ' in the list.
            Dim SerialExistsInList As Boolean
            Dim ListViewItem As ListViewItem
            Dim i_LoopIndex_of_ListItem As Integer = -1 'assign item to the listview

            SerialExistsInList = False

            'If Serial exists in the list, show it on screen
            For Each ListViewItem In lvwAS_ListView.Items
                'Loops through the listview to see if the SKU is already there 
                i_LoopIndex_of_ListItem = i_LoopIndex_of_ListItem + 1
                If ListViewItem.SubItems(1).Text = tSerialNo Then
                    lvwAS_ListView.Items(i_LoopIndex_of_ListItem).Selected = True
                    lvwAS_ListView.EnsureVisible(i_LoopIndex_of_ListItem)
                    SerialExistsInList = True
                    Exit For
                End If
            Next

            'Add the new serial number to the list
            If SerialExistsInList Then
                Sound_Error() : ErrorMsgBox("Serial " & tSerialNo & " has already been added to the current list.", Me.Text)
                txtAS_SerialNo.Text = "" : SetFocusTextbox(txtAS_SerialNo, False)
                Exit Sub
            Else
                '------------------------------------------------------------------------
                'Verify Serial Existing Status
                'Pallet must be in current WAREHOUSE WAI
                'Serial must be in current pallet
                '------------------------------------------------------------------------
                m_SerialInfo.Client = txtAS_Client.Text
                ' m_SerialInfo is read after Client, PalletNoInput and SerialNo are set.
                ' PalletNoInput may be empty when no source pallet is given, and the error text
                ' changes accordingly.
                m_SerialInfo.PalletNoInput = txtAS_SourcePalletNo.Text
                m_SerialInfo.SerialNo = tSerialNo

                Dim sError As String = ""

                If m_SerialInfo.SerialExists = False Then

                    If m_SerialInfo.PalletNoInput <> "" Then
                        sError = "Serial " & tSerialNo & " does not exist on pallet " & m_SerialInfo.PalletNoInput & "."
                    Else
                        sError = "Serial " & tSerialNo & " does not exist!"
                    End If

                Else
                    'SERIAL NO EXISTS

                    'check the occurences
                    If m_SerialInfo.Occurrences > 1 Then
                        If m_SerialInfo.PalletNoInput = "" Then
                            sError = "As serial " & tSerialNo & " is associated with " & m_SerialInfo.Occurrences.ToString() & " different items, the Pallet number must be explicitly specified."
                        ElseIf m_SerialInfo.PalletNoInput <> m_SerialInfo.PalletNo Then
                            sError = "Serial " & tSerialNo & " is associated with " & m_SerialInfo.Occurrences.ToString() & " different items. Please double check the Pallet number specified."
                        End If
                        If sError <> "" Then GoTo SkipSerial
                    End If

                    'Check if serial has been despatched
                    If m_SerialInfo.PalletNoDespatch <> "" Then
                        sError = "Serial " & tSerialNo & " has been despatched and is no longer in the warehouse!"
                        GoTo SkipSerial
                    ElseIf m_SerialInfo.Location = "" Then
                        sError = "Serial " & tSerialNo & " has not been checked in and is not in the warehouse!"
                        GoTo SkipSerial
                    ElseIf m_SerialInfo.Location <> m_SourceLocation.Location Then
                        sError = "Serial " & tSerialNo & " is in location " & m_SerialInfo.Location & " and not in the specified source location " & m_SourceLocation.Location & "!"
                        GoTo SkipSerial
                    End If
                End If

' Every validation failure jumps here; an empty sError means the serial passed.
SkipSerial:
                'Serial Does NOT exists
                If sError <> "" Then
                    Sound_Error() : ErrorMsgBox(sError, Me.Text)
                    txtAS_SerialNo.Text = "" : SetFocusTextbox(txtAS_SerialNo, False)
                    Exit Sub
                End If

                ' Add itme to the listview
                Dim RegItems_SerialNo As System.Windows.Forms.ListViewItem
                RegItems_SerialNo = New System.Windows.Forms.ListViewItem
                With RegItems_SerialNo
                    ' The row number is the position it will take (count + 1); remove mode keeps
                    ' these numbers sequential.
                    .Text = CStr(lvwAS_ListView.Items.Count + 1)
                    .SubItems.Add(tSerialNo)
                    .SubItems.Add(m_SerialInfo.ItemNo)
                End With
                lvwAS_ListView.Items.Add(RegItems_SerialNo)
                lvwAS_ListView.Items(lvwAS_ListView.Items.Count - 1).Selected = True
                lvwAS_ListView.EnsureVisible(lvwAS_ListView.Items.Count - 1)

                btnAS_PostSerials.Enabled = True
            End If

        Else

            'Remove Serial
            'IF MINUS ITEM MODE....
            'Decrement it if it exists in the list.

            Dim SerialExistsInList As Boolean
            Dim ListActiveSerial As ListViewItem
            Dim i_LoopIndex_of_ListItem As Integer = -1

            SerialExistsInList = False
            ' Remove mode deletes the matching row outright rather than decrementing it. The loop
            ' exits right after RemoveAt, so it does not continue over the shortened collection.
            For Each ListActiveSerial In lvwAS_ListView.Items
                'Loops through the listview to see if the SKU is already there 
                i_LoopIndex_of_ListItem = i_LoopIndex_of_ListItem + 1
                If ListActiveSerial.SubItems(1).Text = tSerialNo Then
                    lvwAS_ListView.Items(i_LoopIndex_of_ListItem).Selected = True
                    lvwAS_ListView.EnsureVisible(i_LoopIndex_of_ListItem)
                    lvwAS_ListView.Items.RemoveAt(i_LoopIndex_of_ListItem)
                    SerialExistsInList = True
                    Exit For
                End If
            Next

            'SKU is NOT in the list
            If SerialExistsInList = False Then
                Sound_Error() : ErrorMsgBox("Serial " & tSerialNo & " has not been added to the list." & vbCrLf & vbCrLf & "Nothing to remove.", Me.Text)
            Else
                'fix up the numbering
                i = 0
                For Each ListActiveSerial In lvwAS_ListView.Items
                    i += 1
                    If Val(ListActiveSerial.Text) <> i Then
                        ListActiveSerial.Text = i.ToString()
                    End If
                Next
            End If

        End If

        'Reset
        txtAS_SerialNo.Text = ""
        SetFocusTextbox(txtAS_SerialNo, False)

    End Sub

#End Region '------ PAGE 5: Add Serial ------

#Region "------ PAGE 6 : Add Pallet & Selected Items ------ "
    'Pallet
    Private Sub btnAP_PickPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAP_PickPallet.Click
        AddPalletToMobileLocation()
    End Sub
    Private Sub btnAP_PickItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAP_PickItem.Click
        ' The flag is True only while AddPalletItemToMobileLocation runs, so code it calls can
        ' tell the call came from this button.
        m_CalledFromPickItemButton = True
        AddPalletItemToMobileLocation()
        m_CalledFromPickItemButton = False
    End Sub
#Region "pallet item"


    ''' <summary>
    ''' Relocates every selected row of the source pallet to the mobile location, one
    ''' stored-procedure call per row. Failures are collected rather than stopping the loop.
    ''' </summary>
    Private Sub AddPalletItemToMobileLocation()
        ' Disabled before any check, and no path through this method turns it back on.
        btnAP_PickItem.Enabled = False
        If lvwAP_ListView.SelectedIndices.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("Please select an item from the pallet.", Me.Text)
        Else
            If m_MobileLocation.LocationExists = False Then
                Sound_Error()
                ErrorMsgBox("Mobile Location has not been assigned!", Me.Text)
                Exit Sub
            End If

            Dim pClient As String = ""
            Dim pItemNo As String = ""
            Dim pPalletNo As String = m_SourcePalletInfo.PalletNo
            Dim pRef As String = ""
            Dim pMsg As String = ""
            Dim pRecNum As Long
            Dim pQty As Double
            Dim nResult As Integer
            Dim strItemNumberFails As New List(Of String)()
            Dim blnSomeRelocated As Boolean = False

            For Each index As Integer In lvwAP_ListView.SelectedIndices
                ' Pallet list columns read here: 27 client, 1 record number, 7 reference, 3
                ' quantity, 2 item number.
                pClient = lvwAP_ListView.Items(index).SubItems(27).Text()
                pRecNum = DBLong(lvwAP_ListView.Items(index).SubItems(1).Text)
                pRef = lvwAP_ListView.Items(index).SubItems(7).Text()
                pQty = DBDouble(lvwAP_ListView.Items(index).SubItems(3).Text)
                pItemNo = lvwAP_ListView.Items(index).SubItems(2).Text
                ' Rows relocated by this method get an empty quantity cell (see below). The zero
                ' test skips rows whose quantity reads as zero, so those rows are not sent again.
                If pQty = 0 Then
                    ' Nothing left to relocate for this item
                Else
                    ' Client and ItemNo are reassigned only when either differs, so consecutive
                    ' rows of the same item reuse the current m_ProductInfo state.
                    If Not m_ProductInfo.Client = pClient Or Not m_ProductInfo.ItemNo = pItemNo Then
                        m_ProductInfo.Client = pClient
                        m_ProductInfo.ItemNo = pItemNo
                    End If

                    ' Only flag "T" is refused here, with its own message for each row; the loop
                    ' goes on to the next selected row.
                    If m_ProductInfo.SerialNoFlag = "T" Then
                        Sound_Error() : ErrorMsgBox("Item " & pItemNo & " has Serial Tracking enabled. Please relocate these items using ""Add Serial"".", Me.Text)
                    Else
                        ' Moves the row's full quantity from the source pallet to the mobile
                        ' warehouse, location and pallet. pMsg is passed in for the procedure's
                        ' message, and any non-zero result counts as a failure.
                        nResult = SP_RF3_RELOCATE_RELOCATE_ITEM2(pClient, pRecNum, pPalletNo, m_MobileLocation.Warehouse, m_MobileLocation.Location, m_MobilePalletNo, pQty, pRef, pMsg, "", "")
                        If nResult <> 0 Then
                            strItemNumberFails.Add("Item " & pItemNo & " : " & nResult & " (" & pMsg & ")")
                        Else
                            blnSomeRelocated = True
                            m_RefreshFlag_TabPickedItems = True
                            ' Blanking the quantity marks the row as done for later clicks. The
                            ' refresh flag tells the picked-items tab to reload.
                            lvwAP_ListView.Items(index).SubItems(3).Text = ""
                        End If
                    End If
                End If
            Next

            Dim l As Integer
            If strItemNumberFails.Count > 0 Then
                Dim sb As New StringBuilder()
                l = 0
                ' pMsg is reused as the loop variable. Each failure becomes a numbered entry
                ' followed by a blank line, for example "1 > Item A : 3 (text)".
                For Each pMsg In strItemNumberFails
                    l += 1
                    sb.Append(l & " > ")
                    sb.AppendLine(pMsg)
                    sb.AppendLine()
                Next
                Sound_Error()
                ErrorMsgBox(sb.ToString(), "Failed Items")
            Else
                ' The source pallet is reloaded only when no row failed and at least one
                ' succeeded. The OK sound plays even when every row was skipped.
                If blnSomeRelocated = True Then GetAPSourcePalletInfo()
                Sound_OK()
            End If
        End If

    End Sub


#End Region
#End Region '------ PAGE 6: Add Pallet/Items ------ 

End Class
