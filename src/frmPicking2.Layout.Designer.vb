Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New WMS_RF3_ControlLibrary.CSTabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.PanelB = New System.Windows.Forms.Panel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.tabHistory = New System.Windows.Forms.TabPage
        Me.tabUndo = New System.Windows.Forms.TabPage
        Me.tabAttribute1 = New System.Windows.Forms.TabPage
        Me.tabAttribute2 = New System.Windows.Forms.TabPage
        Me.tabTrxQty_orig = New System.Windows.Forms.TabPage
        Me.tabTrxCarton = New System.Windows.Forms.TabPage
        Me.tabTrxSerial = New System.Windows.Forms.TabPage
        Me.tabTrxItemSerial = New System.Windows.Forms.TabPage
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_WONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_WONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtH_CustomerName = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.dtpH_DlvrDate = New WMS_RF3_ControlLibrary.CSDateTimePicker
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Customer = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblOI_LocationFrom = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOI_ZoneFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtOI_LocationFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblOI_PalletNoFrom = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOI_PalletNoFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblOI_QtyToPick = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOI_QtyToPick = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblOI_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblOI_ItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOI_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnOI_Refresh = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwOI_Listview = New System.Windows.Forms.ListView
        Me.CsLabel9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_CountryOrigin = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA1_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemSize = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemColor = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemClass = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_MfgDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.CsLabel2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ExpiryDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.CsLabel1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_LotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA2_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel23 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnA3_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.txtA3_UDF5 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtA3_UDF4 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtA3_UDF3 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtA3_UDF2 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtA3_UDF1 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3_UDF1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboOI_ItemDisplayMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.txtTQ_WOZoneFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtA1_CustomLotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtA2_Owner = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabTrxSKU = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtTSK_WOZoneFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTSK_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTSK_Location = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTSK_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTSK_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboTSK_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTSK_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_Attr = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_PalletFrom = New WMS_RF3_ControlLibrary.CSButton
        Me.lblTS_SerialsFor = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblTS_ItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTS_AbortScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTS_StartScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTS_PostTrx = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel_TS = New System.Windows.Forms.Panel
        Me.lblTS_TotalQty = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTS_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.lvwTS_Listview = New System.Windows.Forms.ListView
        Me.cboTS_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblTS_SerialNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTQ_Serial = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel_TSK = New System.Windows.Forms.Panel
        Me.txtTSK_SkuNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel37 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTSK_AbortScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_StartScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_PostTrx = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwTSK_Listview = New System.Windows.Forms.ListView
        Me.cboTSK_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.CsLabel36 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTSK_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtTSK_UOM = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnTSK_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTSK_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.chkTSK_BondedStatus = New System.Windows.Forms.CheckBox
        Me.txtTSK_Grade = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTSK_Qty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.lblTSK_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTSK_WOQtyOpen = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTSK_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabAttribute4 = New System.Windows.Forms.TabPage
        Me.txtA4_LineRemark = New System.Windows.Forms.TextBox
        Me.btnA4_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.lblA4_LineRemark = New WMS_RF3_ControlLibrary.CSLabel
        Me.chkA1_Acknowledge = New System.Windows.Forms.CheckBox
        Me.chkA2_Acknowledge = New System.Windows.Forms.CheckBox
        Me.chkA3_Acknowledge = New System.Windows.Forms.CheckBox
        Me.chkA4_Acknowledge = New System.Windows.Forms.CheckBox
        Me.btnTIS_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboTIS_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTIS_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton8 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton9 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton10 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton11 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton12 = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel_TIS = New System.Windows.Forms.Panel
        Me.txtTIS_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel38 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboTIS_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lvwTIS_Listview = New System.Windows.Forms.ListView
        Me.txtTIS_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel39 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnTIS_AbortScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTIS_StartScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTIS_PostTrx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTIS_PalletFrom = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTIS_WOZoneFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTIS_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTIS_Location = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTIS_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTIS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel40 = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabOrderItems = New System.Windows.Forms.TabPage
        Me.tabOrderItemDetails = New System.Windows.Forms.TabPage
        Me.tabTrxQty = New System.Windows.Forms.TabPage
        Me.CsLabel33 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel32 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel31 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel30 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel21 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_CatchWeight = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel24 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_PPQQty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel25 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_PPQPacking = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel26 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemWeight = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel27 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemDepth = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel28 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemWidth = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel29 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemHeight = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.lblTH_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTH_WONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTH_Qty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTH_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTH_SCPNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblTH_SCPType = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwTH_Listview = New System.Windows.Forms.ListView
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtU_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label34 = New WMS_RF3_ControlLibrary.CSLabel
        Me.pnlU_Input = New System.Windows.Forms.Panel
        Me.lblU_SerialNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblU_PalletNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_PalletQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblU_PalletQty = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblU_CartonNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtU_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblU_CartonQty = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_CartonQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnU_UnPick = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_ClosePick = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_SONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_SONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.rbH_PickByWO = New System.Windows.Forms.RadioButton
        Me.rbH_PickBySO = New System.Windows.Forms.RadioButton
        Me.btnTQ_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboTQ_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTQ_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTQ_WOUOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTQ_WOQtyOpen = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTQ_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.chkTQ_BondedStatus = New System.Windows.Forms.CheckBox
        Me.txtTQ_Grade = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnTQ_Pick = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTQ_Qty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.txtTQ_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.CsLabel17 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel18 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTQ_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_WOLocationFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTQ_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.tabShipment1 = New System.Windows.Forms.TabPage
        Me.txtS1_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_Supplier = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_ContainerNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_ContainerNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_VesselNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_VesselNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_VehicleNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_VehicleNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_Trucker = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_Trucker = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_Carrier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_Carrier = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_ShippingMode = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_ShippingMode = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_ETADate = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_ETADate = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_ShipmentNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_ShipmentNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabShipment2 = New System.Windows.Forms.TabPage
        Me.txtS2_SODespatchStation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_RcCheckinStation = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_SOWarehouse = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_RcWarehouse = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_BOLNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_BOLNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_HAWBNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_HAWBNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_AWBNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_AWBNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTQ_Location = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnA1_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_UOM = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTQ_WOPalletFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel35 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTQ_Item = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_QtyBal = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA1_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA1_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Attr = New WMS_RF3_ControlLibrary.CSButton
        Me.tabAttribute3 = New System.Windows.Forms.TabPage
        Me.lvwID_Listview = New System.Windows.Forms.ListView
        Me.lvwTQ_ListView = New System.Windows.Forms.ListView
        Me.txtTQ_Value = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTQ_Param = New WMS_RF3_ControlLibrary.CSButton
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.tabOrderItems.SuspendLayout()
        Me.tabOrderItemDetails.SuspendLayout()
        Me.tabTrxQty.SuspendLayout()
        Me.tabTrxQty_orig.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabAttribute1.SuspendLayout()
        Me.tabAttribute2.SuspendLayout()
        Me.tabAttribute3.SuspendLayout()
        Me.tabAttribute4.SuspendLayout()
        Me.tabShipment1.SuspendLayout()
        Me.tabShipment2.SuspendLayout()
        Me.tabHistory.SuspendLayout()
        Me.tabTrxSKU.SuspendLayout()
        Me.Panel_TSK.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabTrxSerial.SuspendLayout()
        Me.Panel_TS.SuspendLayout()
        Me.tabTrxItemSerial.SuspendLayout()
        Me.Panel_TIS.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tabTrxCarton.SuspendLayout()
        Me.tabUndo.SuspendLayout()
        Me.pnlU_Input.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Clear"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Get"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabHeader)
        Me.TabControl1.Controls.Add(Me.tabOrderItems)
        Me.TabControl1.Controls.Add(Me.tabOrderItemDetails)
        Me.TabControl1.Controls.Add(Me.tabTrxQty)
        Me.TabControl1.Controls.Add(Me.tabTrxQty_orig)
        Me.TabControl1.Controls.Add(Me.tabAttribute1)
        Me.TabControl1.Controls.Add(Me.tabAttribute2)
        Me.TabControl1.Controls.Add(Me.tabAttribute3)
        Me.TabControl1.Controls.Add(Me.tabAttribute4)
        Me.TabControl1.Controls.Add(Me.tabShipment1)
        Me.TabControl1.Controls.Add(Me.tabShipment2)
        Me.TabControl1.Controls.Add(Me.tabHistory)
        Me.TabControl1.Controls.Add(Me.tabTrxSKU)
        Me.TabControl1.Controls.Add(Me.tabTrxSerial)
        Me.TabControl1.Controls.Add(Me.tabTrxItemSerial)
        Me.TabControl1.Controls.Add(Me.tabTrxCarton)
        Me.TabControl1.Controls.Add(Me.tabUndo)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.rbH_PickBySO)
        Me.tabHeader.Controls.Add(Me.rbH_PickByWO)
        Me.tabHeader.Controls.Add(Me.btnH_Client)
        Me.tabHeader.Controls.Add(Me.txtH_Client)
        Me.tabHeader.Controls.Add(Me.btnH_SONo)
        Me.tabHeader.Controls.Add(Me.txtH_SONo)
        Me.tabHeader.Controls.Add(Me.btnH_WONo)
        Me.tabHeader.Controls.Add(Me.txtH_WONo)
        Me.tabHeader.Controls.Add(Me.Label10)
        Me.tabHeader.Controls.Add(Me.txtH_Customer)
        Me.tabHeader.Controls.Add(Me.txtH_CustomerName)
        Me.tabHeader.Controls.Add(Me.Label8)
        Me.tabHeader.Controls.Add(Me.dtpH_DlvrDate)
        Me.tabHeader.Controls.Add(Me.Label9)
        Me.tabHeader.Controls.Add(Me.txtH_Status)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.btnH_ClosePick)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(232, 242)
        Me.tabHeader.Text = "Header"
        '
        'rbH_PickBySO
        '
        Me.rbH_PickBySO.Location = New System.Drawing.Point(3, 2)
        Me.rbH_PickBySO.Name = "rbH_PickBySO"
        Me.rbH_PickBySO.Size = New System.Drawing.Size(62, 22)
        Me.rbH_PickBySO.TabIndex = 0
        Me.rbH_PickBySO.Text = "Pick by SO"
        '
        'rbH_PickByWO
        '
        Me.rbH_PickByWO.Location = New System.Drawing.Point(67, 2)
        Me.rbH_PickByWO.Name = "rbH_PickByWO"
        Me.rbH_PickByWO.Size = New System.Drawing.Size(158, 22)
        Me.rbH_PickByWO.TabIndex = 1
        Me.rbH_PickByWO.Text = "Pick by WO"
        '
        'btnH_Client
        '
        Me.btnH_Client.Location = New System.Drawing.Point(3, 26)
        Me.btnH_Client.Name = "btnH_Client"
        Me.btnH_Client.Size = New System.Drawing.Size(62, 22)
        Me.btnH_Client.TabIndex = 2
        Me.btnH_Client.Text = "Client"
        '
        'txtH_Client
        '
        Me.txtH_Client.Location = New System.Drawing.Point(67, 26)
        Me.txtH_Client.Name = "txtH_Client"
        Me.txtH_Client.Size = New System.Drawing.Size(158, 22)
        Me.txtH_Client.TabIndex = 3
        '
        'btnH_SONo
        '
        Me.btnH_SONo.Location = New System.Drawing.Point(3, 50)
        Me.btnH_SONo.Name = "btnH_SONo"
        Me.btnH_SONo.Size = New System.Drawing.Size(62, 22)
        Me.btnH_SONo.TabIndex = 4
        Me.btnH_SONo.Text = "SO #"
        '
        'txtH_SONo
        '
        Me.txtH_SONo.Location = New System.Drawing.Point(67, 50)
        Me.txtH_SONo.Name = "txtH_SONo"
        Me.txtH_SONo.Size = New System.Drawing.Size(158, 22)
        Me.txtH_SONo.TabIndex = 5
        '
        'btnH_WONo
        '
        Me.btnH_WONo.Location = New System.Drawing.Point(3, 74)
        Me.btnH_WONo.Name = "btnH_WONo"
        Me.btnH_WONo.Size = New System.Drawing.Size(62, 22)
        Me.btnH_WONo.TabIndex = 6
        Me.btnH_WONo.Text = "WO #"
        '
        'txtH_WONo
        '
        Me.txtH_WONo.Location = New System.Drawing.Point(67, 74)
        Me.txtH_WONo.Name = "txtH_WONo"
        Me.txtH_WONo.Size = New System.Drawing.Size(158, 22)
        Me.txtH_WONo.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 22)
        Me.Label10.Text = "Customer"
        '
        'txtH_Customer
        '
        Me.txtH_Customer.Location = New System.Drawing.Point(67, 98)
        Me.txtH_Customer.Name = "txtH_Customer"
        Me.txtH_Customer.Size = New System.Drawing.Size(158, 22)
        Me.txtH_Customer.TabIndex = 8
        Me.txtH_Customer.ReadOnly = True
        '
        'txtH_CustomerName
        '
        Me.txtH_CustomerName.Location = New System.Drawing.Point(3, 122)
        Me.txtH_CustomerName.Name = "txtH_CustomerName"
        Me.txtH_CustomerName.Size = New System.Drawing.Size(222, 34)
        Me.txtH_CustomerName.TabIndex = 9
        Me.txtH_CustomerName.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 158)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 22)
        Me.Label8.Text = "Dlvr Date"
        '
        'dtpH_DlvrDate
        '
        Me.dtpH_DlvrDate.Location = New System.Drawing.Point(67, 158)
        Me.dtpH_DlvrDate.Name = "dtpH_DlvrDate"
        Me.dtpH_DlvrDate.Size = New System.Drawing.Size(158, 22)
        Me.dtpH_DlvrDate.TabIndex = 10
        Me.dtpH_DlvrDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 182)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 22)
        Me.Label9.Text = "Status"
        '
        'txtH_Status
        '
        Me.txtH_Status.Location = New System.Drawing.Point(67, 182)
        Me.txtH_Status.Name = "txtH_Status"
        Me.txtH_Status.Size = New System.Drawing.Size(158, 22)
        Me.txtH_Status.TabIndex = 11
        Me.txtH_Status.ReadOnly = True
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnH_Clear)
        Me.PanelA.Location = New System.Drawing.Point(3, 206)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(54, 22)
        Me.PanelA.TabIndex = 12
        '
        'btnH_Clear
        '
        Me.btnH_Clear.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Clear.Name = "btnH_Clear"
        Me.btnH_Clear.Size = New System.Drawing.Size(54, 22)
        Me.btnH_Clear.TabIndex = 0
        Me.btnH_Clear.Text = "Clear"
        '
        'PanelB
        '
        Me.PanelB.Controls.Add(Me.btnH_Get)
        Me.PanelB.Location = New System.Drawing.Point(59, 206)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(54, 22)
        Me.PanelB.TabIndex = 13
        '
        'btnH_Get
        '
        Me.btnH_Get.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Get.Name = "btnH_Get"
        Me.btnH_Get.Size = New System.Drawing.Size(54, 22)
        Me.btnH_Get.TabIndex = 0
        Me.btnH_Get.Text = "Get"
        '
        'btnH_ClosePick
        '
        Me.btnH_ClosePick.Location = New System.Drawing.Point(115, 206)
        Me.btnH_ClosePick.Name = "btnH_ClosePick"
        Me.btnH_ClosePick.Size = New System.Drawing.Size(110, 22)
        Me.btnH_ClosePick.TabIndex = 14
        Me.btnH_ClosePick.Text = "Close Pick"
        '
        'tabOrderItems
        '
        Me.tabOrderItems.Controls.Add(Me.cboOI_ItemDisplayMode)
        Me.tabOrderItems.Controls.Add(Me.btnOI_Refresh)
        Me.tabOrderItems.Controls.Add(Me.lblOI_ItemNo)
        Me.tabOrderItems.Controls.Add(Me.txtOI_ItemNo)
        Me.tabOrderItems.Controls.Add(Me.lblOI_LocationFrom)
        Me.tabOrderItems.Controls.Add(Me.txtOI_ZoneFrom)
        Me.tabOrderItems.Controls.Add(Me.txtOI_LocationFrom)
        Me.tabOrderItems.Controls.Add(Me.lblOI_PalletNoFrom)
        Me.tabOrderItems.Controls.Add(Me.txtOI_PalletNoFrom)
        Me.tabOrderItems.Controls.Add(Me.lblOI_QtyToPick)
        Me.tabOrderItems.Controls.Add(Me.txtOI_QtyToPick)
        Me.tabOrderItems.Controls.Add(Me.lvwOI_Listview)
        Me.tabOrderItems.Controls.Add(Me.lblOI_UOM)
        Me.tabOrderItems.Location = New System.Drawing.Point(0, 0)
        Me.tabOrderItems.Name = "tabOrderItems"
        Me.tabOrderItems.Size = New System.Drawing.Size(232, 242)
        Me.tabOrderItems.Text = "Order Items"
        '
        'cboOI_ItemDisplayMode
        '
        Me.cboOI_ItemDisplayMode.Location = New System.Drawing.Point(3, 2)
        Me.cboOI_ItemDisplayMode.Name = "cboOI_ItemDisplayMode"
        Me.cboOI_ItemDisplayMode.Size = New System.Drawing.Size(170, 22)
        Me.cboOI_ItemDisplayMode.TabIndex = 0
        '
        'btnOI_Refresh
        '
        Me.btnOI_Refresh.Location = New System.Drawing.Point(176, 2)
        Me.btnOI_Refresh.Name = "btnOI_Refresh"
        Me.btnOI_Refresh.Size = New System.Drawing.Size(54, 22)
        Me.btnOI_Refresh.TabIndex = 1
        Me.btnOI_Refresh.Text = "Refresh"
        '
        'lblOI_ItemNo
        '
        Me.lblOI_ItemNo.Location = New System.Drawing.Point(3, 164)
        Me.lblOI_ItemNo.Name = "lblOI_ItemNo"
        Me.lblOI_ItemNo.Size = New System.Drawing.Size(60, 20)
        Me.lblOI_ItemNo.Text = "Item No"
        '
        'txtOI_ItemNo
        '
        Me.txtOI_ItemNo.Location = New System.Drawing.Point(65, 163)
        Me.txtOI_ItemNo.Name = "txtOI_ItemNo"
        Me.txtOI_ItemNo.Size = New System.Drawing.Size(165, 20)
        Me.txtOI_ItemNo.TabIndex = 2
        Me.txtOI_ItemNo.ReadOnly = True
        '
        'lblOI_LocationFrom
        '
        Me.lblOI_LocationFrom.Location = New System.Drawing.Point(3, 185)
        Me.lblOI_LocationFrom.Name = "lblOI_LocationFrom"
        Me.lblOI_LocationFrom.Size = New System.Drawing.Size(60, 20)
        Me.lblOI_LocationFrom.Text = "Loc Fr"
        '
        'txtOI_ZoneFrom
        '
        Me.txtOI_ZoneFrom.Location = New System.Drawing.Point(65, 184)
        Me.txtOI_ZoneFrom.Name = "txtOI_ZoneFrom"
        Me.txtOI_ZoneFrom.Size = New System.Drawing.Size(50, 20)
        Me.txtOI_ZoneFrom.TabIndex = 3
        Me.txtOI_ZoneFrom.ReadOnly = True
        '
        'txtOI_LocationFrom
        '
        Me.txtOI_LocationFrom.Location = New System.Drawing.Point(117, 184)
        Me.txtOI_LocationFrom.Name = "txtOI_LocationFrom"
        Me.txtOI_LocationFrom.Size = New System.Drawing.Size(113, 20)
        Me.txtOI_LocationFrom.TabIndex = 4
        Me.txtOI_LocationFrom.ReadOnly = True
        '
        'lblOI_PalletNoFrom
        '
        Me.lblOI_PalletNoFrom.Location = New System.Drawing.Point(3, 206)
        Me.lblOI_PalletNoFrom.Name = "lblOI_PalletNoFrom"
        Me.lblOI_PalletNoFrom.Size = New System.Drawing.Size(60, 20)
        Me.lblOI_PalletNoFrom.Text = "Pallet Fr"
        '
        'txtOI_PalletNoFrom
        '
        Me.txtOI_PalletNoFrom.Location = New System.Drawing.Point(65, 205)
        Me.txtOI_PalletNoFrom.Name = "txtOI_PalletNoFrom"
        Me.txtOI_PalletNoFrom.Size = New System.Drawing.Size(165, 20)
        Me.txtOI_PalletNoFrom.TabIndex = 5
        Me.txtOI_PalletNoFrom.ReadOnly = True
        '
        'lblOI_QtyToPick
        '
        Me.lblOI_QtyToPick.Location = New System.Drawing.Point(3, 226)
        Me.lblOI_QtyToPick.Name = "lblOI_QtyToPick"
        Me.lblOI_QtyToPick.Size = New System.Drawing.Size(60, 20)
        Me.lblOI_QtyToPick.Text = "Qty"
        '
        'txtOI_QtyToPick
        '
        Me.txtOI_QtyToPick.Location = New System.Drawing.Point(65, 225)
        Me.txtOI_QtyToPick.Name = "txtOI_QtyToPick"
        Me.txtOI_QtyToPick.Size = New System.Drawing.Size(100, 20)
        Me.txtOI_QtyToPick.TabIndex = 6
        Me.txtOI_QtyToPick.ReadOnly = True
        '
        'lvwOI_Listview
        '
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()

    End Sub

End Class
