' Handles choosing a pick line from the list view, moving between the form's tab pages, and
' checking the item and location the operator scans on the quantity tab. Activating a list item
' copies the staged line m_PickLinePrivate into m_PickLine. It then sets the transaction tab in
' m_SelectedTrxTab, fills that tab from the line, and switches to it. The navigation handlers copy
' m_CurrentTabControlPage into m_PreviousTabControlPage before each switch, so the Back buttons
' can return to the page the user came from. The KeyUp handlers act only on Enter and share
' m_ProductInfo, m_Location and m_PickingLocation with the selection handler.
Imports System.Data.SqlClient
Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm
#Region "Windows Form Designer generated code"

    ''' <summary>
    ''' Runs when a list view item is activated, despite its button-style name. It relies on
    ''' m_PickLinePrivate already holding the highlighted line. Fields are copied one by one after
    ''' Clear, so any field added to the pick line needs its own line here or it stays cleared.
    ''' </summary>
    Private Sub btnD_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwOI_Listview.ItemActivate
        With m_PickLine
            .Clear()
            .ItemNo = Me.m_PickLinePrivate.ItemNo
            .ItemDescription = Me.m_PickLinePrivate.ItemDescription
            .TaskActivityNo = Me.m_PickLinePrivate.TaskActivityNo
            .TaskNo = Me.m_PickLinePrivate.TaskNo
            .ActivityNo = Me.m_PickLinePrivate.ActivityNo
            .PalletNoFrom = Me.m_PickLinePrivate.PalletNoFrom
            .ZoneFrom = Me.m_PickLinePrivate.ZoneFrom
            .LocationFrom = Me.m_PickLinePrivate.LocationFrom
            .QtyReq = Me.m_PickLinePrivate.QtyReq
            .QtyPicked = Me.m_PickLinePrivate.QtyPicked
            .QtyBal = Me.m_PickLinePrivate.QtyBal
            .UOM = Me.m_PickLinePrivate.UOM
            .PalletNoTo = Me.m_PickLinePrivate.PalletNoTo
            .DespatchStation = Me.m_PickLinePrivate.DespatchStation
            .Grade = Me.m_PickLinePrivate.Grade
            .LotNo = Me.m_PickLinePrivate.LotNo
            .BatchNo = Me.m_PickLinePrivate.BatchNo
            .CustomLotNo = Me.m_PickLinePrivate.CustomLotNo
            .RecNum = Me.m_PickLinePrivate.RecNum
            .ItemSize = Me.m_PickLinePrivate.ItemSize
            .ItemColor = Me.m_PickLinePrivate.ItemColor
            .ItemClass = Me.m_PickLinePrivate.ItemClass
            .Supplier = Me.m_PickLinePrivate.Supplier
            .Owner = Me.m_PickLinePrivate.Owner
            .CountryOrigin = Me.m_PickLinePrivate.CountryOrigin
            .PPQPacking = Me.m_PickLinePrivate.PPQPacking
            .PPQQty = Me.m_PickLinePrivate.PPQQty
            .PH_UDF1 = Me.m_PickLinePrivate.PH_UDF1
            .PH_UDF2 = Me.m_PickLinePrivate.PH_UDF2
            .PH_UDF3 = Me.m_PickLinePrivate.PH_UDF3
            .PH_UDF4 = Me.m_PickLinePrivate.PH_UDF4
            .PH_UDF5 = Me.m_PickLinePrivate.PH_UDF5
            .Remark = Me.m_PickLinePrivate.Remark
            .ExpiryDate = Me.m_PickLinePrivate.ExpiryDate
            .MfgDate = Me.m_PickLinePrivate.MfgDate
            .SONo = Me.m_PickLinePrivate.SONo
            .SOLineNo = Me.m_PickLinePrivate.SOLineNo
        End With
        ' Emptying the staged copy after the copy means a second activation without a new
        ' highlight copies blank values.
        Me.m_PickLinePrivate.Clear()
        ' m_ProductInfo is re-keyed only when client or item differ from what it already holds.
        ' The serial and attribute flags read further down come from m_ProductInfo as keyed here.
        If Me.m_ProductInfo.Client <> Me.txtH_Client.Text Or Me.m_ProductInfo.ItemNo <> Me.m_PickLine.ItemNo Then
            Me.m_ProductInfo.Client = Me.txtH_Client.Text
            Me.m_ProductInfo.ItemNo = Me.m_PickLine.ItemNo
        End If

        ' A tab already set to 3 or 12 is kept, and any other value, including 14, is replaced
        ' from the client default: "SKU" gives 12, "ITEMSERIAL" gives 14, anything else gives 3.
        ' With default "ITEMSERIAL" the value 14 falls into Case Else below and the user lands on
        ' page 3. Because 14 is neither 3 nor 12, it is derived again on every selection.
        If Me.m_SelectedTrxTab <> 3 And Me.m_SelectedTrxTab <> 12 Then
            If Me.m_ClientInfo.DefaultTrxMethod = "SKU" Then
                Me.m_SelectedTrxTab = 12
            ElseIf Me.m_ClientInfo.DefaultTrxMethod = "ITEMSERIAL" Then
                Me.m_SelectedTrxTab = 14
            Else
                Me.m_SelectedTrxTab = 3
            End If
        End If

        With Me.m_PickLine
            Select Case Me.m_SelectedTrxTab
                ' SKU tab: the source pallet, location and zone come from the line. The pack
                ' pallet is defaulted only when empty, so a pallet the operator already typed
                ' carries over to the next line.
                Case 12
                    Me.txtTSK_PalletNo.Text = .PalletNoFrom
                    Me.txtTSK_Location.Text = .LocationFrom
                    Me.txtTSK_WOZoneFrom.Text = .ZoneFrom
                    Me.m_Location = .LocationFrom
                    If Me.cboTSK_PackPalletNo.Text = "" Then
                        Me.cboTSK_PackPalletNo.Text = .PalletNoTo
                    End If
                ' Every tab other than 12 fills the item/quantity tab. The item box is cleared so
                ' the operator must scan the item, and the Tag keeps the expected ItemNo, which
                ' txtTQ_ItemNo_KeyUp compares against.
                Case Else
                    Me.txtTQ_ItemNo.Text = ""
                    Me.txtTQ_ItemDescription.Text = .ItemNo & " - " & .ItemDescription
                    Me.txtTQ_ItemDescription.Tag = .ItemNo
                    Me.txtTQ_WOQtyOpen.Text = .QtyBal
                    Me.lblTQ_WOUOM.Text = .UOM
                    ' An operator-entered UOM survives only if the product lists it. For example,
                    ' with line UOM "CTN", a box holding "PCS" that UOMListIndexOf finds stays
                    ' "PCS", while "XYZ" (index below 0) or an empty box becomes "CTN".
                    If Me.txtTQ_UOM.Text <> .UOM Then
                        If Me.txtTQ_UOM.Text = "" Then
                            Me.txtTQ_UOM.Text = .UOM
                        Else
                            If Me.m_ProductInfo.UOMListIndexOf(Me.txtTQ_UOM.Text) < 0 Then Me.txtTQ_UOM.Text = .UOM
                        End If
                    End If
                    Me.txtTQ_Grade.Text = .Grade

                    ' Only the first character of the grade matters: a grade starting with "B"
                    ' ticks the bonded box, and an empty grade leaves it unticked.
                    If Mid(Me.txtTQ_Grade.Text, 1, 1) = "B" Then
                        Me.chkTQ_BondedStatus.Checked = True
                    Else
                        Me.chkTQ_BondedStatus.Checked = False
                    End If

                    Me.txtTQ_WOPalletFrom.Text = .PalletNoFrom
                    Me.txtTQ_WOLocationFrom.Text = .LocationFrom
                    Me.txtTQ_WOZoneFrom.Text = .ZoneFrom
                    Me.m_Location = .LocationFrom
                    If Me.cboTQ_PackPalletNo.Text = "" Then
                        Me.cboTQ_PackPalletNo.Text = .PalletNoTo
                    End If
                    ' "Y", "T" and "R" show the serial button and lock the quantity box. "O" shows
                    ' the button but leaves quantity editable. Any other flag hides the button and
                    ' shows "-" as the serial item.
                    Select Case Me.m_ProductInfo.SerialNoFlag
                        Case "Y", "T"
                            Me.btnTQ_Serial.Visible = True
                            Me.txtTQ_Qty.ReadOnly = True
                            Me.lblTS_ItemNo.Text = Me.m_ProductInfo.ItemNo
                        Case "R"
                            Me.btnTQ_Serial.Visible = True
                            Me.txtTQ_Qty.ReadOnly = True
                            Me.lblTS_ItemNo.Text = Me.m_ProductInfo.ItemNo
                        Case "O"
                            Me.btnTQ_Serial.Visible = True
                            Me.txtTQ_Qty.ReadOnly = False
                            Me.lblTS_ItemNo.Text = Me.m_ProductInfo.ItemNo
                        Case Else

                            Me.btnTQ_Serial.Visible = False
                            Me.txtTQ_Qty.ReadOnly = False
                            Me.lblTS_ItemNo.Text = "-"
                    End Select
            End Select
        End With

        ' Both tab branches set m_Location from LocationFrom, so the picking location is keyed to
        ' the line's source location in the user's warehouse.
        Me.m_PickingLocation.Warehouse = g_UserProfile.Warehouse
        Me.m_PickingLocation.Location = Me.m_Location
        With Me.m_PickLine
            Me.txtA1_LotNo.Text = .LotNo
            Me.txtA1_BatchNo.Text = .BatchNo
            Me.txtA1_ExpiryDate.DateValue = .ExpiryDate
            Me.txtA1_MfgDate.DateValue = .MfgDate
            Me.txtA1_ItemClass.Text = .ItemClass
            Me.txtA1_ItemColor.Text = .ItemColor
            Me.txtA1_ItemSize.Text = .ItemSize
            Me.txtA1_CountryOrigin.Text = .CountryOrigin
            Me.txtA2_Owner.Text = .Owner
            Me.txtA1_CustomLotNo.Text = .CustomLotNo
            Me.txtA3_UDF1.Text = .PH_UDF1
            Me.txtA3_UDF2.Text = .PH_UDF2
            Me.txtA3_UDF3.Text = .PH_UDF3
            Me.txtA3_UDF4.Text = .PH_UDF4
            Me.txtA3_UDF5.Text = .PH_UDF5
            Me.txtA4_LineRemark.Text = .Remark
            Me.m_Previous_TaskActivityNo = .TaskActivityNo

            ' The matching-pallet lookup runs only when the WO source location box is empty. On
            ' the SKU path that box is not written here, so its earlier contents decide whether
            ' the lookup runs.
            If Me.txtTQ_WOLocationFrom.Text = "" Then
                Me.GetSOLineMatchingPallet()
            End If
        End With
        ' The page-A1 acknowledge box is shown when any of these eight product attribute flags is
        ' "Y", and hidden otherwise.
        If Me.m_ProductInfo.BatchNoFlag = "Y" Or Me.m_ProductInfo.LotNoFlag = "Y" Or Me.m_ProductInfo.ExpiryDateFlag = "Y" Or Me.m_ProductInfo.MfgDateFlag = "Y" Or Me.m_ProductInfo.ItemSizeFlag = "Y" Or Me.m_ProductInfo.ItemColorFlag = "Y" Or Me.m_ProductInfo.ItemClassFlag = "Y" Or Me.m_ProductInfo.CountryOriginFlag = "Y" Then
            Me.ShowAcknowledgeCheckbox(Me.chkA1_Acknowledge)
        Else
            Me.chkA1_Acknowledge.Visible = False
        End If
        ' The page-A2 acknowledge box depends on catch weight, dimensions, non-standard pack,
        ' supplier or owner being flagged "Y".
        If Me.m_ProductInfo.CatchWeightFlag = "Y" Or Me.m_ProductInfo.DimensionsFlag = "Y" Or Me.m_ProductInfo.NonStandardPackFlag = "Y" Or Me.m_ProductInfo.SupplierFlag = "Y" Or Me.m_ProductInfo.OwnerFlag = "Y" Then
            Me.ShowAcknowledgeCheckbox(Me.chkA2_Acknowledge)
        Else
            Me.chkA2_Acknowledge.Visible = False
        End If
        ' The page-A3 box depends on the UDF text boxes just filled from the line, not on product
        ' flags, so a line with any non-empty UDF shows it.
        If Me.txtA3_UDF1.Text <> "" Or _
            Me.txtA3_UDF2.Text <> "" Or _
            Me.txtA3_UDF3.Text <> "" Or _
            Me.txtA3_UDF4.Text <> "" Or _
            Me.txtA3_UDF5.Text <> "" Then
            Me.ShowAcknowledgeCheckbox(Me.chkA3_Acknowledge)
        Else
            Me.chkA3_Acknowledge.Visible = False
        End If
        If Me.txtA4_LineRemark.Text <> "" Then
            Me.ShowAcknowledgeCheckbox(Me.chkA4_Acknowledge)
        Else
            Me.chkA4_Acknowledge.Visible = False
        End If

        ' Saving the list page as the previous page lets the Back buttons on the target tab return
        ' to the list.
        Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
        If Me.m_SelectedTrxTab = 12 Then
            ' Focus goes to the first empty field in the order pack pallet, location, pallet, SKU,
            ' quantity, UOM. If all are filled, no focus call is made.
            Me.SwitchTabPage(12, True)
            If Me.cboTSK_PackPalletNo.Text = "" Then
                Me.cboTSK_PackPalletNo.Focus()
            ElseIf Me.txtTSK_Location.Text = "" Then
                SetFocusTextbox(Me.txtTSK_Location, False)
            ElseIf Me.txtTSK_PalletNo.Text = "" Then
                SetFocusTextbox(Me.txtTSK_PalletNo, False)
            ElseIf Me.txtTSK_SkuNo.Text = "" Then
                SetFocusTextbox(Me.txtTSK_SkuNo, False)
            ElseIf Me.txtTSK_Qty.Text = "" Then
                SetFocusTextbox(Me.txtTSK_Qty, False)
            ElseIf Me.txtTSK_UOM.Text = "" Then
                SetFocusTextbox(Me.txtTSK_UOM, False)
            End If
        Else
            ' Page 3 is used for every tab other than 12, including 14. On this branch
            ' txtTQ_ItemNo was cleared above, so focus lands on the pack pallet when that is empty
            ' and otherwise on the item box.
            Me.SwitchTabPage(3, True)
            If Me.cboTQ_PackPalletNo.Text = "" Then
                Me.cboTQ_PackPalletNo.Focus()
            ElseIf Me.txtTQ_ItemNo.Text = "" Then
                SetFocusTextbox(Me.txtTQ_ItemNo, False)
            ElseIf Me.txtTQ_Location.Text = "" Then
                SetFocusTextbox(Me.txtTQ_Location, False)
            Else
                SetFocusTextbox(Me.txtTQ_Qty, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Wraps Clear on the current pick line so it can be called as a single step.
    ''' </summary>
    Private Sub Clear_m_PickLine()
        Me.m_PickLine.Clear()
    End Sub

    ''' <summary>
    ''' Steps back exactly one page: selected index n from 1 to 16 goes to page n-1, and index 0 or
    ''' anything above 16 does nothing. It reads TabControl1.SelectedIndex rather than
    ''' m_CurrentTabControlPage.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'select case the current tab control page and go back to the previous tab control page 

        Select Case Me.TabControl1.SelectedIndex
            Case 0
                ' do not allow user to go back from Start
            Case 1 'Tran Method
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(0, True)
            Case 2 'Attribute
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(1, True)
            Case 3
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(2, True)
            Case 4
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(3, True)
            Case 5 'Details
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(4, True)
            Case 6
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(5, True)
            Case 7
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(6, True)
            Case 8
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(7, True)
            Case 9
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(8, True)
            Case 10
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(9, True)
            Case 11
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(10, True)
            Case 12
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(11, True)
            Case 13
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(12, True)
            Case 14
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(13, True)
            Case 15
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(14, True)
            Case 16
                Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
                Me.SwitchTabPage(15, True)
        End Select
    End Sub

    ''' <summary>
    ''' Returns to the recorded previous page. This handler does not itself update
    ''' m_PreviousTabControlPage.
    ''' </summary>
    Private Sub btnA1_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_Back.Click, btnA3_Back.Click, btnA2_Back.Click, btnTQ_Back.Click, btnA4_Back.Click, btnTSK_Back.Click
        Me.SwitchTabPage(Me.m_PreviousTabControlPage, True)
    End Sub

    ''' <summary>
    ''' Every header button goes to page 0 and records the page left, so Back can return to it.
    ''' </summary>
    Private Sub btnA1_Header_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA1_Header.Click, btnA4_Header.Click, btnTQ_Header.Click, btnA2_Header.Click, btnA3_Header.Click, btnTSK_Header.Click
        Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
        Me.SwitchTabPage(0, True)
    End Sub

    ''' <summary>
    ''' Details buttons on every page go to page 2, recording the page left.
    ''' </summary>
    Private Sub btnA2_Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA2_Details.Click, btnA1_Details.Click, btnA3_Details.Click, btnTQ_Details.Click, btnA4_Details.Click, btnTSK_Details.Click
        Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
        Me.SwitchTabPage(2, True)
    End Sub

    ''' <summary>
    ''' Only the attribute pages have this transaction button, and it always opens page 3, the
    ''' item/quantity tab, even when the SKU tab was chosen.
    ''' </summary>
    Private Sub btnA2_Trx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA2_Trx.Click, btnA1_Trx.Click, btnA3_Trx.Click, btnA4_Trx.Click
        Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
        Me.SwitchTabPage(3, True)
    End Sub

    ''' <summary>
    ''' Attribute buttons on both transaction tabs open page 5, recording the page left.
    ''' </summary>
    Private Sub btnTQ_Attr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Attr.Click, btnTSK_Attr.Click
        Me.m_PreviousTabControlPage = Me.m_CurrentTabControlPage
        Me.SwitchTabPage(5, True)
    End Sub

    ''' <summary>
    ''' Acts only on Enter. DI_ProcessText returns False when the scan does not carry the client's
    ''' item data identifier, while identifiers are enabled, and then the box is refocused without
    ''' any lookup.
    ''' </summary>
    Private Sub txtTQ_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_ItemNo.KeyUp
        Dim rowsAffected As Integer
        Dim blnOK As Boolean
        If e.KeyCode = Keys.Enter Then
            blnOK = DI_ProcessText(Me.txtTQ_ItemNo, Me.m_ClientInfo.DataIdentifier.DI_ItemNo, Me.m_ClientInfo.DIEnabledFlag)
            If Not blnOK Then
                Sound_Error()
                ErrorMsgBox("""" & Me.txtTQ_ItemNo.Text & """ must start with Data Identifier """ & Me.m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
                SetFocusTextbox(Me.txtTQ_ItemNo, False)
            Else
                ' Validations ...
                If Me.txtTQ_ItemNo.Text = "" Then Exit Sub

                ' Looks up the product only when client or scanned text changed. The text is tried
                ' as an ItemNo first, then as a SKU. A SKU hit replaces the box with its ItemNo,
                ' so scanning SKU "S1" that maps to item "I9" leaves "I9" in the box. A miss on
                ' both blanks both keys, so scanning the same text again repeats the lookup.
                If Me.m_ProductInfo.Client <> Me.txtH_Client.Text Or Me.m_ProductInfo.ItemNo <> Me.txtTQ_ItemNo.Text Then
                    Me.m_ProductInfo.Client = Me.txtH_Client.Text
                    Me.m_ProductInfo.ItemNo = Me.txtTQ_ItemNo.Text
                    If Not Me.m_ProductInfo.RecordExists Then
                        Me.m_SkuInfo.Client = Me.txtH_Client.Text
                        Me.m_SkuInfo.SkuNo = Me.txtTQ_ItemNo.Text
                        If Not Me.m_SkuInfo.RecordExists Then
                            Me.m_ProductInfo.ItemNo = ""
                            Me.m_SkuInfo.SkuNo = ""
                            Sound_Error()
                            ErrorMsgBox("No such Item No " & Me.txtTQ_ItemNo.Text & " has been defined for client " & Me.txtH_Client.Text & ".", Me.Text)
                            SetFocusTextbox(Me.txtTQ_ItemNo, False)
                            Exit Sub
                        Else
                            Me.txtTQ_ItemNo.Text = m_SkuInfo.ItemNo
                            Me.m_ProductInfo.ItemNo = m_SkuInfo.ItemNo
                        End If
                    End If
                End If
                ' A non-empty description means a line was already chosen, so the scan must equal
                ' the ItemNo held in the description Tag.
                If Me.txtTQ_ItemDescription.Text <> "" Then
                    If Me.txtTQ_ItemNo.Text <> Me.txtTQ_ItemDescription.Tag Then
                        Sound_Error()
                        ErrorMsgBox("Please scan the Item No " & Me.txtTQ_ItemDescription.Tag & ".", Me.Text)
                        SetFocusTextbox(Me.txtTQ_ItemNo, False)
                    Else

                        ' Input parameters for WO, SO, or TO?
                        If Me.rbH_PickByWO.Checked And Me.m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                            SetFocusTextbox(Me.txtTQ_Qty, False)
                        Else
                            SetFocusTextbox(Me.txtTQ_Location, False)
                        End If
                    End If
                Else
                    ' No line chosen yet: the pick line is found by item. -2 means the item's
                    ' outstanding quantity is fully picked, and -1 means the item is not on the
                    ' order. Both clear the scan.
                    rowsAffected = Me.GetPickLineByItem(Me.txtTQ_ItemNo.Text)
                    Select Case rowsAffected
                        Case -2
                            Sound_Error()
                            ErrorMsgBox("All outstanding qty for item " & Me.txtTQ_ItemNo.Text & " has been picked.", Me.Text)
                            Me.txtTQ_ItemNo.Text = ""
                            SetFocusTextbox(Me.txtTQ_ItemNo, False)
                        Case -1
                            Sound_Error()
                            ErrorMsgBox("Item " & Me.txtTQ_ItemNo.Text & " is not specified in the Sales Order/Work Order.", Me.Text)
                            Me.txtTQ_ItemNo.Text = ""
                            SetFocusTextbox(Me.txtTQ_ItemNo, False)
                        Case Else
                            ' Input parameters for WO, SO, or TO?
                            If Me.rbH_PickByWO.Checked And Me.m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                                SetFocusTextbox(Me.txtTQ_Qty, False)
                            Else
                                SetFocusTextbox(Me.txtTQ_Location, False)
                            End If
                    End Select

                End If
            End If
        Else
            ' Do nothing
        End If
    End Sub

    ''' <summary>
    ''' Acts only on Enter. A blank location is accepted only when picking by work order and the
    ''' client flag is "Y"; any other text goes through the location lookup.
    ''' </summary>
    Private Sub txtTQ_Location_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_Location.KeyUp
        If e.KeyCode = Keys.Enter Then
            If Me.txtTQ_Location.Text = "" And Me.rbH_PickByWO.Checked And Me.m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                SetFocusTextbox(Me.txtTQ_Qty, False)
            Else
                Me.m_Location = Me.txtTQ_Location.Text
                ' With check digits on, the scan is assigned through LocationWithCheckdigit, and
                ' an empty Location afterwards means the check digit did not match.
                If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                    Me.m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                    Me.m_PickingLocation.LocationWithCheckdigit = Me.m_Location
                    If Me.m_PickingLocation.Location = "" Then
                        Sound_Error()
                        ErrorMsgBox("Incorrect checkdigit specified for Picking location.", Me.Text)
                        SetFocusTextbox(Me.txtTQ_Location, False)
                        Exit Sub
                    End If
                Else
                    Me.m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                    Me.m_PickingLocation.Location = Me.m_Location
                End If
                ' m_Location takes the resolved Location from m_PickingLocation, so later steps
                ' use that value rather than the raw scan.
                Me.m_Location = Me.m_PickingLocation.Location
                ' Only "AVAIL" locations proceed, to the pallet box if it is empty, otherwise to
                ' quantity. An empty status is reported as an invalid location, and any other
                ' status is named in the error. Both refocus the location box.
                If Me.m_PickingLocation.AvailStatus = "AVAIL" Then
                    If Me.txtTQ_PalletNo.Text = "" Then
                        SetFocusTextbox(Me.txtTQ_PalletNo, False)
                    Else
                        SetFocusTextbox(Me.txtTQ_Qty, False)
                    End If
                Else
                    If Me.m_PickingLocation.AvailStatus = "" Then
                        Sound_Error()
                        ErrorMsgBox(Me.m_Location & " is an invalid location.", Me.Text)

                    Else
                        Sound_Error()
                        ErrorMsgBox(Me.m_Location & " is a " & Me.m_PickingLocation.AvailStatus & " location and cannot be used.", Me.Text)
                    End If
                    SetFocusTextbox(Me.txtTQ_Location, False)
                End If
            End If

        End If
    End Sub

#End Region


End Class
