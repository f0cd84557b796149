#Region "Option Statements"

Option Explicit On

#End Region


Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modSQLCE
Imports WMS_RF3.modUI


Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Form Events"

    ''' <summary>
    ''' Setup order matters: the list views get their columns before Refresh_D_ItemDescription runs,
    ''' every page is cleared before focus is placed, and captions are translated near the end.
    ''' </summary>
    Private Sub frmPicking_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Init the form dimensions if device is of different size from design layout
        modUI.InitFormSize(Me)

        ' Init the menu name and privilege
        modUI.InitMainMenu1(Me.mainMenu1, Me.PanelA, Me.PanelB)
        ' Every scanned entry field follows the device's ESC code setting. A new scan field needs
        ' its own line here.
        txtH_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtH_SONo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtH_WONo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS1_ShipmentNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS1_ETADate.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS1_ShippingMode.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS1_Carrier.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS1_Trucker.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS1_VehicleNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS1_VesselNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS1_ContainerNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS1_Supplier.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS2_AWBNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS2_HAWBNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS2_BOLNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS2_SOWarehouse.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS2_SODespatchStation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        cboTQ_PackPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTQ_ItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTQ_Location.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTQ_PalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        cboTSK_PackPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTSK_Location.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTSK_PalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTSK_SkuNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTS_SerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        '20140414 added
        cboTIS_PackPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTIS_Location.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTIS_PalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTIS_ItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTIS_SerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        cboTHB_PackPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTHB_CartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtU_CartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        ' Init the serial no location to be at the same as the location that normal w/o qty is visible
        Me.lblTQ_SDSerialNo.Location = Me.lblTQ_WOUOM.Location
        ' The serial label takes the exact place and size of the W/O UOM label, so the two overlap
        ' and only one is meant to show at a time.
        Me.lblTQ_SDSerialNo.Size = Me.lblTQ_WOUOM.Size
        Me.lblTQ_SDSerialNo.ForeColor = Color.Purple
        modUI.BoldOn(Me.lblTQ_SDSerialNo)

        ' init the Masked Edit Textbox for date format
        Me.txtA1_ExpiryDate.DateFormat = g_UserProfile.DateFormat
        Me.txtA1_MfgDate.DateFormat = g_UserProfile.DateFormat

        ' Init the lable to be transparent
        Me.lblTQ_SDSerialNo.SendToBack()

        ' Init the listview
        InitListView()

        InitTabCaptions()

        Me.MenuItem1.Text = modUI.ML_Text("Clear")
        Me.MenuItem2.Text = modUI.ML_Text("Get")

        Me.MenuItem1.Enabled = True
        Me.MenuItem2.Enabled = True

        With Me.cboD_ItemDisplayMode
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Tag = ""
        End With

        Me.lvwD_Listview.Items.Clear()
        Me.m_lvwD_ListviewPrivate.Items.Clear()
        ' The mode is set before the refresh below so the item list starts on description 1.
        m_D_ItemDescription_Mode = modMain.EnumMode.DESCRIPTION_1

        ' need refresh as the listview and listview columnheader is created One By One
        Me.Refresh_D_ItemDescription()

        Me.lvwTH_Listview.Items.Clear()
        ClearHeaderPage()
        ClearDetailPage()
        ClearTrxPage()
        ClearTrxHistoryPage()
        modUI.Process_frm_Load_ClientValidation(txtH_Client, m_ClientInfo)

        EnableDisablePickByOrderOptions()
        AssignClientVariables()


        ' ensure they are all not visible
        Me.btnTQ_Serial.Visible = False
        Me.btnTQ_ViewPallet.ForeColor = Color.Black

        ' The SKU, serial and item serial pages are reset only after the trx page is cleared.
        ResetTrxSKUPage()

        ' Init the mode for the trx Serial Page
        ResetTrxSerialPage()

        ' Init the mode for the trx Item Serial Page
        ResetTrxItemSerialPage()

        ' Only "OFF" and "ALT" are matched exactly. Any other value, including an empty one,
        ' selects the standard layout.
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_MODE")(1)

        If m_PalletLabelMode = "OFF" Then
            ' SETTING OFF
            m_PalletLabelName = ""
        ElseIf m_PalletLabelMode = "ALT" Then
            ' SETTING TO ALTERNATE REPORT LAYOUT
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_ALT")(1)
        Else
            ' SETTING TO STANDARD LAYOUT
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_STD")(1)
            ' Only the standard layout falls back to the built-in report name. An empty ALT
            ' setting leaves the label name empty, the same as OFF.
            If m_PalletLabelName = "" Then
                ' DEFAULT
                m_PalletLabelName = "SYSRPT - RF PICKING DESPATCH PALLET LABEL"
            End If
        End If

        ' Only with debugging on, the last SO or WO number this user opened is prefilled, chosen
        ' by the pick mode.
        If clsDebugInfo.DebugEnabled Then
            If Me.rbH_PickBySO.Checked = True Then
                Me.txtH_SONo.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_PICK_SO_NO")
            Else
                Me.txtH_WONo.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_PICK_WO_NO")
            End If
        End If

        ' Focus goes to the client first when none is set; otherwise it goes to the order number
        ' that matches the pick mode.
        If Me.txtH_Client.Text = "" Then
            modUI.SetFocusTextbox(Me.txtH_Client, False)
        Else
            If Me.rbH_PickBySO.Checked = True Then
                modUI.SetFocusTextbox(Me.txtH_SONo, False)
            Else
                modUI.SetFocusTextbox(Me.txtH_WONo, False)
            End If
        End If


        ' Set the Text Value according to the MultiLanguage Table
        modUI.ML_InitCaptions(Me)

        Refresh_cboD_ItemDisplayMode()

    End Sub
    Private Sub frmPicking_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        If Me.MinimizeBox = False Then
            modUI.CloseForm(Me)
        End If
    End Sub
#End Region

#Region "Tab Detail Selection Events"


#End Region

#Region "Initialization Part"
    ''' <summary>
    ''' Columns are positional: a row's sub-item n fills column n. Add new columns at the end, or
    ''' shift every sub-item index that fills this list.
    ''' </summary>
    Private Sub InitListView()

        ' for the D screen
        With Me.lvwD_Listview
            With .Columns
                .Add(modUI.LV_GridColumnHeader("#", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Qty Req", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Qty Picked", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Qty Open", -1, ""))
                .Add(modUI.LV_GridColumnHeader("UOM", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Grade", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Lot No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Batch No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Cust Lot", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Pallet", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Zone", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Location", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Desc", -1, ""))

                ' A width of zero hides the column but keeps its slot, so the row can still carry
                ' this value.
                .Add(modUI.LV_GridColumnHeader("RecNum", (CColW * 0), "")) ' 0 for hiding 

                .Add(modUI.LV_GridColumnHeader("Despatch", (CColW * 0), ""))
                .Add(modUI.LV_GridColumnHeader("Pallet To", (CColW * 0), ""))

                ' Start Data:20110131:Task:20110131_054_Outbound_RF_Picking_Conversion_Task
                .Add(modUI.LV_GridColumnHeader("Item Size", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Color", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Class", -1, ""))
                ' End Data:20110131:Task:20110131_054_Outbound_RF_Picking_Conversion_Task

                ' Start Data:20110202:Task:20110202_055_Outbound_RF_Picking_Conversion_Task_2 - Add Supplier
                .Add(modUI.LV_GridColumnHeader("Supplier", -1, ""))
                ' End Data:20110202:Task:20110202_055_Outbound_RF_Picking_Conversion_Task_2 - Add Supplier

                ' Start Data:20110207:Task:20110207_058_Outbound_RF_Picking_Conversion_Task_3 - Add OWNER, Country, PPQ PACKING, PPQ QTY
                .Add(modUI.LV_GridColumnHeader("Owner", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Country", -1, ""))
                .Add(modUI.LV_GridColumnHeader("PPQ Packing", -1, ""))
                .Add(modUI.LV_GridColumnHeader("PPQ Qty", -1, ""))
                ' End Data:20110207:Task:20110207_058_Outbound_RF_Picking_Conversion_Task_3

                ' Start Data:20110217:Task:20110217_061_Outbound_RF_Picking_Conversion_Task_4 - Add PH UDF
                .Add(modUI.LV_GridColumnHeader("PH UDF1", -1, ""))
                .Add(modUI.LV_GridColumnHeader("PH UDF2", -1, ""))
                .Add(modUI.LV_GridColumnHeader("PH UDF3", -1, ""))
                .Add(modUI.LV_GridColumnHeader("PH UDF4", -1, ""))
                .Add(modUI.LV_GridColumnHeader("PH UDF5", -1, ""))
                ' End Data:20110217:Task:20110217_061_Outbound_RF_Picking_Conversion_Task_4
                ' Start Data:20110819:Task:20110818_PM18_NRF-5 RFC000119 STOCK ADD EXPIRYMANUFACTUREDATE INFORMATION ON RF
                .Add(modUI.LV_GridColumnHeader("Expiry Date", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Mfg Date", -1, ""))
                ' End Data:20110819:Task:20110818_PM18_NRF-5 RFC000119 STOCK ADD EXPIRYMANUFACTUREDATE INFORMATION ON RF

                ' added 20140122
                .Add(modUI.LV_GridColumnHeader("Task/Act", (CColW * 0), ""))
                ' The task and activity numbers show at half a column width while the combined
                ' Task/Act column stays hidden.
                .Add(modUI.LV_GridColumnHeader("Task #", (CColW * 0.5), ""))
                .Add(modUI.LV_GridColumnHeader("Act #", (CColW * 0.5), ""))

                .Add(modUI.LV_GridColumnHeader("Remark", -1, ""))

                ' add on 20151105
                .Add(modUI.LV_GridColumnHeader("SO No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO Line No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF1", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF2", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF3", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF4", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF5", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF6", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF7", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF8", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF9", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SO UDF10", -1, ""))

                .Add(modUI.LV_GridColumnHeader("SD UDF1", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD UDF2", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD UDF3", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD UDF4", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD UDF5", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD UDF6", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD UDF7", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD UDF8", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD UDF9", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD UDF10", -1, ""))

                .Add(modUI.LV_GridColumnHeader("Receipt No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Serial Flag", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SD Serial No", -1, ""))

            End With
            .FullRowSelect = True
            .View = View.Details

        End With

        ' for the TH screen
        With Me.lvwTH_Listview
            ' Items and columns are cleared first so building this list again gives one set of
            ' columns.
            .Items.Clear()
            With .Columns
                .Clear()

                .Add(modUI.LV_GridColumnHeader("#", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Type", -1, ""))
                .Add(modUI.LV_GridColumnHeader("P/C/S No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Qty", -1, ""))

                .Add(modUI.LV_GridColumnHeader("SO No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("WO No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Time", -1, ""))
                .Add(modUI.LV_GridColumnHeader("UOM", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        ' for the TSK screen
        With Me.lvwTSK_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(modUI.LV_GridColumnHeader("#", -1, ""))
                .Add(modUI.LV_GridColumnHeader("SKU No", (CColW * 1.5), ""))
                .Add(modUI.LV_GridColumnHeader("Scan Qty", (CColW * 1), ""))
                .Add(modUI.LV_GridColumnHeader("Extended Qty", (CColW * 1), ""))

                .Add(modUI.LV_GridColumnHeader("Item No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Size", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Color", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Class", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Desc", -1, ""))

                .Add(modUI.LV_GridColumnHeader("LUOM Qty", -1, ""))
                ' The hidden line number keeps a row's link to its detail line without showing it.
                .Add(modUI.LV_GridColumnHeader("LV Line No", (CColW * 0), ""))
                .Add(modUI.LV_GridColumnHeader("Open Qty", -1, ""))

            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        ' for the TS screen
        With Me.lvwTS_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(modUI.LV_GridColumnHeader("Serial No", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        With Me.lvwTIS_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(modUI.LV_GridColumnHeader("Item No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Serial No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("LV Line No", (CColW * 0), ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        ' for the TPC screen
        With Me.lvwTPC_ListView
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(modUI.LV_GridColumnHeader("#", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Carton No", (CColW * 1.5), ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With


    End Sub
    Private Sub InitTabCaptions()

        ' Starts at -1 because it is incremented before the test, so the first tab is index 0.
        Dim i As Integer = -1 ' init it at the before zero

        For Each tabItem As TabPage In Me.TabControl1.TabPages ' (Some tab pages may not empty) 
            i = i + 1
            ' Tabs from index 19 on (the 20th tab onward) lose their caption. With 22 tabs, the
            ' last 3 show no text.
            If i > 18 Then
                tabItem.Text = ""
            End If
        Next

    End Sub

    ''' <summary>
    ''' Clearing the header marks the order as not read, so the user must scan an SO or WO again
    ''' before picking.
    ''' </summary>
    Private Sub ClearHeaderPage()

        Me.txtH_SONo.Text = "" 'Not a hidden textbox, it will remember the last entered string
        Me.txtH_WONo.Text = "" 'Not a hidden textbox, it will remember the last entered string

        ' If one clears the Header Page, it means that the WO (or SOs) is invalid (or changed)
        ' user must scan in a new WO (or SOs).

        SetRecordRead(False)

        Me.txtH_Status.Text = ""
        Me.txtH_Customer.Text = ""
        Me.txtH_CustomerName.Text = ""


    End Sub
    Private Sub ClearDetailPage()

        'reset the pallet variables
        If Me.lvwD_Listview.SelectedIndices.Count > 0 Then
            ' Only the first selected row is deselected before the detail fields are emptied.
            Me.lvwD_Listview.Items(Me.lvwD_Listview.SelectedIndices(0)).Selected = False
        End If

        Me.txtD_PalletNo.Text = "" 'Not a hidden textbox
        Me.txtD_Zone.Text = "" 'Not a hidden textbox
        Me.txtD_Location.Text = "" 'Not a hidden textbox
        Me.txtD_ItemDescription.Text = ""
        m_D_BatchNo = ""
        Me.txtD_QtyReq.Text = ""
        Me.txtD_QtyPicked.Text = ""
        Me.txtD_QtyBal.Text = ""
        Me.lblD_UOM.Text = ""

        ' The pick line is reset here and again in ClearTrxPage, so either clear alone leaves no
        ' pick line behind.
        m_PickLine.Clear()

    End Sub
    Private Sub ClearTrxPage()

        ' HB1
        If Me.txtTHB_CartonNo.Text = "" Then
            ' The pack pallet is cleared only when the carton field is already empty. So a first
            ' Clear with a carton scanned keeps the pallet for the next carton, and a second Clear
            ' empties the pallet as well.
            Me.cboTHB_PackPalletNo.Text = "" 'Not a hidden textbox, it will remember the last entered string HB1
            ' Both the typed text and the list selection are reset; clearing only the text could
            ' leave a list item selected.
            Me.cboTHB_PackPalletNo.SelectedIndex = -1
        End If

        Me.txtTHB_CartonNo.Text = "" 'Not a hidden textbox HB
        Me.txtTHB_ItemNo.Text = ""
        Me.txtTHB_SOQtyOpen.Text = ""
        Me.txtTHB_SOGrade.Text = ""
        Me.txtTHB_SOUOM.Text = ""
        Me.txtTHB_Qty.Text = ""
        Me.txtTHB_Grade.Text = ""
        Me.txtTHB_UOM.Text = ""

        ' Q1
        If Me.txtTQ_ItemDescription.Text = "" Then
            ' The same two-step clear as the carton page: while an item is loaded (description
            ' filled), the pack pallet and the View Pallet colour survive one Clear.
            Me.cboTQ_PackPalletNo.Text = "" 'Not a hidden textbox, it will remember the last entered string Q1
            Me.cboTQ_PackPalletNo.SelectedIndex = -1
            Me.btnTQ_ViewPallet.ForeColor = Color.Black
        End If
        Me.txtTQ_ItemNo.Text = "" 'Not a hidden textbox Q2
        Me.txtTQ_ItemDescription.Text = "" 'Q2
        Me.txtTQ_ItemDescription.Tag = "" 'Q2
        Me.txtTQ_WOQtyOpen.Text = ""
        Me.lblTQ_WOUOM.Text = ""

        Me.txtTQ_Grade.Text = ""
        Me.chkTQ_BondedStatus.Checked = False

        Me.btnTQ_Serial.Visible = False
        ' Qty and UOM become editable again on every clear, and the serial button is hidden.
        Me.txtTQ_Qty.ReadOnly = False
        Me.txtTQ_UOM.ReadOnly = False

        ' SD
        Me.lblTQ_SDSerialNo.Text = ""
        ' Sent behind again on every clear so the W/O UOM label it overlaps shows through.
        Me.lblTQ_SDSerialNo.SendToBack()

        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()
        ClearSOUDFPage()
        ClearSDUDFPage()

        Me.txtTQ_WOLocationFrom.Text = "" 'Not a hidden textbox Q3
        Me.txtTQ_WOZoneFrom.Text = "" 'Not a hidden textbox Q3
        Me.txtTQ_WOPalletFrom.Text = ""

        Me.txtTQ_Location.Text = "" 'Not a hidden textbox Q4
        Me.txtTQ_Location.ForeColor = Color.Black
        ' m_Location is cleared with the location box so the two stay in step.
        m_Location = ""
        Me.txtTQ_PalletNo.Text = "" 'Not a hidden textbox Q5
        Me.txtTQ_Qty.Text = "" 'Not a hidden textbox Q6


        m_PickLine.Clear()

        ' SKU
        If Me.txtTSK_Location.Text = "" And
           Me.txtTSK_PalletNo.Text = "" And
           Me.txtTSK_WOZoneFrom.Text = "" Then
            ' The pack pallet is kept unless location, pallet and zone are all empty already, so
            ' it takes one more Clear to drop it.
            Me.cboTSK_PackPalletNo.Text = "" 'Not a hidden textbox, it will remember the last entered string
            Me.cboTSK_PackPalletNo.SelectedIndex = -1
        End If
        Me.txtTSK_Location.Text = "" 'Not a hidden textbox
        Me.txtTSK_PalletNo.Text = "" 'Not a hidden textbox
        Me.txtTSK_WOZoneFrom.Text = "" 'Not a hidden textbox
        Me.txtTSK_SkuNo.Text = "" ' SKU

        If Me.txtTIS_Location.Text = "" And
           Me.txtTIS_PalletNo.Text = "" And
           Me.txtTIS_WOZoneFrom.Text = "" Then
            ' Same rule as the SKU page: the pack pallet is cleared only on a Clear that finds
            ' location, pallet and zone already blank.
            Me.cboTIS_PackPalletNo.Text = "" 'Not a hidden textbox, it will remember the last entered string
            Me.cboTIS_PackPalletNo.SelectedIndex = -1
        End If
        Me.txtTIS_Location.Text = "" 'Not a hidden textbox
        Me.txtTIS_PalletNo.Text = "" 'Not a hidden textbox
        Me.txtTIS_WOZoneFrom.Text = "" 'Not a hidden textbox
        Me.txtTIS_ItemNo.Text = "" ' CS
        Me.txtTIS_SerialNo.Text = "" ' CS

    End Sub

#End Region

#Region "Perform the trxs for CS"
    Private Function TIS_PostTrx_Processing() As Integer

        ' Every call stops here with an error sound, a warning and -1, so item-serial picks are
        ' never posted from this screen.
        If 1 = 1 Then
            modSound.Sound_Error()
            modUI.WarningMsgBox("Under development.", "Warning!")
            Return -1
        End If

        ' 20150709 CS: Cannot post overpick serial: BB3E TH
        ' First validate Serial No against the serial beg and end of the sku
        ' to enforce | TIS_txtSerialNo_LostFocus | scenario forcing of user to at least key in serial
        ' or check all serial no will equal to the item serial picked qty\
        ' 
        Dim processedCount As Integer = -999


        ' check if all items have been picked

        If Me.lvwTIS_Listview.Items.Count = 0 Then
            'RFC0000774 - call to post transaction even if items have not been picked by the user
            Return (0)
        End If


        ' check whether over pick is allowed

        Dim d As Integer = m_TIS_ItemNoCount.Count
        Dim key As String
        Dim value As Integer
        If m_ClientInfo.PickingAllowOverPickFlag = "N" Then
            For Each item In m_TIS_ItemNoCount
                key = item.Key
                value = item.Value
            Next
        End If


        For Each item In m_TIS_ItemNoCount
            key = item.Key
            value = item.Value
            If value = 0 Then
            End If
        Next


        For i As Integer = 0 To d
        Next i

        If rbH_PickBySO.Checked = True Then
            processedCount = PickSO_ItemSerial()
        Else
            processedCount = PickWO_ItemSerial()
        End If


        '------------------------
        ' DB Update Failure
        '------------------------
        If processedCount < 0 Then 'please don't touch/change this IF line. here only trap the -1 (error) condition 

            ' A negative count is the error result. Focus goes back to the item number so the user
            ' can post the remaining serials again.
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Only some transactions were processed. Please click POST TRX button to retry picking remaining Serials!", "DB Update Error")

            modUI.SetFocusTextbox(txtTIS_ItemNo, False)
            Return (processedCount)

        End If


        ' reset the serial nonumber to blank

        Me.txtTIS_ItemNo.Text = ""
        ' The item and serial entries are cleared only after a non-negative result, so a failed
        ' post leaves them in place for a retry.
        Me.txtTIS_SerialNo.Text = ""

        Return (processedCount)
    End Function

    Private Function PickSO_ItemSerial() As Integer

    End Function

    Private Function PickWO_ItemSerial() As Integer

    End Function

#End Region

#Region "Clear the Attributes Page"

    Private Sub ClearAttr1Page()
        Me.txtA1_BatchNo.Text = ""        '=== S1 need to check 20081117
        Me.txtA1_LotNo.Text = ""        '=== S1 need to check 20081117
        Me.txtA1_ExpiryDate.Text = ""    '=== S1 need to check 20081117
        Me.txtA1_MfgDate.Text = ""        '=== 20110818
        Me.txtA1_ItemClass.Text = ""    '=== S1 need to check 20081117
        Me.txtA1_ItemColor.Text = ""    '=== S1 need to check 20081117
        Me.txtA1_ItemSize.Text = ""     '=== S1 need to check 20081117
        Me.txtA1_CountryOrigin.Text = ""
        Me.txtA1_CustomLotNo.Text = ""    '=== S1 need to check 20081117

        ' The acknowledge box is hidden on every clear and shows again only if other code turns it
        ' on.
        Me.chkA1_Acknowledge.Visible = False   '=== 20081114

    End Sub
#End Region


End Class
