' Turns a scanned SKU into the current pick line and runs the serial-number scan page of the
' picking form. TSK_GetSKUNoRecord checks the header client, the SKU and that detail rows exist.
' It resolves the SKU through m_SkuInfo and m_ProductInfo, then copies the first matching detail
' row into m_PickLine and onto the transaction and attribute fields. The start-scan handler checks
' those transaction fields before it opens the serial panel. The panel is left either by abort,
' which calls ResetTrxSerialPage, or by post, which calls TS_PostTrx_Processing and clears the
' page only on success. Abort, reset and a successful post each return the buttons to the idle
' state, where only Start is enabled.
Imports NetworkPrintingHelper
Imports WMS_RF3_ClassLibrary.modFunctions
Imports WMS_RF3_ClassLibrary.modGlobalVariables
Imports WMS_RF3_ControlLibrary
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Math
Imports System.Object
Imports System.Int32
Imports WMS_RF3_ClassLibrary

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Functions & Subroutines - Entry Point"


    ''' <summary>
    ''' Checks the header and the SKU, resolves the SKU to an active item, then loads the first
    ''' outstanding detail row for it into m_PickLine and the form. Returns a negative code on each
    ''' failure (-1 client, -2 SKU, -6 no rows, -7 unknown SKU or no matching row, -8 inactive SKU,
    ''' -9 inactive item) and m_eFuncError.NO_ERROR on success; every failure sounds an error, shows
    ''' a message and moves focus first.
    ''' </summary>
    Private Function TSK_GetSKUNoRecord() As Integer
        'This function will get the info for the SKU No

        Dim bMatchFound As Boolean
        Dim iLvwD_ItemIndex As Integer

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            ' The current page is saved as previous before jumping to the header page, where focus
            ' is put on the client box.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(eTabControlPage.HEADER, True)
            SetFocusTextbox(txtH_Client)
            Return -1
        End If

        If txtTSK_SkuNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("SKU No must be specified.", Me.Text)
            SetFocusTextbox(txtTSK_SkuNo)
            Return -2
        End If

        ' An empty detail list means nothing is left to pick; the message names a Sales Order or a
        ' Picking Work Order according to the pick-by-SO option.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            If rbH_PickBySO.Checked = True Then
                Sound_Error()
                ErrorMsgBox("There are no outstanding items in the Sales Order!", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox("There are no outstanding items in the Picking Work Order!", Me.Text)
            End If
            SetFocusTextbox(txtTSK_SkuNo)
            Return -6
        End If

        ' From here on, each early return hides the wait cursor again before leaving.
        ShowWaitCursor()

        ' ItemNo is read straight after Client and SkuNo are set; an empty ItemNo is taken to mean
        ' the SKU is unknown, and the SKU box is cleared for a rescan.
        m_SkuInfo.Client = txtH_Client.Text
        m_SkuInfo.SkuNo = txtTSK_SkuNo.Text

        If m_SkuInfo.ItemNo = "" Then
            Sound_Error()
            ErrorMsgBox(txtTSK_SkuNo.Text & " is not a valid SKU number.", Me.Text)
            txtTSK_SkuNo.Text = ""
            SetFocusTextbox(txtTSK_SkuNo)
            HideWaitCursor()
            Return -7
        End If

        ' Both the SKU record and the item it points to must be ACTIVE; the SKU status is checked
        ' first, then the product record.
        If m_SkuInfo.ItemStatus <> "ACTIVE" Then
            Sound_Error()
            ErrorMsgBox(txtTSK_SkuNo.Text & " is an SKU number for the " & _
                        m_SkuInfo.ItemNo & " item which is currently in " & _
                        m_SkuInfo.ItemStatus & " status. Only " & _
                        "items with ACTIVE status can be transacted.", Me.Text)
            txtTSK_SkuNo.Text = ""
            SetFocusTextbox(txtTSK_SkuNo)
            HideWaitCursor()
            Return -8
        End If

        ' m_ProductInfo is pointed at the same client and the SKU's item before its own status is
        ' read.
        m_ProductInfo.Client = txtH_Client.Text
        m_ProductInfo.ItemNo = m_SkuInfo.ItemNo
        If m_ProductInfo.Status <> "ACTIVE" Then
            Sound_Error()
            ErrorMsgBox("Item " & m_SkuInfo.ItemNo & _
                        " for SKU number " & txtTSK_SkuNo.Text & _
                        " is currently in " & _
                        m_ProductInfo.Status & " status. Only " & _
                        "items with ACTIVE status can be " & _
                        "transacted.", Me.Text)
            txtTSK_SkuNo.Text = ""
            SetFocusTextbox(txtTSK_SkuNo)
            HideWaitCursor()
            Return -9
        End If

        HideWaitCursor()

        ' The item fields show the product record and are filled before any detail row is matched.
        txtTSK_ItemNo.Text = m_ProductInfo.ItemNo
        txtTSK_ItemDescription.Text = m_ProductInfo.ItemDescription

        ' m_PickLine is cleared first, so no field from an earlier pick survives when no row
        ' matches.
        m_PickLine.Clear()

        bMatchFound = False
        ' Rows are scanned in list order and the first one MatchLvwDSkuItem accepts wins.
        ' bMatchFound is overwritten on each pass, and Exit For stops at a match, so it ends True
        ' only when a row matched.
        For iLvwD_ItemIndex = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
            bMatchFound = MatchLvwDSkuItem(iLvwD_ItemIndex, m_SkuInfo.ItemNo, txtTSK_SkuNo.Text)
            If bMatchFound Then
                With m_PickLine
                    .ItemNo = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_ITEM_NO).Text
                    .ItemDescription = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_ITEM_DESCRIPTION).Text
                    .TaskActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_TASK_ACTIVITY_NO).Text)
                    .TaskNo = CInt2(m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_TASK_NO).Text)
                    .ActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_ACTIVITY_NO).Text)
                    m_Previous_TaskActivityNo = .TaskActivityNo
                    .PalletNoFrom = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_PALLET_FROM).Text
                    .ZoneFrom = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_ZONE_FROM).Text
                    .LocationFrom = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_LOCATION_FROM).Text
                    .QtyReq = CDbl2(m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_QTY_REQ).Text)
                    .QtyPicked = CDbl2(m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_QTY_PICKED).Text)
                    ' The balance still to pick is required minus picked; for example 10 required
                    ' and 4 picked gives 6, shown both as the qty to pick and as the open
                    ' work-order qty.
                    .QtyBal = .QtyReq - .QtyPicked
                    .UOM = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_UOM).Text
                    .PalletNoTo = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_PALLET_TO).Text
                    .DespatchStation = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_DESPATCH_STATION).Text
                    .Grade = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_GRADE).Text
                    .LotNo = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_LOT_NO).Text
                    .BatchNo = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_BATCH_NO).Text
                    .CustomLotNo = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_CUSTOM_LOT_NO).Text
                    .RecNum = CInt2(m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_REC_NUM).Text)
                    ' Size, colour, class, supplier, owner, origin, packing, UDFs, remark and
                    ' dates are read from lvwOI_Listview at the same row index as the matched
                    ' detail row.
                    .ItemSize = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_ITEM_SIZE).Text
                    .ItemColor = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_ITEM_COLOR).Text
                    .ItemClass = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_ITEM_CLASS).Text
                    .Supplier = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_SUPPLIER).Text
                    .Owner = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_OWNER).Text
                    .CountryOrigin = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_COUNTRY_ORIGIN).Text
                    .PPQPacking = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_PPQ_PACKING).Text
                    .PPQQty = CDbl2(lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_PPQ_QTY).Text)
                    .PH_UDF1 = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_UDF1).Text
                    .PH_UDF2 = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_UDF2).Text
                    .PH_UDF3 = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_UDF3).Text
                    .PH_UDF4 = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_UDF4).Text
                    .PH_UDF5 = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_UDF5).Text
                    .Remark = lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_REMARK).Text
                    ' Expiry and manufacture dates are parsed from the list text with the date
                    ' format in the user's profile.
                    .ExpiryDate = DBDateFromText(lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat)
                    .MfgDate = DBDateFromText(lvwOI_Listview.Items(iLvwD_ItemIndex).SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat)
                    .SONo = m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_SO_NO).Text
                    .SOLineNo = CInt2(m_lvwD_ListviewPrivate.Items(iLvwD_ItemIndex).SubItems(D_LV_WO_SO_LINE_NO).Text)

                    txtOI_PalletNoFrom.Text = .PalletNoFrom
                    txtOI_ZoneFrom.Text = .ZoneFrom
                    txtOI_LocationFrom.Text = .LocationFrom
                    txtOI_ItemNo.Text = .ItemNo
                    txtOI_QtyToPick.Text = .QtyBal
                    lblOI_UOM.Text = .UOM

                    txtTQ_ItemDescription.Text = .ItemNo & " - " & .ItemDescription
                    txtTQ_ItemDescription.Tag = .ItemNo
                    txtTQ_WOQtyOpen.Text = .QtyBal
                    lblTQ_WOUOM.Text = .UOM
                    ' The operator's UOM is kept only when it is non-empty and found in the
                    ' product's UOM list. A blank box, or a UOM the product lacks, becomes the
                    ' line UOM, while a listed alternative stays.
                    If txtTQ_UOM.Text <> .UOM Then
                        If txtTQ_UOM.Text = "" Then
                            txtTQ_UOM.Text = .UOM
                        ElseIf m_ProductInfo.UOMListIndexOf(txtTQ_UOM.Text) < 0 Then
                            txtTQ_UOM.Text = .UOM
                        End If
                    End If
                    txtTQ_Grade.Text = .Grade
                    ' A grade starting with B ticks the bonded box, e.g. B2 is bonded while A1 or
                    ' a blank grade is not.
                    If Mid(txtTQ_Grade.Text, 1, 1) = "B" Then
                        chkTQ_BondedStatus.Checked = True
                    Else
                        chkTQ_BondedStatus.Checked = False
                    End If
                    txtTQ_WOPalletFrom.Text = .PalletNoFrom
                    txtTQ_WOLocationFrom.Text = .LocationFrom
                    txtTQ_WOZoneFrom.Text = .ZoneFrom
                    txtA1_LotNo.Text = .LotNo
                    txtA1_BatchNo.Text = .BatchNo
                    txtA1_ExpiryDate.DateValue = .ExpiryDate
                    txtA1_MfgDate.DateValue = .MfgDate
                    txtA1_ItemClass.Text = .ItemClass
                    txtA1_ItemColor.Text = .ItemColor
                    txtA1_ItemSize.Text = .ItemSize
                    txtA1_CountryOrigin.Text = .CountryOrigin
                    txtA2_Owner.Text = .Owner
                    txtA1_CustomLotNo.Text = .CustomLotNo
                    txtA3_UDF1.Text = .PH_UDF1
                    txtA3_UDF2.Text = .PH_UDF2
                    txtA3_UDF3.Text = .PH_UDF3
                    txtA3_UDF4.Text = .PH_UDF4
                    txtA3_UDF5.Text = .PH_UDF5
                    txtA4_LineRemark.Text = .Remark
                    ' A pack pallet already chosen on the transaction page is kept; only a blank
                    ' one takes the line's pallet-to value.
                    If cboTQ_PackPalletNo.Text = "" Then
                        cboTQ_PackPalletNo.Text = .PalletNoTo
                    End If
                End With
                ' In pick-by-SO mode, a line with neither a from location nor a from pallet is
                ' handed to GetSOLineMatchingPallet.
                If rbH_PickBySO.Checked = True And txtTQ_WOLocationFrom.Text = "" And txtTQ_WOPalletFrom.Text = "" Then
                    GetSOLineMatchingPallet()
                End If
                Exit For
            End If
        Next

        ' When no row matched, the message names the SO or WO number from the header and focus
        ' goes to the item box.
        If bMatchFound = False Then
            If rbH_PickBySO.Checked = True Then
                Sound_Error()
                ErrorMsgBox("There is no outstanding pick qty for this item " & txtTQ_ItemNo.Text & " in the Sales Order " & txtH_SONo.Text & "!", Me.Text)
            Else
                Sound_Error()
                ErrorMsgBox("There is no outstanding pick qty for this item " & txtTQ_ItemNo.Text & " in the Picking Work Order " & txtH_WONo.Text & "!", Me.Text)
            End If
            SetFocusTextbox(txtTQ_ItemNo)
            Return -7
        End If

        ' The default qty depends on the UOM: when the transaction UOM equals the SKU's base UOM,
        ' the SKU's ConvertQty is used, otherwise 1. E.g. with base UOM EA and ConvertQty 12, a
        ' UOM of EA gives 12 and CTN gives 1.
        If txtTSK_SkuNo.Text <> "" Then
            If txtTQ_UOM.Text = m_SkuInfo.BaseUOM Then
                txtTQ_Qty.Text = m_SkuInfo.ConvertQty
            Else
                txtTQ_Qty.Text = 1
            End If
        End If

        ' Focus goes to the first of location, pallet and qty that is still blank, or to UOM when
        ' all three are filled.
        If txtTQ_Location.Text = "" Then
            SetFocusTextbox(txtTQ_Location)
        ElseIf txtTQ_PalletNo.Text = "" Then
            SetFocusTextbox(txtTQ_PalletNo)
        ElseIf txtTQ_Qty.Text = "" Then
            SetFocusTextbox(txtTQ_Qty)
        Else
            SetFocusTextbox(txtTQ_UOM)
        End If

        Return m_eFuncError.NO_ERROR

    End Function

#End Region

#Region "Event Handlers - SERIAL NO PAGE"

    ''' <summary>
    ''' Checks the transaction fields in order (pack pallet, item, location, pallet, UOM) and stops
    ''' at the first gap, reporting it and returning to the transaction page. When all are present,
    ''' it opens the serial panel in scan mode with an empty grid.
    ''' </summary>
    Private Sub btnTS_StartScan_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_StartScan.Click
        'This function will start the serial no scan

        If cboTQ_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pack Pallet No must be specified.", Me.Text)
            cboTQ_PackPalletNo.Focus()
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(eTabControlPage.TRANSACTION, True)
            Exit Sub
        End If


        ' The item counts as given only when the description's Tag, the description text and the
        ' item box are all non-empty; Tag holds the item number set when a pick line loads.
        If txtTQ_ItemDescription.Tag = "" Or txtTQ_ItemDescription.Text = "" Or txtTQ_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_ItemNo)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(eTabControlPage.TRANSACTION, True)
            Exit Sub
        End If

        If txtTQ_Location.Text = "" Then
            ' When picking by work order with the client's PickByWOAllowBlankLocationFlag at Y, a
            ' blank location is filled from the work order's from location and also copied into
            ' m_Location, instead of being rejected.
            If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                txtTQ_Location.Text = txtTQ_WOLocationFrom.Text
                m_Location = txtTQ_WOLocationFrom.Text
            Else
                Sound_Error()
                ErrorMsgBox("Location From must be specified.", Me.Text)
                SetFocusTextbox(txtTQ_Location)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(eTabControlPage.TRANSACTION, True)
                Exit Sub
            End If
        End If

        If txtTQ_PalletNo.Text = "" Then
            ' The same work-order rule fills a blank pallet from the work order's from pallet.
            If rbH_PickByWO.Checked = True And m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
                txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text
            Else
                Sound_Error()
                ErrorMsgBox("Pallet From must be specified.", Me.Text)
                SetFocusTextbox(txtTQ_PalletNo)
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(eTabControlPage.TRANSACTION, True)
                Exit Sub
            End If
        End If

        If txtTQ_UOM.Text = "" Then
            Sound_Error()
            ErrorMsgBox("UOM must be specified.", Me.Text)
            SetFocusTextbox(txtTQ_UOM)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(eTabControlPage.TRANSACTION, True)
            Exit Sub
        End If

        Panel_TS.Enabled = True
        cboTS_ActionMode.SelectedIndex = 0    'Set initially to Scan Mode
        lvwTS_Listview.Items.Clear()
        txtTS_SerialNo.Text = ""
        txtTS_ScanQtyTotal.Text = ""
        ' Start is disabled while a scan is open, leaving Abort and Post as the ways out of the
        ' panel.
        btnTS_StartScan.Enabled = False
        btnTS_AbortScan.Enabled = True
        btnTS_PostTrx.Enabled = True
        SetFocusTextbox(txtTS_SerialNo)
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the grid holds serials, with the second button as the
    ''' default. Any answer other than Yes keeps the scan open, and an empty grid resets at once.
    ''' </summary>
    Private Sub btnTS_AbortScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_AbortScan.Click

        If lvwTS_Listview.Items.Count > 0 Then
            Sound_Attention()
            If YesNoMsgBox("Serials in the grid have not been posted into the server. Are you sure you want to abort and lose all these serials?", "Confirm Abort", eMsgBoxDefaultButton.SECOND_BUTTON) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        ResetTrxSerialPage()

    End Sub

    ''' <summary>
    ''' Returns the serial page to its idle state: cleared inputs and grid, scan mode, panel
    ''' disabled, and only Start enabled.
    ''' </summary>
    Private Sub ResetTrxSerialPage()
        txtTS_SerialNo.Text = ""
        txtTS_ScanQtyTotal.Text = ""
        lvwTS_Listview.Items.Clear()
        cboTS_ActionMode.SelectedIndex = 0
        Panel_TS.Enabled = False
        btnTS_StartScan.Enabled = True
        btnTS_AbortScan.Enabled = False
        btnTS_PostTrx.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks the pack pallet, then posts the scanned serials through TS_PostTrx_Processing.
    ''' </summary>
    Private Sub btnTS_PostTrx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTS_PostTrx.Click

        If cboTQ_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pack Pallet No must be specified.", Me.Text)
            cboTQ_PackPalletNo.Focus()
            Exit Sub
        End If

        Dim iErrCode As Integer

        iErrCode = TS_PostTrx_Processing()
        ' On failure the grid and buttons are left untouched, so the same serials can be posted
        ' again with POST TRX to resume.
        If iErrCode <> m_eFuncError.NO_ERROR Then
            Sound_Error()
            ErrorMsgBox("Database was only partially updated. Please click POST TRX button to resume transaction posting!", "DB Update Error")
            SetFocusTextbox(txtTS_SerialNo)
        Else
            ' On success the page is emptied and returned to the idle state.
            txtTS_SerialNo.Text = ""
            lvwTS_Listview.Items.Clear()
            txtTS_ScanQtyTotal.Text = ""
            If cboTS_ActionMode.SelectedIndex <> 0 Then
                cboTS_ActionMode.SelectedIndex = 0
            End If
            Panel_TS.Enabled = False
            btnTS_StartScan.Enabled = True
            btnTS_AbortScan.Enabled = False
            btnTS_PostTrx.Enabled = False

            ' Goes back to the transaction page when either an SO or a WO number is present in the
            ' header.
            If Not txtH_SONo.Text = "" Or Not txtH_WONo.Text = "" Then
                SwitchTabPage(eTabControlPage.TRANSACTION, True)
            End If

        End If


    End Sub

#End Region

End Class
