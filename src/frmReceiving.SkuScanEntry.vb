' Handles barcode scans on a receiving form by building two list views: one of SKUs with a scan
' count and running quantity per row, and one of cartons, each listed at most once. Both key
' handlers act only on Enter. They normalise the box text with ProcessText2 and, when enabled,
' GS1-128 parsing, then branch on their action-mode combo, where index 0 adds and any other index
' removes. Outside ValidateOnPostTrx mode, a new SKU must pass DI parsing, check-digit, item
' status, serial-flag and required-attribute checks against m_ClientInfo and m_SKUInfo before a
' row is created. In ValidateOnPostTrx mode, rows are created without any lookup. Carton scans
' check m_CartonInfo for cartons already stored, and each one changes the scan total by m_PPQQty.
Imports System.Data.SqlClient
Imports System.Text
Imports WMS_RF3_ClassLibrary

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

#End Region

    ' SKU Transaction mode

    Private Sub txtTSK_SkuNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSK_SkuNo.KeyUp

        ' fFound marks that the scanned SKU matched an existing row; fReady is only tested on the
        ' new-SKU path, where it decides between showing the error and adding the row.
        Dim fFound As Boolean = False
        Dim fReady As Boolean

        Dim n As Integer
        Dim dblDNQty As Double
        Dim dblReceivedQty As Double
        Dim iItemQty As Integer
        Dim iTtlQty As Integer
        Dim iSerialNoCount As Integer

        Dim strSKU As String
        Dim strErrorMessage As String = ""

        iSerialNoCount = 0
        strSKU = ""


        ' The two branches share the add and remove logic, but only this one validates the SKU and
        ' fills item details from m_SKUInfo when a new row is made.
        If m_SKUTrxMode <> modGlobalEnums.SKUTrxModeEnum.ValidateOnPostTrx Then

            ' Process sku
            If e.KeyCode = Keys.Enter Then

                ' Process text in "UI format" and validate it
                ProcessText2(txtTSK_SkuNo)
                ' strSKU holds the text before DI_ProcessSKUText is called, and that call is given
                ' the textbox itself, so the invalid-SKU message quotes what was scanned rather
                ' than any rewritten form.
                strSKU = txtTSK_SkuNo.Text

                ' Process SKU number text (/DI, leading zeroes etc)
                iSerialNoCount = DI_ProcessSKUText(txtTSK_SkuNo, m_ClientInfo.DataIdentifier.DI_ItemNo, _
                    m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)

                ' A negative return rejects the scan; unlike the check-digit failure below, the
                ' box text is not cleared here.
                If iSerialNoCount < 0 Then
                    ' Invalid value = number of parsed SKUs (minus the text in the textbox)
                    Sound_Error()
                    ErrorMsgBox("""" & strSKU & """ does not contain a valid SKU number!", Text)
                    SetFocusTextbox(txtTSK_SkuNo)
                    Exit Sub
                End If

                ' No SKU no to check?
                If txtTSK_SkuNo.Text = "" Then Exit Sub

                ' A flag of "Y" or "T" turns verification on, and only "T" passes True as the
                ' third argument to VerifyCheckdigit.
                If (m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T") Then

                    strSKU = txtTSK_SkuNo.Text

                    If Not clsCheckdigit.VerifyCheckdigit(strSKU, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False)) Then

                        Sound_Error()
                        ErrorMsgBox(txtTSK_SkuNo.Text & " Checkdigit Error!", Text)
                        txtTSK_SkuNo.Text = ""
                        SetFocusTextbox(txtTSK_SkuNo)
                        Exit Sub

                    Else

                        ' strSKU was copied from the box just before verification, so it can only
                        ' differ here if the call changed the string it was given; in that case
                        ' the box takes the new value.
                        If strSKU <> txtTSK_SkuNo.Text Then txtTSK_SkuNo.Text = strSKU

                    End If

                End If

                ' Process GS1_128 barcode?
                If clsGS1_128.ProcessingEnabled Then

                    ' strSKU is re-read from the box after these calls, so any change they make to
                    ' the text is what gets matched and stored.
                    clsGS1_128.Parse(txtTSK_SkuNo.Text)
                    clsGS1_128.UpdateItemNoTextBox(txtTSK_SkuNo)

                End If

                strSKU = txtTSK_SkuNo.Text

                ' A scan that processes down to nothing is ignored silently, without an error
                ' sound or clearing the box.
                If strSKU = "" Then Exit Sub


                ' Index 0 adds one scan of the SKU; any other index takes one scan away.
                If cboTSK_ActionMode.SelectedIndex = 0 Then

                    ' Check to see if item already added to listview
                    n = -1
                    ' Rows are matched on the SKU in sub-item 1, and the first match wins; n
                    ' counts along with the loop because For Each gives no index for
                    ' EnsureVisible.
                    For Each itm As ListViewItem In lvwTSK_Listview.Items
                        n = n + 1
                        If itm.SubItems(1).Text = strSKU Then

                            fFound = True


                            ' Column 2 is the scan count, column 3 the running quantity and column
                            ' 9 the per-scan LUOM quantity; for example, count 2, quantity 24 and
                            ' LUOM 12 become count 3 and quantity 36.
                            iItemQty = CInt2(itm.SubItems(2).Text)
                            dblReceivedQty = CDbl2(itm.SubItems(9).Text) 'luom qty
                            dblDNQty = CDbl2(itm.SubItems(3).Text)

                            iItemQty += 1
                            dblDNQty += dblReceivedQty

                            itm.SubItems(2).Text = CStr(iItemQty)
                            itm.SubItems(3).Text = CStr(dblDNQty)
                            itm.Selected = True
                            lvwTSK_Listview.EnsureVisible(n)

                            fReady = True
                            ' The total box counts scans, not units, so it rises by 1 whatever the
                            ' LUOM quantity is.
                            txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)

                            Exit For

                        End If
                    Next


                    ' Master data is consulted only the first time a SKU is scanned; later scans
                    ' of it are just counted against the existing row.
                    If Not fFound Then

                        strErrorMessage = ""
                        fReady = False

                        ' The properties tested below are read straight after Client and SkuNo are
                        ' set, so the checks rely on m_SKUInfo reflecting this client and SKU
                        ' pair.
                        With (m_SKUInfo)
                            .Client = txtH_Client.Text
                            .SkuNo = strSKU
                        End With

                        ' The checks run in order and only the first failure sets the message; an
                        ' empty status is reported as an undefined SKU or barcode for the client.
                        If m_SKUInfo.ItemStatus <> "ACTIVE" Then
                            If m_SKUInfo.ItemStatus = "" Then
                                strErrorMessage = strSKU & " is not a defined SKU/Barcode No for client " & txtH_Client.Text & "."
                            Else
                                strErrorMessage = strSKU & " is an SKU number for the " & m_SKUInfo.ItemNo & " item which is currently in " & m_SKUInfo.ItemStatus & " status. Only items with ACTIVE status can be transacted."
                            End If
                        ElseIf InStr("YT", m_SKUInfo.SerialNoFlag) > 0 Then
                            ' Serialised product
                            strErrorMessage = SKU_Text(strSKU, m_SKUInfo.ItemNo) & " is a product requiring Serial Numbers to be supplied, and thus cannot be transacted by SKU."
                        ElseIf m_SKUInfo.AttributesValidity <> "OK" Then
                            ' Any AttributesValidity value other than "OK" is put into the message
                            ' as the name of the missing property.
                            strErrorMessage = "The SKU '" & strSKU & "' is missing the " & m_SKUInfo.AttributesValidity & " property which is required for the '" & m_SKUInfo.ItemNo & "' item."
                        Else
                            ' Check attributes
                            Dim strMissingAttributes As New StringBuilder
                            ' Each attribute the item flags as required must already be entered in
                            ' the attribute fields. A date counts as missing when it converts to
                            ' 1/1/1900, and SupplierFlag governs both Supplier and Owner. For
                            ' example, missing Batch No and Expiry Date build "Batch No,Expiry
                            ' Date," and the trailing comma is then removed.
                            If m_SKUInfo.BatchNoFlag = "Y" And txtA1_BatchNo.Text = "" Then strMissingAttributes.Append("Batch No,")
                            If m_SKUInfo.LotNoFlag = "Y" And txtA1_LotNo.Text = "" Then strMissingAttributes.Append("Lot No,")
                            If m_SKUInfo.ExpiryDateFlag = "Y" And DBDateFromText(txtA1_ExpiryDate.Text, g_UserProfile.DateFormat) = #1/1/1900# Then strMissingAttributes.Append("Expiry Date,")
                            If m_SKUInfo.MfgDateFlag = "Y" And DBDateFromText(txtA1_MfgDate.Text, g_UserProfile.DateFormat) = #1/1/1900# Then strMissingAttributes.Append("Mfg Date,")
                            If m_SKUInfo.CountryOriginFlag = "Y" And txtA1_CountryOrigin.Text = "" Then strMissingAttributes.Append("Country,")
                            If m_SKUInfo.SupplierFlag = "Y" And txtA2_Supplier.Text = "" Then strMissingAttributes.Append("Supplier,")
                            If m_SKUInfo.SupplierFlag = "Y" And txtA2_Owner.Text = "" Then strMissingAttributes.Append("Owner,")

                            If strMissingAttributes.Length > 0 Then
                                strMissingAttributes.Remove(strMissingAttributes.Length - 1, 1) ' remove last comma
                                strErrorMessage = "The following attribute values are missing : " & ControlChars.CrLf & ControlChars.CrLf & strMissingAttributes.ToString
                            Else
                                fReady = True
                            End If

                        End If

                        ' On any failure the box is cleared and neither the list nor the scan
                        ' total changes.
                        If Not fReady Then

                            Sound_Error()
                            ErrorMsgBox(strErrorMessage, Text)
                            txtTSK_SkuNo.Text = ""
                            SetFocusTextbox(txtTSK_SkuNo)
                            Exit Sub

                        Else

                            ' if we get to this point, the item doesnt exist in listview already, so we add it

                            Dim itm As New ListViewItem

                            ' Column 0 is a 1-based row number taken from the count before adding.
                            ' SKU rows are never removed in this handler, so the numbering stays
                            ' consecutive. The quantity starts at one LUOM quantity, and column 9
                            ' keeps that value as the step that later scans add or subtract.
                            With itm

                                ' Listview order: SKUNO QTY(1 always) DNQTY ITEM SIZE COLOR CLASS DESCRIPTION LUOMQTY
                                .Text = CStr(lvwTSK_Listview.Items.Count + 1)
                                .SubItems.Add(strSKU)

                                .SubItems.Add(CStr(1))           ' 1 for SKUs

                                .SubItems.Add(CStr(m_SKUInfo.LUOMQty))          ' DN Qty
                                .SubItems.Add(m_SKUInfo.ItemNo)
                                .SubItems.Add(m_SKUInfo.ItemSize)
                                .SubItems.Add(m_SKUInfo.ItemColor)
                                .SubItems.Add(m_SKUInfo.ItemClass)
                                .SubItems.Add(m_SKUInfo.ItemDescription)
                                .SubItems.Add(CStr(m_SKUInfo.LUOMQty))
                                ' listview added

                            End With

                            lvwTSK_Listview.Items.Add(itm)
                            ' The new row is always last, so it is selected and scrolled into view
                            ' by the last index.
                            lvwTSK_Listview.Items.Item(lvwTSK_Listview.Items.Count - 1).Selected = True
                            lvwTSK_Listview.EnsureVisible(lvwTSK_Listview.Items.Count - 1)

                            ' this is how many skunos have been added to listview

                            txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)

                        End If

                    End If

                Else

                    ' Remove an item from the list
                    n = -1 ' need to reset the loop counter

                    ' Removal keeps the row even when its count reaches zero. The count and
                    ' quantity are reduced only while the count is above 0, and the total only
                    ' while it is above 0. For example, count 1, quantity 12 and LUOM 12 become 0
                    ' and 0, and a further removal scan leaves them unchanged but still selects
                    ' the row.
                    For Each itm As ListViewItem In lvwTSK_Listview.Items
                        n = n + 1

                        If itm.SubItems(1).Text = strSKU Then

                            fFound = True

                            iItemQty = CInt2(itm.SubItems(2).Text)
                            dblReceivedQty = CDbl2(itm.SubItems(9).Text) 'luom qty
                            dblDNQty = CDbl2(itm.SubItems(3).Text)

                            If iItemQty > 0 Then
                                itm.SubItems(2).Text = CStr(iItemQty - 1)
                                itm.SubItems(3).Text = CStr(dblDNQty - dblReceivedQty)

                                ' After remove..update scan total
                                iTtlQty = CInt2(txtTSK_ScanQtyTotal.Text)
                                If iTtlQty > 0 Then
                                    iTtlQty -= 1
                                    txtTSK_ScanQtyTotal.Text = CStr(iTtlQty)
                                End If
                            End If

                            itm.Selected = True
                            lvwTSK_Listview.EnsureVisible(n)

                            fReady = True

                            Exit For

                        End If
                    Next

                    ' When the SKU is not in the list, nothing changes apart from the error; the
                    ' box is still cleared below.
                    If Not fFound Then
                        Sound_Error()
                        ErrorMsgBox("SKU " & txtTSK_SkuNo.Text & " has not been added to the list." & ControlChars.CrLf & ControlChars.CrLf & "Nothing to remove.", Text)
                    End If

                End If


                ' Every add or remove path that did not exit early ends here, ready for the next
                ' scan.
                txtTSK_SkuNo.Text = ""
                SetFocusTextbox(txtTSK_SkuNo)

            End If

        Else  ' m_SKUTrxMode = ValidateOnPostTrx

            ' In this mode there is no DI processing, check-digit or master-data check; only
            ' ProcessText2 and optional GS1-128 parsing shape the text.
            If e.KeyCode = Keys.Enter Then

                ProcessText2(txtTSK_SkuNo)

                If txtTSK_SkuNo.Text = "" Then Exit Sub

                ' Process GS1_128 barcode?
                If clsGS1_128.ProcessingEnabled Then

                    clsGS1_128.Parse(txtTSK_SkuNo.Text)
                    clsGS1_128.UpdateItemNoTextBox(txtTSK_SkuNo)

                End If

                strSKU = txtTSK_SkuNo.Text

                If strSKU = "" Then Exit Sub

                If cboTSK_ActionMode.SelectedIndex = 0 Then

                    ' Check to see if item already added to listview
                    n = -1
                    For Each itm As ListViewItem In lvwTSK_Listview.Items
                        n = n + 1
                        If itm.SubItems(1).Text = strSKU Then

                            fFound = True


                            iItemQty = CInt2(itm.SubItems(2).Text)
                            dblReceivedQty = CDbl2(itm.SubItems(9).Text) 'luom qty
                            dblDNQty = CDbl2(itm.SubItems(3).Text)

                            iItemQty += 1
                            dblDNQty += dblReceivedQty

                            itm.SubItems(2).Text = CStr(iItemQty)
                            itm.SubItems(3).Text = CStr(dblDNQty)
                            itm.Selected = True
                            lvwTSK_Listview.EnsureVisible(n)

                            fReady = True
                            txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)

                            Exit For

                        End If
                    Next


                    ' No item details are looked up here, so the quantity and LUOM columns start
                    ' at 1 and the description columns stay blank. Each further scan of the SKU
                    ' therefore adds 1 to both the count and the quantity.
                    If Not fFound Then

                        ' if we get to this point, the item doesnt exist in listview already, so we add it

                        Dim itm As New ListViewItem

                        With itm

                            ' Listview order: SKUNO QTY(1 always) DNQTY ITEM SIZE COLOR CLASS DESCRIPTION LUOMQTY
                            .Text = CStr(lvwTSK_Listview.Items.Count + 1)
                            .SubItems.Add(strSKU)

                            .SubItems.Add(CStr(1))           ' 1 for SKUs

                            .SubItems.Add(CStr(1))          ' qty luom
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add(CStr(1))
                            ' listview added

                        End With

                        lvwTSK_Listview.Items.Add(itm)
                        lvwTSK_Listview.Items.Item(lvwTSK_Listview.Items.Count - 1).Selected = True
                        lvwTSK_Listview.EnsureVisible(lvwTSK_Listview.Items.Count - 1)

                        ' this is how many skunos have been added to listview

                        txtTSK_ScanQtyTotal.Text = CStr(CInt2(txtTSK_ScanQtyTotal.Text) + 1)


                    End If

                Else

                    ' Remove an item from the list
                    n = -1 ' need to reset the loop counter

                    ' Removal works as in the other mode: the row stays, and the count, quantity
                    ' and total are not taken below zero.
                    For Each itm As ListViewItem In lvwTSK_Listview.Items
                        n = n + 1

                        If itm.SubItems(1).Text = strSKU Then

                            fFound = True

                            iItemQty = CInt2(itm.SubItems(2).Text)
                            dblReceivedQty = CDbl2(itm.SubItems(9).Text) 'luom qty
                            dblDNQty = CDbl2(itm.SubItems(3).Text)

                            If iItemQty > 0 Then
                                itm.SubItems(2).Text = CStr(iItemQty - 1)
                                itm.SubItems(3).Text = CStr(dblDNQty - dblReceivedQty)

                                ' After remove..update scan total
                                iTtlQty = CInt2(txtTSK_ScanQtyTotal.Text)
                                If iTtlQty > 0 Then
                                    iTtlQty -= 1
                                    txtTSK_ScanQtyTotal.Text = CStr(iTtlQty)
                                End If
                            End If

                            itm.Selected = True
                            lvwTSK_Listview.EnsureVisible(n)

                            fReady = True

                            Exit For

                        End If
                    Next

                    If Not fFound Then
                        Sound_Error()
                        ErrorMsgBox("SKU " & txtTSK_SkuNo.Text & " has not been added to the list." & ControlChars.CrLf & ControlChars.CrLf & "Nothing to remove.", Text)
                    End If

                End If

                txtTSK_SkuNo.Text = ""
                SetFocusTextbox(txtTSK_SkuNo)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Cartons are listed once each, and every add or remove moves the scan total by m_PPQQty
    ''' rather than by 1.
    ''' </summary>
    Private Sub txtTPC_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTPC_CartonNo.KeyUp

        Dim fFound As Boolean = False
        Dim fReady As Boolean

        Dim n As Integer
        Dim iNewQty As Integer
        Dim iCurrentQty As Integer
        Dim strCartonNo As String
        Dim strMessage As String

        Dim strErrorMessage As String = ""

        strCartonNo = ""

        ' Process Carton No
        If e.KeyCode = Keys.Enter Then


            ' Process text in "UI format" and validate it
            ProcessText2(txtTPC_CartonNo)

            ' Process GS1_128 barcode?
            If clsGS1_128.ProcessingEnabled Then

                clsGS1_128.Parse(txtTPC_CartonNo.Text)
                clsGS1_128.UpdateCartonNoTextBox(txtTPC_CartonNo)

            End If

            strCartonNo = txtTPC_CartonNo.Text

            If strCartonNo = "" Then Exit Sub

            If cboTPC_ActionMode.SelectedIndex = 0 Then

                ' Check if carton already added to listview or not
                n = -1
                ' A carton already in the list is selected and rejected, so a carton never appears
                ' twice.
                For Each lvItm As ListViewItem In lvwTPC_Listview.Items
                    n = n + 1
                    If lvItm.SubItems(1).Text = strCartonNo Then
                        lvwTPC_Listview.Items(n).Selected = True
                        lvwTPC_Listview.EnsureVisible(n)
                        fFound = True
                        Exit For
                    End If
                Next

                If fFound Then
                    Sound_Error()
                    ErrorMsgBox("Carton " & strCartonNo & " has already been added to the current list.", Text)
                    txtTPC_CartonNo.Text = ""
                    SetFocusTextbox(txtTPC_CartonNo)
                    Exit Sub
                End If

                ' Carton not exist in list
                strMessage = ""

                ' The client, carton method and "CARTON" value are set before CartonExists is
                ' read. A carton that already exists is rejected with its pallet, warehouse and
                ' location.
                m_CartonInfo.Client = txtH_Client.Text

                m_CartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                m_CartonInfo.Item("CARTON") = strCartonNo
                If m_CartonInfo.CartonExists Then
                    Sound_Error()
                    ErrorMsgBox("Carton " & strCartonNo & " already exists on pallet " & m_CartonInfo.PalletNo & _
                        " in location (" & m_CartonInfo.Warehouse & "," & m_CartonInfo.Location & ").", Text)
                    txtTPC_CartonNo.Text = ""
                    SetFocusTextbox(txtTPC_CartonNo)
                    Exit Sub

                End If


                Dim itm As New ListViewItem

                With itm

                    ' Column 0 is the 1-based row number and column 1 the carton; no quantity is
                    ' stored per row.
                    .Text = CStr(lvwTPC_Listview.Items.Count + 1)
                    .SubItems.Add(strCartonNo)
                End With

                lvwTPC_Listview.Items.Add(itm)

                lvwTPC_Listview.Items.Item(lvwTPC_Listview.Items.Count - 1).Selected = True
                lvwTPC_Listview.EnsureVisible(lvwTPC_Listview.Items.Count - 1)

                'default to m_PPQQty 
                txtTPC_ScanQtyTotal.Text = CStr(CInt2(txtTPC_ScanQtyTotal.Text) + m_PPQQty)

            Else
                ' Remove an item from the list
                n = -1 ' need to reset the loop counter

                ' On a match, the total drops by m_PPQQty but not below 0; for example, a total of
                ' 4 with m_PPQQty 6 becomes 0. The row is selected and then removed inside the
                ' loop, and Exit For follows at once, so the loop never continues over the changed
                ' collection.
                For Each itm As ListViewItem In lvwTPC_Listview.Items
                    n = n + 1
                    If itm.SubItems(1).Text = strCartonNo Then
                        iCurrentQty = CInt2(txtTPC_ScanQtyTotal.Text)

                        If iCurrentQty >= m_PPQQty Then
                            iNewQty = iCurrentQty - m_PPQQty
                        Else
                            iNewQty = 0
                        End If

                        txtTPC_ScanQtyTotal.Text = CStr(iNewQty)
                        itm.Selected = True
                        lvwTPC_Listview.EnsureVisible(n)
                        lvwTPC_Listview.Items.RemoveAt(n)
                        fFound = True
                        Exit For
                    End If
                Next

                If Not fFound Then
                    Sound_Error()
                    ErrorMsgBox("Carton " & strCartonNo & " has not been added to the list." & ControlChars.CrLf & ControlChars.CrLf & _
                        "Nothing to remove.", Text)
                Else
                    ' re-number listview
                    n = 0
                    ' Removing a row leaves a gap in the numbers, so every row is renumbered from
                    ' 1 in list order.
                    For Each itm As ListViewItem In lvwTPC_Listview.Items
                        n = n + 1
                        itm.SubItems(0).Text = CStr(n)
                    Next
                End If
            End If

            ' The box is cleared after every add or remove that did not exit early, including a
            ' failed removal.
            txtTPC_CartonNo.Text = ""
            SetFocusTextbox(txtTPC_CartonNo)

        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears the carton box and disables the new-carton button; the box's enabled state
    ''' always follows the checkbox.
    ''' </summary>
    Private Sub chkTSK_CartonNo_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTSK_CartonNo.CheckStateChanged
        If Not chkTSK_CartonNo.Checked Then
            txtTSK_CartonNo.Text = ""
            btnTSK_NewCartonNo.Enabled = False
        Else
            btnTSK_NewCartonNo.Enabled = True
        End If
        EnableTextbox(txtTSK_CartonNo, chkTSK_CartonNo.Checked)

    End Sub

End Class
