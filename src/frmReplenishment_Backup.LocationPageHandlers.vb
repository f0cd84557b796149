' Handles the scan steps on the location-from and location-to pages of the replenishment form,
' checking each scanned location and item against the current task before the stock is moved.
' GetNextTrxFromLine finds the first unfinished task at or after m_Previous_TaskNo, and
' GetReplenishmentLineByPointer copies that task into m_ReplenishmentLine and records its task
' number. On the from page, the location scan is checked first, then the item scan, and only then
' is MoveToMobilePallet called. On the to page, an item scan sets m_PtrTo into
' m_ReplenishmentTasksAssigned, and RefreshLocationToPage shows that task's target and open
' quantity. A location-to scan follows, and ReplenishItemQty finishes the move. The handlers share
' m_Location, m_ProductInfo, m_PtrTo and m_ReplenishmentLine.
Imports System.Data.SqlServerCe
Imports WMS_RF3.modSQL2K

Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm


    ''' <summary>
    ''' Numbered stages of a replenishment transaction, from not started, through the from side and
    ''' the to side, to completed; the explicit values fix the integers 0 to 3 that each stage maps
    ''' to.
    ''' </summary>
    Public Enum TrxStateEnum

        NotStarted = 0
        InTrxFromState = 1
        InTrxToState = 2
        Completed = 3

    End Enum


#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Fills the location-to page from the assigned task at m_PtrTo and shows its open balance,
    ''' split into units according to m_SmartUOMMode.
    ''' </summary>
    Private Sub RefreshLocationToPage()

        ' A value of -1 means the item search found no assigned task, so the page stays as
        ' ClearLocationToPage left it.
        If m_PtrTo < 0 Then Exit Sub

        ' Makes the selected assigned task the current line, replacing whatever
        ' GetReplenishmentLineByPointer last loaded into it.
        m_ReplenishmentLine = m_ReplenishmentTasksAssigned.Item(m_PtrTo)

        With m_ReplenishmentLine

            txtLT_ItemDescription.Text = .item_description
            txtLT_WOZoneTo.Text = .zone_to
            txtLT_WOZoneTypeTo.Text = .zone_type_to
            txtLT_WOLocationTo.Text = .location_to
            txtLT_WOPalletNoTo.Text = .pallet_no_to

            ' The product cache is keyed on client and item and is reassigned only when either one
            ' differs, so refreshing the same item again keeps the current values.
            If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> m_ReplenishmentLine.item_no Then
                m_ProductInfo.Client = txtH_Client.Text
                m_ProductInfo.ItemNo = m_ReplenishmentLine.item_no
            End If

            ' These variables are passed to the unit-calculation calls below and then read back as
            ' their results; they start blank or zero in case a call leaves them unset.
            Dim xPickunit As String = ""
            Dim xQtySmallestPickunit As Decimal = 0
            Dim xPickunitRemainder As String = ""
            Dim xQtyPickunitRemainder As Decimal = 0

            Dim xWholeUOM As String = ""
            Dim xQtySmallestWholeUOM As Decimal = 0
            Dim xLooseUOM As String = ""
            Dim xQtySmallestLooseUOM As Decimal = 0
            Dim xBaseUOM As String = ""
            Dim xQtySmallestBaseUOM As Decimal = 0

            ' The mode decides how qty_bal is shown: as whole units, as pick units plus a
            ' remainder, or as the raw balance in the task's own UOM.
            Select Case m_SmartUOMMode
                Case modGlobalEnums.SmartUOMModeEnum.Whole
                    Dim ReturnCode_WholeLoose As Integer
                    ' Only the whole-unit quantity and its UOM are shown; the loose and base
                    ' results are computed but not displayed, so the remainder row is hidden.
                    ReturnCode_WholeLoose = SP_RF3_CALC_WHOLE_LOOSE(txtH_Client.Text, m_ReplenishmentLine.item_no, m_ReplenishmentLine.uom, m_ReplenishmentLine.qty_bal, xWholeUOM, xQtySmallestWholeUOM, xLooseUOM, xQtySmallestLooseUOM, xBaseUOM, xQtySmallestBaseUOM)
                    If ReturnCode_WholeLoose = 0 Then ' 0 means something was returned
                        txtLT_WOQtyOpen_Pickunit.Text = xQtySmallestWholeUOM
                        lblLT_WOUOM_Pickunit.Text = xWholeUOM
                        txtLT_WOQtyOpen_PickunitRemainder.Visible = False
                        lblLT_WOUOM_PickunitRemainder.Visible = False
                        txtLT_WOQtyOpen_PickunitRemainder.Text = ""
                        lblLT_WOUOM_PickunitRemainder.Text = ""
                    Else

                        ' When the calculation reports nothing, the raw balance is shown instead,
                        ' e.g. qty_bal 24 with uom EA shows as 24 EA.
                        txtLT_WOQtyOpen_Pickunit.Text = m_ReplenishmentLine.qty_bal
                        lblLT_WOUOM_Pickunit.Text = m_ReplenishmentLine.uom

                        txtLT_WOQtyOpen_PickunitRemainder.Visible = False
                        lblLT_WOUOM_PickunitRemainder.Visible = False
                        txtLT_WOQtyOpen_PickunitRemainder.Text = ""
                        lblLT_WOUOM_PickunitRemainder.Text = ""
                    End If
                ' The pick-unit mode can show a second row for any quantity left over after whole
                ' pick units.
                Case modGlobalEnums.SmartUOMModeEnum.Pickunit
                    Dim ReturnCode_PickRem As Integer

                    ReturnCode_PickRem = SP_RF3_CALC_PICKUNIT(txtH_Client.Text, m_ReplenishmentLine.item_no, m_ReplenishmentLine.uom, m_ReplenishmentLine.qty_bal, xPickunit, xQtySmallestPickunit, xPickunitRemainder, xQtyPickunitRemainder)

                    If ReturnCode_PickRem = 0 Then ' 0 means something was returned
                        txtLT_WOQtyOpen_Pickunit.Text = xQtySmallestPickunit
                        lblLT_WOUOM_Pickunit.Text = xPickunit
                        ' The remainder row appears only for a positive remainder. For example, if
                        ' the results are 2 CTN and 5 EA, both rows are shown; if the results are
                        ' 2 CTN and 0, only "2 CTN" is shown and the second row is hidden and
                        ' blanked.
                        If xQtyPickunitRemainder > 0 Then
                            txtLT_WOQtyOpen_PickunitRemainder.Visible = True
                            lblLT_WOUOM_PickunitRemainder.Visible = True
                            txtLT_WOQtyOpen_PickunitRemainder.Text = CStr(xQtyPickunitRemainder)
                            lblLT_WOUOM_PickunitRemainder.Text = xPickunitRemainder
                        Else
                            txtLT_WOQtyOpen_PickunitRemainder.Visible = False
                            lblLT_WOUOM_PickunitRemainder.Visible = False
                            txtLT_WOQtyOpen_PickunitRemainder.Text = ""
                            lblLT_WOUOM_PickunitRemainder.Text = ""
                        End If
                    Else

                        txtLT_WOQtyOpen_Pickunit.Text = m_ReplenishmentLine.qty_bal
                        lblLT_WOUOM_Pickunit.Text = m_ReplenishmentLine.uom

                        txtLT_WOQtyOpen_PickunitRemainder.Visible = False
                        lblLT_WOUOM_PickunitRemainder.Visible = False
                        txtLT_WOQtyOpen_PickunitRemainder.Text = ""
                        lblLT_WOUOM_PickunitRemainder.Text = ""
                    End If
                ' Any other mode skips the calculation and shows the balance as stored on the
                ' task.
                Case Else
                    txtLT_WOQtyOpen_Pickunit.Text = m_ReplenishmentLine.qty_bal
                    lblLT_WOUOM_Pickunit.Text = m_ReplenishmentLine.uom

                    txtLT_WOQtyOpen_PickunitRemainder.Visible = False
                    lblLT_WOUOM_PickunitRemainder.Visible = False
                    txtLT_WOQtyOpen_PickunitRemainder.Text = ""
                    lblLT_WOUOM_PickunitRemainder.Text = ""
            End Select

        End With

    End Sub
    ''' <summary>
    ''' Picks the task to resume: the first one in list order whose task_no is at least
    ''' m_Previous_TaskNo and that still has quantity left to move.
    ''' </summary>
    Private Sub GetNextTrxFromLine()

        ' With no tasks loaded, nothing is chosen and m_ReplenishmentLine keeps its previous
        ' contents.
        If m_ReplenishmentTasksAll.Count = 0 Then Exit Sub


        Dim ptrResume As Integer = -1


        For ptr As Integer = 0 To m_ReplenishmentTasksAll.Count - 1
            Dim TaskNo As Integer
            Dim QtyToMove As Decimal
            Dim QtyMoved As Decimal


            TaskNo = m_ReplenishmentTasksAll.Item(ptr).task_no


            ' Using >= means the task last loaded is offered again if it is not yet finished. For
            ' example, with m_Previous_TaskNo 10, task 10 at qty 5 and qty_moved 5 is skipped, and
            ' task 11 at qty 4 and qty_moved 1 (3 open) is chosen.
            If TaskNo >= m_Previous_TaskNo Then
                QtyToMove = m_ReplenishmentTasksAll.Item(ptr).qty
                QtyMoved = m_ReplenishmentTasksAll.Item(ptr).qty_moved

                ' Only a positive open quantity counts, so lines that are fully moved or
                ' over-moved are passed over.
                If (QtyToMove - QtyMoved) > 0 Then
                    ptrResume = ptr
                    Exit For
                End If
            End If
        Next

        ' If no open task is found, the first entry is loaded even when it is already complete.
        If ptrResume < 0 Then ptrResume = 0

        GetReplenishmentLineByPointer(ptrResume)

    End Sub
    ''' <summary>
    ''' Copies one task from m_ReplenishmentTasksAll into m_ReplenishmentLine field by field. An
    ''' index at or past the end of the list clears the line instead.
    ''' </summary>
    Private Sub GetReplenishmentLineByPointer(ByVal InPtr As Integer)

        If InPtr >= m_ReplenishmentTasksAll.Count Then

            m_ReplenishmentLine.Clear()

        Else
            With m_ReplenishmentLine

                .item_no = m_ReplenishmentTasksAll.Item(InPtr).item_no
                .item_description = m_ReplenishmentTasksAll.Item(InPtr).item_description

                .task_no = m_ReplenishmentTasksAll.Item(InPtr).task_no
                .activity_no = m_ReplenishmentTasksAll.Item(InPtr).activity_no

                ' Records this task number so that the next GetNextTrxFromLine call starts its
                ' search from this task.
                m_Previous_TaskNo = .task_no
                .pallet_no_from = m_ReplenishmentTasksAll.Item(InPtr).pallet_no_from
                .zone_from = m_ReplenishmentTasksAll.Item(InPtr).zone_from
                .location_from = m_ReplenishmentTasksAll.Item(InPtr).location_from
                .qty = m_ReplenishmentTasksAll.Item(InPtr).qty
                .qty_moved = m_ReplenishmentTasksAll.Item(InPtr).qty_moved
                .uom = m_ReplenishmentTasksAll.Item(InPtr).uom
                .pallet_no_to = m_ReplenishmentTasksAll.Item(InPtr).pallet_no_to

                .grade = m_ReplenishmentTasksAll.Item(InPtr).grade
                .lot_no = m_ReplenishmentTasksAll.Item(InPtr).lot_no
                .batch_no = m_ReplenishmentTasksAll.Item(InPtr).batch_no
                .custom_lot_no = m_ReplenishmentTasksAll.Item(InPtr).custom_lot_no
                .rec_num = m_ReplenishmentTasksAll.Item(InPtr).rec_num

                .item_size = m_ReplenishmentTasksAll.Item(InPtr).item_size
                .item_color = m_ReplenishmentTasksAll.Item(InPtr).item_color
                .item_class = m_ReplenishmentTasksAll.Item(InPtr).item_class
                .country_origin = m_ReplenishmentTasksAll.Item(InPtr).country_origin

                .ppq_packing = m_ReplenishmentTasksAll.Item(InPtr).ppq_packing
                .ppq_qty = m_ReplenishmentTasksAll.Item(InPtr).ppq_qty

                .udf1 = m_ReplenishmentTasksAll.Item(InPtr).udf1
                .udf2 = m_ReplenishmentTasksAll.Item(InPtr).udf2
                .udf3 = m_ReplenishmentTasksAll.Item(InPtr).udf3
                .udf4 = m_ReplenishmentTasksAll.Item(InPtr).udf4
                .udf5 = m_ReplenishmentTasksAll.Item(InPtr).udf5

                .remark = m_ReplenishmentTasksAll.Item(InPtr).remark
                .expiry_date = m_ReplenishmentTasksAll.Item(InPtr).expiry_date
                .mfg_date = m_ReplenishmentTasksAll.Item(InPtr).mfg_date

            End With
        End If

    End Sub

#End Region
    ''' <summary>
    ''' On Enter, checks the pickup location in three steps: the check digit (when enabled),
    ''' availability, and a match with the task's expected from location. Only after all three pass
    ''' does focus move to the item box.
    ''' </summary>
    Private Sub txtLF_LocationFrom_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLF_LocationFrom.KeyUp


        If e.KeyCode = Windows.Forms.Keys.Enter Then

            ProcessText2(txtLF_LocationFrom)

            m_Location = txtLF_LocationFrom.Text

            ' With check digits on, the scan must include the digit. The LocationWithCheckdigit
            ' setter resolves it, and a blank Location afterwards means the digit did not match.
            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then

                m_PickupLocation.Warehouse = g_UserProfile.Warehouse
                m_PickupLocation.LocationWithCheckdigit = m_Location

                If m_PickupLocation.Location = "" Then
                    Sound_Error()
                    ErrorMsgBox("Incorrect checkdigit specified for location.", Me.Text)
                    SetFocusTextbox(txtLF_LocationFrom, False)
                    Exit Sub
                End If
            Else
                m_PickupLocation.Warehouse = g_UserProfile.Warehouse
                m_PickupLocation.Location = m_Location
            End If

            ' Replaces the scanned text with the resolved location code, so the checks below
            ' compare the location without its check digit.
            m_Location = m_PickupLocation.Location

            ' Only a status of AVAIL passes. A blank status is reported as an unknown location,
            ' and any other status is named in the error.
            If m_PickupLocation.AvailStatus <> "AVAIL" Then
                If m_PickupLocation.AvailStatus = "" Then
                    Sound_Error()
                    ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
                Else
                    Sound_Error()
                    ErrorMsgBox(m_Location & " is a " & m_PickupLocation.AvailStatus & " location and cannot be used.", Me.Text)
                End If
                SetFocusTextbox(txtLF_LocationFrom, False)
                Exit Sub
            End If

            ' The resolved location must equal the from location shown for the current task.
            If m_Location <> txtLF_WOLocationFrom.Text Then
                Sound_Error()
                ErrorMsgBox("Incorrect Location From.", Me.Text)
                SetFocusTextbox(txtLF_LocationFrom, False)
                Exit Sub
            End If

            SetFocusTextbox(txtLF_ItemNo, False)

        End If

    End Sub
    ''' <summary>
    ''' On Enter, identifies the scanned item, accepting either an item number or a SKU. It then
    ''' requires a match with the task's item before moving stock to the mobile pallet.
    ''' </summary>
    Private Sub txtLF_ItemNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLF_ItemNo.KeyUp

        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ProcessText2(txtLF_ItemNo)
            If txtLF_ItemNo.Text = "" Then Exit Sub

            ' When GS1-128 processing is on, the barcode is parsed and the item box is rewritten
            ' with the item number taken from it.
            If clsGS1_128.ProcessingEnabled Then
                clsGS1_128.Parse(txtLF_ItemNo.Text)
                clsGS1_128.UpdateItemNoTextBox(txtLF_ItemNo)
            End If


            ' The product is looked up only when the client or item differs from the cached value.
            ' If no product record exists, the input is tried as a SKU, and the SKU's item number
            ' replaces what was typed.
            If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> txtLF_ItemNo.Text Then
                m_ProductInfo.Client = txtH_Client.Text
                m_ProductInfo.ItemNo = txtLF_ItemNo.Text
                If Not m_ProductInfo.RecordExists Then
                    m_SkuInfo.Client = txtH_Client.Text
                    m_SkuInfo.SkuNo = txtLF_ItemNo.Text

                    If Not m_SkuInfo.RecordExists Then
                        Sound_Error()
                        ErrorMsgBox("No such Item No " & txtLF_ItemNo.Text & " has been defined for client " & txtH_Client.Text & ".", Me.Text)
                        SetFocusTextbox(txtLF_ItemNo, False)
                        Exit Sub
                    Else
                        txtLF_ItemNo.Text = m_SkuInfo.ItemNo
                        m_ProductInfo.ItemNo = m_SkuInfo.ItemNo
                    End If
                End If

            End If

            ' Whether the input was a direct item or a SKU, the result must equal the task's
            ' expected item.
            If txtLF_ItemNo.Text <> txtLF_WOItemNo.Text Then
                Sound_Error()
                ErrorMsgBox("Incorrect Item No.", Me.Text)
                SetFocusTextbox(txtLF_ItemNo, False)
                Exit Sub
            End If

            MoveToMobilePallet()

        End If

    End Sub
    ''' <summary>
    ''' Runs the same move-to-mobile-pallet step that a successful item scan ends with.
    ''' </summary>
    Private Sub btnLF_MoveToMobilePallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLF_MoveToMobilePallet.Click
        MoveToMobilePallet()
    End Sub

    ''' <summary>
    ''' On Enter, selects which assigned task the location-to page shows, by looking up the item
    ''' entered; a blank entry picks the first assigned task.
    ''' </summary>
    Private Sub txtLT_ItemNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLT_ItemNo.KeyUp

        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ProcessText2(txtLT_ItemNo)

            ' A blank scan with assigned tasks present loads task 0 and jumps past both the item
            ' lookup and the search, since the pointer is already set.
            If txtLT_ItemNo.Text = "" Then
                If m_ReplenishmentTasksAssigned.Count > 0 Then
                    txtLT_ItemNo.Text = m_ReplenishmentTasksAssigned(0).item_no
                    m_PtrTo = 0
                    GoTo SkipToSearch
                Else
                    Exit Sub
                End If
            Else


                If clsGS1_128.ProcessingEnabled Then
                    clsGS1_128.Parse(txtLT_ItemNo.Text)
                    clsGS1_128.UpdateItemNoTextBox(txtLT_ItemNo)
                End If

                ' The product and SKU lookup works as on the from page, so a SKU scan is replaced
                ' by its item number before the search.
                If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> txtLT_ItemNo.Text Then
                    m_ProductInfo.Client = txtH_Client.Text
                    m_ProductInfo.ItemNo = txtLT_ItemNo.Text
                    If Not m_ProductInfo.RecordExists Then
                        m_SkuInfo.Client = txtH_Client.Text
                        m_SkuInfo.SkuNo = txtLT_ItemNo.Text
                        If Not m_SkuInfo.RecordExists Then
                            Sound_Error()
                            ErrorMsgBox("No such Item No " & txtLT_ItemNo.Text & " has been defined for client " & txtH_Client.Text & ".", Me.Text)
                            SetFocusTextbox(txtLT_ItemNo, False)
                            Exit Sub
                        Else
                            txtLT_ItemNo.Text = m_SkuInfo.ItemNo
                            m_ProductInfo.ItemNo = m_SkuInfo.ItemNo
                        End If
                    End If
                End If
            End If

            Dim ptr As Integer

            ' The pointer is reset first, so an item with no matching task leaves -1 and
            ' RefreshLocationToPage shows nothing.
            m_PtrTo = -1

            For ptr = 0 To m_ReplenishmentTasksAssigned.Count - 1
                ' The first assigned task with this item wins; later tasks for the same item are
                ' reached only through other means.
                If m_ReplenishmentTasksAssigned(ptr).item_no = txtLT_ItemNo.Text Then
                    m_PtrTo = ptr
                    Exit For
                End If
            Next

SkipToSearch:

            ' The page is cleared before it is refilled, so fields from the previously shown task
            ' do not remain when the search finds nothing.
            ClearLocationToPage()
            RefreshLocationToPage()
            SetFocusTextbox(txtLT_LocationTo, False)
        End If

    End Sub

    Private Sub txtLT_ItemNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLT_ItemNo.TextChanged

    End Sub

    Private Sub lblLF_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lblLF_ItemNo.KeyUp

    End Sub
    ''' <summary>
    ''' On Enter, resolves the putdown location, applying the check digit when enabled, and requires
    ''' it to equal the task's to location. Unlike the from page, it does not check availability
    ''' status.
    ''' </summary>
    Private Sub txtLT_LocationTo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLT_LocationTo.KeyUp

        If e.KeyCode = Windows.Forms.Keys.Enter Then

            ProcessText2(txtLT_LocationTo)
            m_Location = txtLT_LocationTo.Text

            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then

                m_PutdownLocation.Warehouse = g_UserProfile.Warehouse
                m_PutdownLocation.LocationWithCheckdigit = m_Location

                If m_PutdownLocation.Location = "" Then
                    Sound_Error()
                    ErrorMsgBox("Incorrect checkdigit specified for location.", Me.Text)
                    SetFocusTextbox(txtLT_LocationTo, False)
                    Exit Sub
                End If
            Else
                m_PutdownLocation.Warehouse = g_UserProfile.Warehouse
                m_PutdownLocation.Location = m_Location
            End If

            ' The resolved code, without its check digit, is what gets compared with the expected
            ' to location.
            m_Location = m_PutdownLocation.Location


            If m_Location <> txtLT_WOLocationTo.Text Then
                Sound_Error()
                ErrorMsgBox("Incorrect Location To.", Me.Text)
                SetFocusTextbox(txtLT_LocationTo, False)
                Exit Sub
            End If


            ' Moves focus to the quantity box, the last input before the replenishment is posted.
            SetFocusTextbox(txtLT_ActualQty, True)


        End If


    End Sub

    ''' <summary>
    ''' Pressing Enter in the quantity box and clicking the pickface button both run the same
    ''' ReplenishItemQty step.
    ''' </summary>
    Private Sub txtLT_ActualQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLT_ActualQty.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ReplenishItemQty()

        End If
    End Sub

    Private Sub btnLT_MobileToPickface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLT_MobileToPickface.Click
        ReplenishItemQty()
    End Sub
End Class
