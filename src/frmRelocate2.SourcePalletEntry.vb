' Drives the source side of the relocation tabs (AS, ASK, AC and AP prefixes). The user scans a
' source location, then a source pallet, and focus moves on to the next field for that tab.
' Location Enter handlers run ProcessText2 and clear the tab's pallet fields if a location was
' already loaded. They then call ValidateSourceLocation, and on a zero result call
' DuplicateSourceLocation. Pallet Enter handlers check the data identifier prefix with
' DI_ProcessText, then on most tabs call ValidateSourcePalletNo against the shared
' m_SourcePalletInfo and m_SourceLocation before SyncSourcePallets. The location must be validated
' first, because every pallet check and auto-fill reads m_SourceLocation.
Partial Public Class frmRelocate2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter in the AS location box normalizes the text, resets the AS pallet, client and list if a
    ''' location was loaded before, then validates; only a zero result advances focus to the pallet
    ''' box.
    ''' </summary>
    Private Sub txtAS_SourceLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAS_SourceLocation.KeyUp
        Dim lResult As Integer
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call ProcessText2(Me.txtAS_SourceLocation)

            ' This test reads m_SourceLocation before ValidateSourceLocation runs, so it reflects
            ' the previously loaded location; clearing here keeps old pallet, client and rows from
            ' staying beside a newly scanned location.
            If m_SourceLocation.Location <> "" Then
                Me.txtAS_SourcePalletNo.Text = ""
                Me.txtAS_Client.Text = ""
                Me.lvwAS_ListView.Items.Clear()
            End If
            ' Any result other than zero skips the duplicate call and leaves focus where it is.
            lResult = ValidateSourceLocation(Me.txtAS_SourceLocation)
            If lResult = 0 Then
                Call DuplicateSourceLocation(Me.txtAS_SourceLocation)
                Call SetFocusTextbox(Me.txtAS_SourcePalletNo, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the AS tab, but the SKU box is cleared too, since on this tab a SKU is keyed
    ''' after the pallet.
    ''' </summary>
    Private Sub txtASK_SourceLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtASK_SourceLocation.KeyUp
        Dim lResult As Integer
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call ProcessText2(Me.txtASK_SourceLocation)

            If m_SourceLocation.Location <> "" Then
                Me.txtASK_SourcePalletNo.Text = ""
                Me.txtASK_Client.Text = ""
                Me.txtASK_SKUNo.Text = ""
                Me.lvwASK_Listview.Items.Clear()
            End If
            lResult = ValidateSourceLocation(Me.txtASK_SourceLocation)
            If lResult = 0 Then
                Call DuplicateSourceLocation(Me.txtASK_SourceLocation)
                Call SetFocusTextbox(Me.txtASK_SourcePalletNo, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the AS tab for the carton tab; a zero result moves focus to the AC pallet box.
    ''' </summary>
    Private Sub txtAC_SourceLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAC_SourceLocation.KeyUp
        Dim lResult As Integer
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call ProcessText2(Me.txtAC_SourceLocation)

            ' This tab clears its pallet, client and carton list when a new location is
            ' scanned.
            If m_SourceLocation.Location <> "" Then
                Me.txtAC_SourcePalletNo.Text = ""
                Me.txtAC_Client.Text = ""
                Me.lvwAC_Listview.Items.Clear()
            End If
            lResult = ValidateSourceLocation(Me.txtAC_SourceLocation)
            If lResult = 0 Then
                Call DuplicateSourceLocation(Me.txtAC_SourceLocation)
                Call SetFocusTextbox(Me.txtAC_SourcePalletNo, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The button name is stored in m_LastActiveControlName before the popup opens; the popup is
    ''' given the AC location box and the user's warehouse.
    ''' </summary>
    Private Sub btnAC_SourceLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAC_SourceLocation.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        Call g_frmPopup.PopupLocations(Me, Me.txtAC_SourceLocation, g_UserProfile.Warehouse)

    End Sub
    ''' <summary>
    ''' The AP tab does not call ValidateSourcePalletNo here; after the prefix check it loads pallet
    ''' info with GetAPSourcePalletInfo and syncs, and it leaves focus unchanged on success.
    ''' </summary>
    Private Sub txtAP_SourcePalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAP_SourcePalletNo.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call ProcessText2(Me.txtAP_SourcePalletNo)

            ' DI_ProcessText gets the client's pallet data identifier and its enabled flag; a
            ' False result means the prefix check failed, so the handler beeps, reports, refocuses
            ' the box and stops before any lookup.
            If DI_ProcessText(Me.txtAP_SourcePalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                Call Sound_Error()
                Call ErrorMsgBox("""" & Me.txtAP_SourcePalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)

                Call SetFocusTextbox(Me.txtAP_SourcePalletNo, False)
                Exit Sub
            End If

            'Show the info for the first pallet that is displayed in the source pallets listview
            'and make sure to set client and user id as well
            GetAPSourcePalletInfo()

            'Process Source Pallet
            Call SyncSourcePallets(Me.txtAP_SourcePalletNo)
        End If
    End Sub
    ''' <summary>
    ''' When the box is empty and the loaded location holds exactly one pallet, that pallet is
    ''' filled in with the caret at its end and validated; on success focus jumps straight to the
    ''' SKU box. A box that already has text is never overwritten.
    ''' </summary>
    Private Sub txtASK_SourcePalletNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtASK_SourcePalletNo.GotFocus

        If Me.txtASK_SourcePalletNo.Text = "" Then
            If m_SourceLocation.PalletCount = 1 Then
                Me.txtASK_SourcePalletNo.Text = m_SourceLocation.PalletList()(0)
                Me.txtASK_SourcePalletNo.SelectionStart = Me.txtASK_SourcePalletNo.TextLength
                If ValidateSourcePalletNo(m_SourceLocation.Location, Me.txtASK_Client, Me.txtASK_SourcePalletNo) = True Then
                    Call SetFocusTextbox(Me.txtASK_SKUNo, False)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Enter in the ASK pallet box: prefix check, then full validation, then sync and a move to the
    ''' SKU box.
    ''' </summary>
    Private Sub txtASK_SourcePalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtASK_SourcePalletNo.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call ProcessText2(Me.txtASK_SourcePalletNo)

            If DI_ProcessText(Me.txtASK_SourcePalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                Call Sound_Error()
                Call ErrorMsgBox("""" & Me.txtASK_SourcePalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                Call SetFocusTextbox(Me.txtASK_SourcePalletNo, False)
                Exit Sub
            End If

            ' On failure ValidateSourcePalletNo has already beeped, shown the message and cleared
            ' the box; refocusing keeps the user on the pallet field. SyncSourcePallets runs only
            ' for a validated pallet.
            If ValidateSourcePalletNo(m_SourceLocation.Location, Me.txtASK_Client, Me.txtASK_SourcePalletNo) = False Then
                Call SetFocusTextbox(Me.txtASK_SourcePalletNo, False)
            Else
                Call SyncSourcePallets(Me.txtASK_SourcePalletNo)
                Call SetFocusTextbox(Me.txtASK_SKUNo, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only after the pallet passes three checks in order: it exists for the client in
    ''' the client box, it is in the user's warehouse, and it is in InLocation. Each failure beeps,
    ''' shows a message, clears the pallet box, refocuses it and returns False. An empty pallet box
    ''' returns False with no message. Example: pallet found in A-01 while InLocation is B-02 fails
    ''' the third check.
    ''' </summary>
    Private Function ValidateSourcePalletNo(ByVal InLocation As String, ByRef InClientTextbox As System.Windows.Forms.TextBox, _
                ByRef InPalletNoTextbox As System.Windows.Forms.TextBox) As Boolean


        ' The client is read before any checks, so the empty-client branch at the end tests what
        ' the user entered, not the value filled in later.
        Dim lClient As String

        ' Defaulting to False makes every early Exit Function report failure.
        ValidateSourcePalletNo = False

        lClient = InClientTextbox.Text

        ' An empty pallet box exits without a beep; the GotFocus callers only reach this after
        ' filling the box.
        If InPalletNoTextbox.Text = "" Then
            Exit Function
        End If

        'Check if pallet exists
        m_SourcePalletInfo.ListProcessingMode = 0
        ' Client and pallet are set on the shared m_SourcePalletInfo before PalletExists; the
        ' later Warehouse, Location and FirstClient reads come from this same object, so its state
        ' is reused across checks.
        m_SourcePalletInfo.Client = lClient
        m_SourcePalletInfo.PalletNo = InPalletNoTextbox.Text
        If m_SourcePalletInfo.PalletExists = False Then
            Call Sound_Error()
            Call ErrorMsgBox("Pallet " & InPalletNoTextbox.Text & " does not exist!", Me.Text)
            InPalletNoTextbox.Text = ""
            Call SetFocusTextbox(InPalletNoTextbox, False)
            Exit Function
        End If

        'Check if the pallet is in the from warehouse
        If m_SourcePalletInfo.Warehouse <> g_UserProfile.Warehouse Then
            ' The warehouse test runs only after existence, because m_SourcePalletInfo.Warehouse
            ' comes from the pallet just looked up.
            Call Sound_Error()
            Call ErrorMsgBox("Pallet " & InPalletNoTextbox.Text & _
                " is currently in the " & m_SourcePalletInfo.Warehouse & _
                " warehouse and cannot be transacted from the " & g_UserProfile.Warehouse & _
                " warehouse!", Me.Text)
            InPalletNoTextbox.Text = ""
            Call SetFocusTextbox(InPalletNoTextbox, False)
            Exit Function
        End If

        'Check if pallet is in the selected source location
        If m_SourcePalletInfo.Location <> InLocation Then
            ' Reached only when the warehouse matches; e.g. a pallet in A-01 of the user's
            ' warehouse is still rejected when the scanned location is B-02.
            Call Sound_Error()
            Call ErrorMsgBox("Pallet " & InPalletNoTextbox.Text & _
                " is currently in location " & m_SourcePalletInfo.Location & _
                " and cannot be transacted from the " & InLocation & " location!", Me.Text)
            InPalletNoTextbox.Text = ""
            Call SetFocusTextbox(InPalletNoTextbox, False)
            Exit Function
        End If


        '---------------------------------------------------------------------------
        ' 8/12/2008: User May not enter a client if the pallet is
        ' a multi client pallet
        '---------------------------------------------------------------------------
        'if the clientno textbox is empty try to find out if the pallet has
        'inventory for single client only
        If lClient = "" Then

            ' Only when the user left the client empty, the pallet's first client fills the box;
            ' m_ClientInfo.Client is reassigned only when it differs from that value.
            InClientTextbox.Text = m_SourcePalletInfo.FirstClient()

            If m_ClientInfo.Client <> InClientTextbox.Text Then
                m_ClientInfo.Client = InClientTextbox.Text
            End If
        End If
        '---------------------------------------------------------------------------
        ValidateSourcePalletNo = True

    End Function

    ''' <summary>
    ''' Same single-pallet auto-fill as the ASK tab, but success moves focus to the serial number
    ''' box.
    ''' </summary>
    Private Sub txtAS_SourcePalletNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAS_SourcePalletNo.GotFocus
        'this sub prevents an endless loop caused by an error beep at Lost Focus event 
        If Me.txtAS_SourcePalletNo.Text = "" Then

            If m_SourceLocation.PalletCount = 1 Then
                Me.txtAS_SourcePalletNo.Text = m_SourceLocation.PalletList()(0)
                Me.txtAS_SourcePalletNo.SelectionStart = Me.txtAS_SourcePalletNo.TextLength
                If ValidateSourcePalletNo(m_SourceLocation.Location, Me.txtAS_Client, Me.txtAS_SourcePalletNo) = True Then
                    Call SetFocusTextbox(Me.txtAS_SerialNo, False)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Enter in the AS pallet box: prefix check, full validation, then sync and a move to the
    ''' serial number box.
    ''' </summary>
    Private Sub txtAS_SourcePalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAS_SourcePalletNo.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call ProcessText2(Me.txtAS_SourcePalletNo)

            If DI_ProcessText(Me.txtAS_SourcePalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                Call Sound_Error()
                Call ErrorMsgBox("""" & Me.txtAS_SourcePalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)

                Call SetFocusTextbox(Me.txtAS_SourcePalletNo, False)
                Exit Sub
            End If
            If ValidateSourcePalletNo(m_SourceLocation.Location, Me.txtAS_Client, Me.txtAS_SourcePalletNo) = False Then
                Call SetFocusTextbox(Me.txtAS_SourcePalletNo, False)
            Else

                'Process Source Pallet
                Call SyncSourcePallets(Me.txtAS_SourcePalletNo)
                Call SetFocusTextbox(Me.txtAS_SerialNo, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' AP auto-fill for a single-pallet location skips ValidateSourcePalletNo, calls
    ''' GetAPSourcePalletInfo and SyncSourcePallets directly, and does not move focus.
    ''' </summary>
    Private Sub txtAP_SourcePalletNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAP_SourcePalletNo.GotFocus
        'this sub prevents an endless loop caused by an error beep at Lost Focus event 
        If Me.txtAP_SourcePalletNo.Text = "" Then

            If m_SourceLocation.PalletCount = 1 Then
                Me.txtAP_SourcePalletNo.Text = m_SourceLocation.PalletList()(0)
                Me.txtAP_SourcePalletNo.SelectionStart = Me.txtAP_SourcePalletNo.TextLength
                'Load and display info for the first pallet in the list
                GetAPSourcePalletInfo()
                Call SyncSourcePallets(Me.txtAP_SourcePalletNo)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Enter in the AC pallet box: same sequence as the AS tab, with success moving focus to the
    ''' carton number box.
    ''' </summary>
    Private Sub txtAC_SourcePalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAC_SourcePalletNo.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call ProcessText2(Me.txtAC_SourcePalletNo)

            If DI_ProcessText(Me.txtAC_SourcePalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                Call Sound_Error()
                Call ErrorMsgBox("""" & Me.txtAC_SourcePalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)

                Call SetFocusTextbox(Me.txtAC_SourcePalletNo, False)
                Exit Sub
            End If
            If ValidateSourcePalletNo(m_SourceLocation.Location, Me.txtAC_Client, Me.txtAC_SourcePalletNo) = False Then
                Call SetFocusTextbox(Me.txtAC_SourcePalletNo, False)
            Else

                'Process Source Pallet
                Call SyncSourcePallets(Me.txtAC_SourcePalletNo)
                Call SetFocusTextbox(Me.txtAC_CartonNo, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Records the button name, then revalidates the location when needed; a negative result aborts
    ''' before the pallet popup opens. Or evaluates both tests: with an empty box the second test is
    ''' already true unless the stored location is empty as well, so the first test decides only
    ''' when both are empty.
    ''' </summary>
    Private Sub btnAS_SourcePalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAS_SourcePalletNo.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        ' The location is validated again when the box is empty or the typed text differs from the
        ' last validated location. The popup then lists pallets of m_SourceLocation.Location, not of
        ' unvalidated text.
        If (Me.txtAS_SourceLocation.Text = "") Or (Me.txtAS_SourceLocation.Text <> m_SourceLocation.Location) Then
            'Validate the source location
            If ValidateSourceLocation(Me.txtAS_SourceLocation) < 0 Then Exit Sub
        End If

        'Pass the pallet no textbox & the client textbox along with the source location
        'The function will populatet the pallet no textbox with a pallet no from that location
        'and the client textbox with the first client from that pallet

        Call g_frmPopup.PopupLocationPallets(Me, Me.txtAS_SourcePalletNo, "", g_UserProfile.Warehouse, m_SourceLocation.Location, Me.txtAS_Client)


    End Sub
    ''' <summary>
    ''' Same as the AS pallet button for the carton tab; only a negative validation result stops the
    ''' popup, so zero and positive results both go on to it.
    ''' </summary>
    Private Sub btnAC_SourcePalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAC_SourcePalletNo.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        If (Me.txtAC_SourceLocation.Text = "") Or (Me.txtAC_SourceLocation.Text <> m_SourceLocation.Location) Then
            'Validate the source location
            If ValidateSourceLocation(Me.txtAC_SourceLocation) < 0 Then Exit Sub
        End If

        'Pass the pallet no textbox & the client textbox along with the source location
        'The function will populatet the pallet no textbox with a pallet no from that location
        'and the client textbox with the first client from that pallet

        Call g_frmPopup.PopupLocationPallets(Me, Me.txtAC_SourcePalletNo, "", g_UserProfile.Warehouse, m_SourceLocation.Location, Me.txtAC_Client)

    End Sub
    Private Sub txtAC_SourcePalletNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAC_SourcePalletNo.TextChanged

    End Sub
    ''' <summary>
    ''' The pick button is enabled only while at least one row is selected in the AP list.
    ''' </summary>
    Private Sub lvwAP_ListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAP_ListView.SelectedIndexChanged
        If Me.lvwAP_ListView.SelectedIndices.Count > 0 Then
            Me.btnAP_PickItem.Enabled = True
        Else
            Me.btnAP_PickItem.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Copies the second column of the first selected row into the SKU box. The text is assigned
    ''' only when it differs, and clearing the selection leaves the box as it is.
    ''' </summary>
    Private Sub lvwASK_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwASK_Listview.SelectedIndexChanged
        Dim lSKUNo As String
        If Me.lvwASK_Listview.SelectedIndices.Count > 0 Then
            lSKUNo = Me.lvwASK_Listview.Items(Me.lvwASK_Listview.SelectedIndices(0)).SubItems(1).Text
            If Me.txtASK_SKUNo.Text <> lSKUNo Then Me.txtASK_SKUNo.Text = lSKUNo
        End If
    End Sub
    ''' <summary>
    ''' Copies the second column of the first selected row into the serial number box, only when it
    ''' differs; clearing the selection leaves the box unchanged.
    ''' </summary>
    Private Sub lvwAS_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwAS_ListView.SelectedIndexChanged
        Dim lSerialNo As String
        If Me.lvwAS_ListView.SelectedIndices.Count > 0 Then
            lSerialNo = Me.lvwAS_ListView.Items(Me.lvwAS_ListView.SelectedIndices(0)).SubItems(1).Text
            If Me.txtAS_SerialNo.Text <> lSerialNo Then Me.txtAS_SerialNo.Text = lSerialNo
        End If
    End Sub
    ''' <summary>
    ''' The remove-carton button is enabled only while at least one row is selected in the AC list.
    ''' </summary>
    Private Sub lvwAC_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwAC_Listview.SelectedIndexChanged
        If Me.lvwAC_Listview.SelectedIndices.Count > 0 Then
            Me.btnAC_RemoveCarton.Enabled = True
        Else
            Me.btnAC_RemoveCarton.Enabled = False
        End If
    End Sub

End Class
