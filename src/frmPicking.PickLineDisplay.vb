' Partial form code that loads one pick line from the private detail list view into m_PickLine,
' then copies its fields onto the detail, task-start, quantity, attribute and UDF controls.
' GetNextPickLine chooses which row to load and hands its index to GetPickLineByPointer, which
' also records the line's task activity number as the lower bound for the next search. Loading a
' line also updates the shared m_ProductInfo, m_PalletInfo, m_PickingLocation and m_SDSerialNoInfo
' objects. Later handlers read those objects and the filled controls: the pallet scan check, the
' location and UOM popups, and the whole/loose quantity query.
#Region "Imports Statements"

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports NetworkPrintingHelper.ModPrinters
Imports WMS_RF3_ControlLibrary.CSStringComparisonHelper
Imports System.Math

#End Region

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm


    ''' <summary>
    ''' Reads row InPtr of the detail list view into m_PickLine and then pushes it onto the screen.
    ''' An index at or past the end clears m_PickLine and returns before any control is touched, so
    ''' the screen keeps the previous line's values.
    ''' </summary>
    Private Sub GetPickLineByPointer(ByVal InPtr As Integer)

        ' With an empty list, any InPtr of 0 or more takes this branch.
        If InPtr >= m_lvwD_ListviewPrivate.Items.Count Then
            m_PickLine.Clear()
            Exit Sub
        End If

        'M001 Code: To clear the data in other tabs when the detail tab was refreshed.

        'Add M001 Code
        ClearAttr1Page()
        ' The attribute and UDF pages are emptied before the row is read, so a field the row
        ' leaves blank cannot show the previous line's value.
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()
        ClearSOUDFPage()
        ClearSDUDFPage()

        With m_PickLine
            .ItemNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_NO).Text
            .ItemDescription = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_DESCRIPTION).Text
            .TaskActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_TASK_ACTIVITY_NO).Text)
            .TaskNo = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_TASK_NO).Text)
            .ActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ACTIVITY_NO).Text)
            ' GetNextPickLine uses this as the lowest task activity number it will consider, so
            ' the search moves forward through the lines and does not return to earlier ones.
            m_Previous_TaskActivityNo = .TaskActivityNo
            .PalletNoFrom = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PALLET_FROM).Text
            .ZoneFrom = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ZONE_FROM).Text
            .LocationFrom = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_LOCATION_FROM).Text
            .QtyReq = CDbl2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_QTY_REQ).Text)
            .QtyPicked = CDbl2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_QTY_PICKED).Text)
            ' The balance is derived, not read: required 10 and picked 4 give 6. There is no
            ' clamping, so picking more than required gives a negative balance.
            .QtyBal = .QtyReq - .QtyPicked
            .UOM = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_UOM).Text
            .PalletNoTo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PALLET_TO).Text
            .DespatchStation = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_DESPATCH_STATION).Text
            .Grade = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_GRADE).Text
            .LotNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_LOT_NO).Text
            .BatchNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_BATCH_NO).Text
            .CustomLotNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_CUSTOM_LOT_NO).Text
            .RecNum = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_REC_NUM).Text)
            .ItemSize = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_SIZE).Text
            .ItemColor = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_COLOR).Text
            .ItemClass = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_CLASS).Text
            .Supplier = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SUPPLIER).Text 'CR008
            .Owner = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_OWNER).Text '026
            .CountryOrigin = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_COUNTRY_ORIGIN).Text 'CR008
            .PPQPacking = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PPQ_PACKING).Text 'CR008
            .PPQQty = CDbl2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PPQ_QTY).Text) 'CR008
            .PH_UDF1 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PH_UDF1).Text 'UD001
            .PH_UDF2 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PH_UDF2).Text 'UD001
            .PH_UDF3 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PH_UDF3).Text 'UD001
            .PH_UDF4 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PH_UDF4).Text 'UD001
            .PH_UDF5 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PH_UDF5).Text 'UD001
            .Remark = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_REMARK).Text 'UD004
            ' Both dates are parsed with the user's profile date format, so the list view text
            ' must use that same format.
            .ExpiryDate = DBDateFromText(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat) 'TimeTapeEntry
            .MfgDate = DBDateFromText(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat) 'TimeTapeEntry


            .SONo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_NO).Text 'Workflow_Phase2
            .SOLineNo = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_WO_SO_LINE_NO).Text) 'Workflow_Phase2
            .SO_UDF1 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF1).Text 'Workflow_Phase2
            .SO_UDF2 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF2).Text 'Workflow_Phase2
            .SO_UDF3 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF3).Text 'Workflow_Phase2
            .SO_UDF4 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF4).Text 'Workflow_Phase2
            .SO_UDF5 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF5).Text 'Workflow_Phase2
            .SO_UDF6 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF6).Text 'Workflow_Phase2
            .SO_UDF7 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF7).Text 'Workflow_Phase2
            .SO_UDF8 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF8).Text 'Workflow_Phase2
            .SO_UDF9 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF9).Text 'Workflow_Phase2
            .SO_UDF10 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_UDF10).Text 'Workflow_Phase2
            .SD_UDF1 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF1).Text 'Workflow_Phase2
            .SD_UDF2 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF2).Text 'Workflow_Phase2
            .SD_UDF3 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF3).Text 'Workflow_Phase2
            .SD_UDF4 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF4).Text 'Workflow_Phase2
            .SD_UDF5 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF5).Text 'Workflow_Phase2
            .SD_UDF6 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF6).Text 'Workflow_Phase2
            .SD_UDF7 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF7).Text 'Workflow_Phase2
            .SD_UDF8 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF8).Text 'Workflow_Phase2
            .SD_UDF9 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF9).Text 'Workflow_Phase2
            .SD_UDF10 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_UDF10).Text 'Workflow_Phase2

            .ReceiptNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_RECEIPT_NO).Text
            .SerialNoFlag = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SERIAL_NO_FLAG).Text
            .SDSerialNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SD_SERIAL_NO).Text

            ' A blank serial leaves m_SDSerialNoInfo as it was for the previous line. Otherwise
            ' Client is reset only when the client or the serial differs, and SerialNo ends equal
            ' to the line's serial on both paths.
            If .SDSerialNo <> "" Then
                If m_SDSerialNoInfo.Client <> g_Client Or m_SDSerialNoInfo.SerialNo <> .SDSerialNo Then
                    m_SDSerialNoInfo.Client = g_Client
                    m_SDSerialNoInfo.SerialNo = .SDSerialNo
                Else
                    m_SDSerialNoInfo.SerialNo = .SDSerialNo
                End If
            End If
        End With
        ' m_ProductInfo is keyed by client and item and is only re-keyed when either one changes.
        ' Its SerialNoFlag and UOM list are read further down, so this must run before the
        ' quantity tab is filled.
        If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> m_PickLine.ItemNo Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = m_PickLine.ItemNo
        End If


        'Add M001 Code
        With m_PickLine
            ' These detail fields are filled whichever transaction tab is selected; the Select
            ' below fills only the controls of the active tab.
            txtD_PalletNo.Text = .PalletNoFrom
            txtD_Zone.Text = .ZoneFrom
            txtD_Location.Text = .LocationFrom
            txtD_QtyReq.Text = CStr(.QtyReq)
            txtD_QtyPicked.Text = CStr(.QtyPicked)
            txtD_QtyBal.Text = CStr(.QtyBal)
            lblD_UOM.Text = .UOM

            ' The task-start tab gets only pallet, location and zone, plus the picking-location
            ' and pallet context. Every other tab is treated as the quantity tab.
            Select Case m_SelectedTrxTab
                Case Tab.tabPageTaskStart
                    txtTSK_PalletNo.Text = .PalletNoFrom
                    txtTSK_Location.Text = .LocationFrom
                    txtTSK_WOZoneFrom.Text = .ZoneFrom
                    m_Location = .LocationFrom

                    'Pick To Pallet No
                    If cboTSK_PackPalletNo.Text = "" Then
                        cboTSK_PackPalletNo.Text = .PalletNoTo
                    End If

                    m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                    m_PickingLocation.Location = .LocationFrom

                    ' The pallet context is pointed at the line's source pallet and marked
                    ' NotYetLoaded, so a list loaded for an earlier pallet is not treated as
                    ' current.
                    m_PalletInfo.ListProcessingMode = ListProcessingMode.NotYetLoaded
                    m_PalletInfo.Client = txtH_Client.Text
                    m_PalletInfo.PalletNo = .PalletNoFrom

                Case Else
                    ' A scanned item is kept only if it already matches the line's item; a
                    ' mismatch is cleared so the operator must scan again.
                    If txtTQ_ItemNo.Text <> .ItemNo Then
                        txtTQ_ItemNo.Text = ""
                    End If
                    txtTQ_ItemDescription.Text = .ItemNo & " - " & .ItemDescription
                    ' Text shows "item - description" for display, while Tag holds the bare item
                    ' number.
                    txtTQ_ItemDescription.Tag = .ItemNo

                    txtTQ_WOQtyOpen.Text = CStr(.QtyBal)
                    lblTQ_WOUOM.Text = .UOM

                    ' The UOM field is replaced by the line's UOM when it is empty, when the
                    ' product's serial flag is in SERIAL_NO_FLAG_LIST_ANY_UOM, or when the
                    ' product's UOM list does not contain it. For example, a line in CTN with PCS
                    ' typed stays PCS if PCS is in the product's list and the flag is not in that
                    ' constant.
                    If txtTQ_UOM.Text <> .UOM Then

                        If txtTQ_UOM.Text = "" Then

                            txtTQ_UOM.Text = .UOM

                        Else

                            If InStr(SERIAL_NO_FLAG_LIST_ANY_UOM, m_ProductInfo.SerialNoFlag) > 0 Then

                                txtTQ_UOM.Text = .UOM

                            ElseIf m_ProductInfo.UOMListIndexOf(txtTQ_UOM.Text) < 0 Then

                                txtTQ_UOM.Text = .UOM

                            End If

                        End If

                    End If

                    txtTQ_Grade.Text = .Grade
                    ' Only the first character matters. A grade of B1 ticks the bonded box, while
                    ' A or an empty grade clears it, because Mid of an empty string is empty.
                    If Mid(txtTQ_Grade.Text, 1, 1) = "B" Then
                        chkTQ_BondedStatus.Checked = True
                    Else
                        chkTQ_BondedStatus.Checked = False
                    End If

                    txtTQ_WOPalletFrom.Text = .PalletNoFrom '20090430
                    txtTQ_WOLocationFrom.Text = .LocationFrom
                    txtTQ_WOZoneFrom.Text = .ZoneFrom

                    'Pick To Pallet No
                    m_Location = .LocationFrom

                    If cboTQ_PackPalletNo.Text = "" Then
                        cboTQ_PackPalletNo.Text = .PalletNoTo
                    End If

                    m_PickingLocation.Warehouse = g_UserProfile.Warehouse
                    m_PickingLocation.Location = .LocationFrom

                    m_PalletInfo.ListProcessingMode = ListProcessingMode.NotYetLoaded
                    m_PalletInfo.Client = txtH_Client.Text
                    m_PalletInfo.PalletNo = .PalletNoFrom

                    ' For flags Y, T and R, quantity and UOM are read-only and the serial label
                    ' shows the product's item. For O, quantity stays editable, UOM is locked and
                    ' the label shows the typed item. Any other flag hides the serial button,
                    ' unlocks both fields and shows "-".
                    Select Case m_ProductInfo.SerialNoFlag
                        Case "Y", "T", "R"
                            btnTQ_Serial.Visible = True
                            txtTQ_Qty.ReadOnly = True
                            lblTS_ItemNo.Text = m_ProductInfo.ItemNo
                            txtTQ_UOM.ReadOnly = True

                        Case "O"
                            btnTQ_Serial.Visible = True
                            txtTQ_Qty.ReadOnly = False
                            lblTS_ItemNo.Text = txtTQ_ItemNo.Text
                            txtTQ_UOM.ReadOnly = True
                        Case Else
                            btnTQ_Serial.Visible = False
                            txtTQ_Qty.ReadOnly = False
                            lblTS_ItemNo.Text = "-"
                            txtTQ_UOM.ReadOnly = False
                    End Select


            End Select

            txtA1_LotNo.Text = .LotNo '002
            txtA1_BatchNo.Text = .BatchNo
            txtA1_ExpiryDate.DateValue = .ExpiryDate 'TimeTapeEntry
            txtA1_MfgDate.DateValue = .MfgDate 'TimeTapeEntry
            txtA1_ItemClass.Text = .ItemClass
            txtA1_ItemColor.Text = .ItemColor
            txtA1_ItemSize.Text = .ItemSize
            txtA1_CountryOrigin.Text = .CountryOrigin 'CR008
            txtA1_CustomLotNo.Text = .CustomLotNo

            ' These measurements are not read from the list row, so they are always shown as -NA-
            ' here.
            txtA2_CatchWeight.Text = "-NA-"
            txtA2_ItemHeight.Text = "-NA-"
            txtA2_ItemWidth.Text = "-NA-"
            txtA2_ItemDepth.Text = "-NA-"
            txtA2_ItemWeight.Text = "-NA-"

            txtA2_PPQPacking.Text = .PPQPacking 'CR008
            txtA2_PPQQty.Text = CStr(.PPQQty) 'CR008

            txtA2_Supplier.Text = .Supplier 'CR008
            txtA2_Owner.Text = .Owner '026

            txtA3_UDF1.Text = .PH_UDF1 'UD001
            txtA3_UDF2.Text = .PH_UDF2 'UD001
            txtA3_UDF3.Text = .PH_UDF3 'UD001
            txtA3_UDF4.Text = .PH_UDF4 'UD001
            txtA3_UDF5.Text = .PH_UDF5 'UD001
            txtA4_LineRemark.Text = .Remark 'UD004

            txtSO_UDF1.Text = .SO_UDF1 'Workflow
            txtSO_UDF2.Text = .SO_UDF2 'Workflow
            txtSO_UDF3.Text = .SO_UDF3 'Workflow
            txtSO_UDF4.Text = .SO_UDF4 'Workflow
            txtSO_UDF5.Text = .SO_UDF5 'Workflow
            txtSO_UDF6.Text = .SO_UDF6 'Workflow
            txtSO_UDF7.Text = .SO_UDF7 'Workflow
            txtSO_UDF8.Text = .SO_UDF8 'Workflow
            txtSO_UDF9.Text = .SO_UDF9 'Workflow
            txtSO_UDF10.Text = .SO_UDF10 'Workflow

            txtSD_UDF1.Text = .SD_UDF1 'Workflow
            txtSD_UDF2.Text = .SD_UDF2 'Workflow
            txtSD_UDF3.Text = .SD_UDF3 'Workflow
            txtSD_UDF4.Text = .SD_UDF4 'Workflow
            txtSD_UDF5.Text = .SD_UDF5 'Workflow
            txtSD_UDF6.Text = .SD_UDF6 'Workflow
            txtSD_UDF7.Text = .SD_UDF7 'Workflow
            txtSD_UDF8.Text = .SD_UDF8 'Workflow
            txtSD_UDF9.Text = .SD_UDF9 'Workflow
            txtSD_UDF10.Text = .SD_UDF10 'Workflow

            ' The serial label is shown on top only for serial flag T with a serial present. By
            ' WO, the location and pallet come from the line; otherwise they come from
            ' m_SDSerialNoInfo, whose serial was set above.
            If .SerialNoFlag = "T" And .SDSerialNo <> "" Then
                lblTQ_SDSerialNo.Text = .SDSerialNo
                lblTQ_SDSerialNo.BringToFront()
                If rbH_PickByWO.Checked Then
                    txtTQ_ItemNo.Text = .ItemNo
                    txtTQ_Location.Text = .LocationFrom
                    txtTQ_PalletNo.Text = .PalletNoFrom
                Else
                    txtTQ_ItemNo.Text = .ItemNo
                    txtTQ_Location.Text = m_SDSerialNoInfo.Location
                    txtTQ_PalletNo.Text = m_SDSerialNoInfo.PalletNo
                End If
            Else
                lblTQ_SDSerialNo.Text = ""
                lblTQ_SDSerialNo.SendToBack()
            End If

        End With
        ' The acknowledgement checkboxes are refreshed last, after m_PickLine and the controls
        ' hold the new line.
        RefreshAcknowledgementCheckboxes()
    End Sub

    ''' <summary>
    ''' Selects the first row, in list order, whose task activity number is at least
    ''' m_Previous_TaskActivityNo and whose balance is above zero. If no row qualifies, it falls
    ''' back to row 0. For example, with the previous number 20 and rows (10, bal 5), (20, bal 0),
    ''' (30, bal 2), the third row is chosen.
    ''' </summary>
    Private Sub GetNextPickLine()
        'M001 Change Code
        If m_tabDetail_Dirty Then RefreshDetailPage()

        ' An empty list only clears m_PickLine, so the controls keep whatever they showed before.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            m_PickLine.Clear()
        Else

            Dim J As Integer ' Workflow_Phase2
            J = -1
            For i As Integer = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
                Dim LocalTaskActivityNo As Integer = CInt2(m_lvwD_ListviewPrivate.Items(i).SubItems(D_LV_TASK_ACTIVITY_NO).Text)
                Dim LocalQtyPicked As Double
                Dim LocalQtyBal As Double
                Dim LocalQtyReq As Double
                If LocalTaskActivityNo >= m_Previous_TaskActivityNo Then
                    LocalQtyReq = CDbl2(m_lvwD_ListviewPrivate.Items(i).SubItems(D_LV_QTY_REQ).Text)
                    LocalQtyPicked = CDbl2(m_lvwD_ListviewPrivate.Items(i).SubItems(D_LV_QTY_PICKED).Text)
                    LocalQtyBal = LocalQtyReq - LocalQtyPicked
                    If LocalQtyBal > 0 Then
                        J = i
                        Exit For
                    End If
                End If
            Next i

            ' With no open line at or after the previous task, row 0 is shown even if its balance
            ' is zero.
            If J < 0 Then J = 0
            '  Workflow_Phase2

            GetPickLineByPointer(J)
            ' This runs after GetPickLineByPointer, so the item field is always blank after moving
            ' to the next line, even if the item matched.
            txtTQ_ItemNo.Text = ""

            'Auto Fill Items
            If rbH_PickBySO.Checked And txtTQ_WOLocationFrom.Text = "" And txtTQ_WOPalletFrom.Text = "" Then
                ' The auto-fill runs only when picking by SO and the loaded line has neither a
                ' source location nor a source pallet.
                GetSOLineMatchingPallet() 'TS020 New Function
            End If

        End If


    End Sub



    ''' <summary>
    ''' Enter triggers a load, and GetRecord runs only when the SO number is non-empty after
    ''' ProcessText2 has handled the text.
    ''' </summary>
    Private Sub txtH_SONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_SONo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtH_SONo)
            If txtH_SONo.Text <> "" Then
                GetRecord()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same Enter-then-load sequence as the SO field, but for the WO number.
    ''' </summary>
    Private Sub txtH_WONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_WONo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtH_WONo)
            If txtH_WONo.Text <> "" Then
                GetRecord()
            End If
        End If
    End Sub

    ''' <summary>
    ''' In by-WO mode the line already fixes the location, so the button does nothing. By SO, the
    ''' popup lists the matching pallets for the current line's task activity number and writes the
    ''' choice into the location box.
    ''' </summary>
    Private Sub btnTQ_Location_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Location.Click
        If rbH_PickByWO.Checked Then
            Exit Sub
        End If
        m_LastActiveControlName = (CType(sender, Button)).Name


        'TS019 New Code - When By SO, Location Inquiry will show all available location pallet pack, serial no, lot no..
        g_frmPopup.PopupPickSOLineMatchingPallets(Me, txtTQ_Location, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)


    End Sub

    Private Sub btnTQ_Pick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Pick.Click
        PickItem()
    End Sub

    ''' <summary>
    ''' The popup is skipped when the UOM box is read-only, which the serial-flag rules above set
    ''' for flags Y, T, R and O.
    ''' </summary>
    Private Sub btnT_UOM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_UOM.Click
        m_LastActiveControlName = (CType(sender, Button)).Name
        Select Case m_LastActiveControlName
            Case "btnTQ_UOM"
                If txtTQ_UOM.ReadOnly Then Exit Sub
                g_frmPopup.PopupItemUOM(Me, txtTQ_UOM, txtH_Client.Text, txtTQ_ItemNo.Text)
        End Select
    End Sub

    Private Sub txtH_CustomerName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtH_CustomerName.TextChanged

    End Sub

    ''' <summary>
    ''' The current page is saved before switching, so code that returns to the earlier page can
    ''' find it.
    ''' </summary>
    Private Sub btnTQ_Item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_Item.Click

        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(Tab.tabPageTaskDetail2, True)

    End Sub

    ' CR # 011
    'Description : Validates that the item is taken from the pallet of the pick line before moving the cursor to the quantity field.

    Private Sub txtTQ_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_PalletNo.KeyUp
        ' Once the pallet checks below pass, the cursor moves to the quantity box.
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtTQ_PalletNo)

            'enhance to validate picking pallet no
            If m_ClientInfo.PickingRequirePickedPalletNoFlag = "N" Then
                If txtTQ_PalletNo.Text = "" Then
                    txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text
                    SetFocusTextbox(txtTQ_Qty, False)
                    Exit Sub
                End If
            End If

            ' A pallet other than the line's pallet is accepted only when the scanned value is the
            ' location field and that location is the line's. In that case it is swapped
            ' for the line's pallet. For example, scanning location A1 on a line from A1 turns
            ' into that line's pallet number.
            If txtTQ_PalletNo.Text <> txtTQ_WOPalletFrom.Text Then
                ' m_Location and txtTQ_WOLocationFrom are both set from the line's source location
                ' in GetPickLineByPointer, so the second test fails only if one of them has been
                ' changed since.
                If txtTQ_PalletNo.Text = txtTQ_Location.Text And m_Location = txtTQ_WOLocationFrom.Text Then
                    txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text
                Else
                    Sound_Error()
                    ErrorMsgBox("Item must be taken from pallet " & txtTQ_WOPalletFrom.Text & "!", "Error!")
                    SetFocusTextbox(txtTQ_PalletNo, False)
                    txtTQ_PalletNo.SelectAll()
                    Exit Sub
                End If
            End If
            ' Reached when the scan equals the line's pallet or has just been replaced by it.
            SetFocusTextbox(txtTQ_Qty, False)
        End If
    End Sub

    ''' <summary>
    ''' Opens the whole/loose query for the line's open quantity in the line's UOM. Calculate runs
    ''' after all four inputs are set and before the form is shown.
    ''' </summary>
    Private Sub btnTQ_QtyBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_QtyBal.Click
        m_LastActiveControlName = (CType(sender, Button)).Name

        m_frmQueryWholeLoose = OpenForm("frmQueryWholeLoose", True)

        m_frmQueryWholeLoose.Client = txtH_Client.Text
        m_frmQueryWholeLoose.ItemNo = txtTQ_ItemNo.Text
        m_frmQueryWholeLoose.InUOM = lblTQ_WOUOM.Text
        m_frmQueryWholeLoose.InQty = CDbl2(txtTQ_WOQtyOpen.Text)
        m_frmQueryWholeLoose.Calculate()

        m_frmQueryWholeLoose.Show()
        m_frmQueryWholeLoose.BringToFront()

    End Sub

End Class
