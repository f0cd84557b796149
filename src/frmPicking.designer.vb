Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm


    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New WMS_RF3_ControlLibrary.CSTabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.rbH_PickByWO = New System.Windows.Forms.RadioButton
        Me.rbH_PickBySO = New System.Windows.Forms.RadioButton
        Me.btnH_SONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_SONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_ClosePick = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_CustomerName = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.dtpH_DlvrDate = New WMS_RF3_ControlLibrary.CSDateTimePicker
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Customer = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_WONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_WONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.tabDetails = New System.Windows.Forms.TabPage
        Me.btnD_DescriptionToggle = New WMS_RF3_ControlLibrary.CSButton
        Me.txtD_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.cboD_ItemDisplayMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.btnD_Select = New WMS_RF3_ControlLibrary.CSButton
        Me.Label11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_Zone = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtD_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label25 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyBal = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label27 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyPicked = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label29 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label30 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyReq = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnD_Refresh = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwD_Listview = New System.Windows.Forms.ListView
        Me.lblD_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabTrx = New System.Windows.Forms.TabPage
        Me.tabAttribute1 = New System.Windows.Forms.TabPage
        Me.chkA1_Acknowledge = New System.Windows.Forms.CheckBox
        Me.txtA1_CustomLotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA1_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA1_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA1_Header = New WMS_RF3_ControlLibrary.CSButton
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
        Me.tabAttribute2 = New System.Windows.Forms.TabPage
        Me.chkA2_Acknowledge = New System.Windows.Forms.CheckBox
        Me.txtA2_Owner = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA2_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnA2_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel23 = New WMS_RF3_ControlLibrary.CSLabel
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
        Me.tabAttribute3 = New System.Windows.Forms.TabPage
        Me.chkA3_Acknowledge = New System.Windows.Forms.CheckBox
        Me.btnA3_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.txtA3_UDF5 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtA3_UDF4 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtA3_UDF3 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtA3_UDF2 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtA3_UDF1 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblA3_UDF1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabAttribute4 = New System.Windows.Forms.TabPage
        Me.chkA4_Acknowledge = New System.Windows.Forms.CheckBox
        Me.txtA4_LineRemark = New System.Windows.Forms.TextBox
        Me.btnA4_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.lblA4_LineRemark = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabSOUDF = New System.Windows.Forms.TabPage
        Me.txtSO_UDF10 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSO_UDF9 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSO_UDF8 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSO_UDF7 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSO_UDF6 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSO_UDF5 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSO_UDF4 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSO_UDF3 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSO_UDF2 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSO_UDF1 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsLabel50 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel49 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel48 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel47 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel46 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel45 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel44 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel43 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel42 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel41 = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabSDUDF = New System.Windows.Forms.TabPage
        Me.txtSD_UDF10 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSD_UDF9 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSD_UDF8 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSD_UDF7 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSD_UDF6 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSD_UDF5 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSD_UDF4 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSD_UDF3 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSD_UDF2 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSD_UDF1 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsLabel51 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel52 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel53 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel54 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel55 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel56 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel57 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel58 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel59 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel60 = New WMS_RF3_ControlLibrary.CSLabel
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
        Me.tabInstructions = New System.Windows.Forms.TabPage
        Me.txtI_Instructions = New WMS_RF3_ControlLibrary.CSTextBox
        Me.rbI_DeliveryInstructions = New System.Windows.Forms.RadioButton
        Me.rbI_PackingInstructions = New System.Windows.Forms.RadioButton
        Me.rbI_PickingInstructions = New System.Windows.Forms.RadioButton
        Me.tabHistory = New System.Windows.Forms.TabPage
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
        Me.tabTrxQty = New System.Windows.Forms.TabPage
        Me.btnTQ_Attr = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTQ_SDSerialNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTQ_Serial = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_WOZoneFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTQ_QtyBal = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Item = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_WOPalletFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_UOM = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnTQ_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Location = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_WOLocationFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.chkTQ_BondedStatus = New System.Windows.Forms.CheckBox
        Me.txtTQ_Grade = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTQ_Qty = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblTQ_WOUOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTQ_WOQtyOpen = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTQ_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel17 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel18 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel35 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTQ_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboTQ_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTQ_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Pick = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrxSKU = New System.Windows.Forms.TabPage
        Me.Panel_TSK = New System.Windows.Forms.Panel
        Me.txtTSK_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel36 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboTSK_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lvwTSK_Listview = New System.Windows.Forms.ListView
        Me.txtTSK_SkuNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel37 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTSK_Attr = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnTSK_AbortScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_StartScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_PostTrx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_PalletFrom = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTSK_WOZoneFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTSK_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTSK_Location = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTSK_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTSK_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboTSK_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTSK_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrxSerial = New System.Windows.Forms.TabPage
        Me.Panel_TS = New System.Windows.Forms.Panel
        Me.lblTS_TotalQty = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTS_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.lvwTS_Listview = New System.Windows.Forms.ListView
        Me.cboTS_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblTS_SerialNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblTS_SerialsFor = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblTS_ItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTS_AbortScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTS_StartScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTS_PostTrx = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrxItemSerial = New System.Windows.Forms.TabPage
        Me.Panel_TIS = New System.Windows.Forms.Panel
        Me.txtTIS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTIS_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel38 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboTIS_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lvwTIS_Listview = New System.Windows.Forms.ListView
        Me.txtTIS_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel39 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel40 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnTIS_AbortScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTIS_StartScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTIS_PostTrx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTIS_PalletFrom = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTIS_WOZoneFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTIS_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTIS_Location = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTIS_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTIS_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboTIS_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTIS_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton8 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton9 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton10 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton11 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton12 = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrxPPQCtn = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.CsButton1 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton4 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton13 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton15 = New WMS_RF3_ControlLibrary.CSButton
        Me.UpperCaseTextBox3 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.UpperCaseTextBox5 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsButton17 = New WMS_RF3_ControlLibrary.CSButton
        Me.UpperCaseTextBox6 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.NumericTextBox1 = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel61 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsComboBox1 = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lvwTPC_ListView = New System.Windows.Forms.ListView
        Me.UpperCaseTextBox1 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel62 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsButton2 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton3 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton5 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton6 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton7 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsButton14 = New WMS_RF3_ControlLibrary.CSButton
        Me.UpperCaseTextBox2 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsButton16 = New WMS_RF3_ControlLibrary.CSButton
        Me.UpperCaseTextBox4 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabTrxHB = New System.Windows.Forms.TabPage
        Me.btnTHB_Attr = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTHB_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTHB_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTHB_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.chkTHB_BondedStatus = New System.Windows.Forms.CheckBox
        Me.btnTHB_Pick = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel_THB = New System.Windows.Forms.Panel
        Me.CsLabel15 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTHB_SOUOM = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTHB_SOGrade = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsLabel12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTHB_SOQtyOpen = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsLabel34 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTHB_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTHB_Grade = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTHB_UOM = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTHB_Qty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.txtTHB_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTHB_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboTHB_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTHB_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.tabUndo = New System.Windows.Forms.TabPage
        Me.btnU_UnPick = New WMS_RF3_ControlLibrary.CSButton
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
        Me.txtU_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label34 = New WMS_RF3_ControlLibrary.CSLabel
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.tabAttribute1.SuspendLayout()
        Me.tabAttribute2.SuspendLayout()
        Me.tabAttribute3.SuspendLayout()
        Me.tabAttribute4.SuspendLayout()
        Me.tabSOUDF.SuspendLayout()
        Me.tabSDUDF.SuspendLayout()
        Me.tabShipment1.SuspendLayout()
        Me.tabShipment2.SuspendLayout()
        Me.tabInstructions.SuspendLayout()
        Me.tabHistory.SuspendLayout()
        Me.tabTrxQty.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabTrxSKU.SuspendLayout()
        Me.Panel_TSK.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabTrxSerial.SuspendLayout()
        Me.Panel_TS.SuspendLayout()
        Me.tabTrxItemSerial.SuspendLayout()
        Me.Panel_TIS.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tabTrxPPQCtn.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tabTrxHB.SuspendLayout()
        Me.Panel_THB.SuspendLayout()
        Me.tabUndo.SuspendLayout()
        Me.pnlU_Input.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "MenuItem1"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "MenuItem2"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabHeader)
        Me.TabControl1.Controls.Add(Me.tabDetails)
        Me.TabControl1.Controls.Add(Me.tabTrx)
        Me.TabControl1.Controls.Add(Me.tabAttribute1)
        Me.TabControl1.Controls.Add(Me.tabAttribute2)
        Me.TabControl1.Controls.Add(Me.tabAttribute3)
        Me.TabControl1.Controls.Add(Me.tabAttribute4)
        Me.TabControl1.Controls.Add(Me.tabSOUDF)
        Me.TabControl1.Controls.Add(Me.tabSDUDF)
        Me.TabControl1.Controls.Add(Me.tabShipment1)
        Me.TabControl1.Controls.Add(Me.tabShipment2)
        Me.TabControl1.Controls.Add(Me.tabInstructions)
        Me.TabControl1.Controls.Add(Me.tabHistory)
        Me.TabControl1.Controls.Add(Me.tabTrxQty)
        Me.TabControl1.Controls.Add(Me.tabTrxSKU)
        Me.TabControl1.Controls.Add(Me.tabTrxSerial)
        Me.TabControl1.Controls.Add(Me.tabTrxItemSerial)
        Me.TabControl1.Controls.Add(Me.tabTrxPPQCtn)
        Me.TabControl1.Controls.Add(Me.tabTrxHB)
        Me.TabControl1.Controls.Add(Me.tabUndo)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 2
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.rbH_PickByWO)
        Me.tabHeader.Controls.Add(Me.rbH_PickBySO)
        Me.tabHeader.Controls.Add(Me.btnH_SONo)
        Me.tabHeader.Controls.Add(Me.txtH_SONo)
        Me.tabHeader.Controls.Add(Me.btnH_ClosePick)
        Me.tabHeader.Controls.Add(Me.txtH_CustomerName)
        Me.tabHeader.Controls.Add(Me.dtpH_DlvrDate)
        Me.tabHeader.Controls.Add(Me.Label10)
        Me.tabHeader.Controls.Add(Me.txtH_Customer)
        Me.tabHeader.Controls.Add(Me.Label9)
        Me.tabHeader.Controls.Add(Me.txtH_Status)
        Me.tabHeader.Controls.Add(Me.Label8)
        Me.tabHeader.Controls.Add(Me.txtH_WONo)
        Me.tabHeader.Controls.Add(Me.btnH_WONo)
        Me.tabHeader.Controls.Add(Me.txtH_Client)
        Me.tabHeader.Controls.Add(Me.btnH_Client)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(240, 245)
        Me.tabHeader.Text = "Header"
        '
        'rbH_PickByWO
        '
        Me.rbH_PickByWO.Location = New System.Drawing.Point(210, 60)
        Me.rbH_PickByWO.Name = "rbH_PickByWO"
        Me.rbH_PickByWO.Size = New System.Drawing.Size(19, 21)
        Me.rbH_PickByWO.TabIndex = 123
        Me.rbH_PickByWO.Text = "RadioButton2"
        '
        'rbH_PickBySO
        '
        Me.rbH_PickBySO.Location = New System.Drawing.Point(210, 33)
        Me.rbH_PickBySO.Name = "rbH_PickBySO"
        Me.rbH_PickBySO.Size = New System.Drawing.Size(19, 21)
        Me.rbH_PickBySO.TabIndex = 122
        Me.rbH_PickBySO.Text = "RadioButton1"
        '
        'btnH_SONo
        '
        Me.btnH_SONo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_SONo.HelpCaption = Nothing
        Me.btnH_SONo.HelpURL = Nothing
        Me.btnH_SONo.Location = New System.Drawing.Point(7, 34)
        Me.btnH_SONo.Name = "btnH_SONo"
        Me.btnH_SONo.Size = New System.Drawing.Size(65, 21)
        Me.btnH_SONo.TabIndex = 121
        Me.btnH_SONo.Text = "SO #"
        '
        'txtH_SONo
        '
        Me.txtH_SONo.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtH_SONo.EscCodeEnabled = False
        Me.txtH_SONo.HelpCaption = Nothing
        Me.txtH_SONo.HelpURL = Nothing
        Me.txtH_SONo.Location = New System.Drawing.Point(78, 34)
        Me.txtH_SONo.Name = "txtH_SONo"
        Me.txtH_SONo.Size = New System.Drawing.Size(126, 21)
        Me.txtH_SONo.TabIndex = 1
        Me.txtH_SONo.Tag_Validating = ""
        '
        'btnH_ClosePick
        '
        Me.btnH_ClosePick.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnH_ClosePick.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_ClosePick.HelpCaption = Nothing
        Me.btnH_ClosePick.HelpURL = Nothing
        Me.btnH_ClosePick.Location = New System.Drawing.Point(79, 208)
        Me.btnH_ClosePick.Name = "btnH_ClosePick"
        Me.btnH_ClosePick.Size = New System.Drawing.Size(71, 20)
        Me.btnH_ClosePick.TabIndex = 7
        Me.btnH_ClosePick.Text = "Close Pick"
        '
        'txtH_CustomerName
        '
        Me.txtH_CustomerName.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtH_CustomerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_CustomerName.EscCodeEnabled = False
        Me.txtH_CustomerName.HelpCaption = Nothing
        Me.txtH_CustomerName.HelpURL = Nothing
        Me.txtH_CustomerName.Location = New System.Drawing.Point(9, 142)
        Me.txtH_CustomerName.Name = "txtH_CustomerName"
        Me.txtH_CustomerName.ReadOnly = True
        Me.txtH_CustomerName.Size = New System.Drawing.Size(225, 21)
        Me.txtH_CustomerName.TabIndex = 5
        Me.txtH_CustomerName.Tag_Validating = ""
        Me.txtH_CustomerName.WordWrap = False
        '
        'dtpH_DlvrDate
        '
        Me.dtpH_DlvrDate.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.dtpH_DlvrDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpH_DlvrDate.Location = New System.Drawing.Point(79, 169)
        Me.dtpH_DlvrDate.Name = "dtpH_DlvrDate"
        Me.dtpH_DlvrDate.Size = New System.Drawing.Size(155, 22)
        Me.dtpH_DlvrDate.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.HelpCaption = Nothing
        Me.Label10.HelpURL = Nothing
        Me.Label10.Location = New System.Drawing.Point(9, 171)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 19)
        Me.Label10.Text = "Dlvr Date"
        '
        'txtH_Customer
        '
        Me.txtH_Customer.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtH_Customer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Customer.EscCodeEnabled = False
        Me.txtH_Customer.HelpCaption = Nothing
        Me.txtH_Customer.HelpURL = Nothing
        Me.txtH_Customer.Location = New System.Drawing.Point(78, 115)
        Me.txtH_Customer.Name = "txtH_Customer"
        Me.txtH_Customer.ReadOnly = True
        Me.txtH_Customer.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Customer.TabIndex = 4
        Me.txtH_Customer.Tag_Validating = ""
        '
        'Label9
        '
        Me.Label9.HelpCaption = Nothing
        Me.Label9.HelpURL = Nothing
        Me.Label9.Location = New System.Drawing.Point(6, 117)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 19)
        Me.Label9.Text = "Customer"
        '
        'txtH_Status
        '
        Me.txtH_Status.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtH_Status.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Status.EscCodeEnabled = False
        Me.txtH_Status.HelpCaption = Nothing
        Me.txtH_Status.HelpURL = Nothing
        Me.txtH_Status.Location = New System.Drawing.Point(78, 88)
        Me.txtH_Status.Name = "txtH_Status"
        Me.txtH_Status.ReadOnly = True
        Me.txtH_Status.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Status.TabIndex = 3
        Me.txtH_Status.Tag_Validating = ""
        '
        'Label8
        '
        Me.Label8.HelpCaption = Nothing
        Me.Label8.HelpURL = Nothing
        Me.Label8.Location = New System.Drawing.Point(6, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 19)
        Me.Label8.Text = "Status"
        '
        'txtH_WONo
        '
        Me.txtH_WONo.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtH_WONo.EscCodeEnabled = False
        Me.txtH_WONo.HelpCaption = Nothing
        Me.txtH_WONo.HelpURL = Nothing
        Me.txtH_WONo.Location = New System.Drawing.Point(79, 61)
        Me.txtH_WONo.Name = "txtH_WONo"
        Me.txtH_WONo.Size = New System.Drawing.Size(125, 21)
        Me.txtH_WONo.TabIndex = 2
        Me.txtH_WONo.Tag_Validating = ""
        '
        'btnH_WONo
        '
        Me.btnH_WONo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_WONo.HelpCaption = Nothing
        Me.btnH_WONo.HelpURL = Nothing
        Me.btnH_WONo.Location = New System.Drawing.Point(8, 61)
        Me.btnH_WONo.Name = "btnH_WONo"
        Me.btnH_WONo.Size = New System.Drawing.Size(65, 21)
        Me.btnH_WONo.TabIndex = 51
        Me.btnH_WONo.Text = "WO #"
        '
        'txtH_Client
        '
        Me.txtH_Client.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtH_Client.EscCodeEnabled = False
        Me.txtH_Client.HelpCaption = Nothing
        Me.txtH_Client.HelpURL = Nothing
        Me.txtH_Client.Location = New System.Drawing.Point(78, 7)
        Me.txtH_Client.Name = "txtH_Client"
        Me.txtH_Client.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Client.TabIndex = 0
        Me.txtH_Client.Tag_Validating = ""
        '
        'btnH_Client
        '
        Me.btnH_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Client.HelpCaption = Nothing
        Me.btnH_Client.HelpURL = Nothing
        Me.btnH_Client.Location = New System.Drawing.Point(7, 7)
        Me.btnH_Client.Name = "btnH_Client"
        Me.btnH_Client.Size = New System.Drawing.Size(65, 21)
        Me.btnH_Client.TabIndex = 30
        Me.btnH_Client.Text = "Client"
        '
        'PanelB
        '
        Me.PanelB.Controls.Add(Me.btnH_Get)
        Me.PanelB.Location = New System.Drawing.Point(172, 208)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(61, 24)
        '
        'btnH_Get
        '
        Me.btnH_Get.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnH_Get.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Get.HelpCaption = Nothing
        Me.btnH_Get.HelpURL = Nothing
        Me.btnH_Get.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Get.Name = "btnH_Get"
        Me.btnH_Get.Size = New System.Drawing.Size(54, 21)
        Me.btnH_Get.TabIndex = 69
        Me.btnH_Get.Text = "Get"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnH_Clear)
        Me.PanelA.Location = New System.Drawing.Point(7, 208)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(61, 24)
        '
        'btnH_Clear
        '
        Me.btnH_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Clear.HelpCaption = Nothing
        Me.btnH_Clear.HelpURL = Nothing
        Me.btnH_Clear.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Clear.Name = "btnH_Clear"
        Me.btnH_Clear.Size = New System.Drawing.Size(60, 21)
        Me.btnH_Clear.TabIndex = 69
        Me.btnH_Clear.Text = "Clear"
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.btnD_DescriptionToggle)
        Me.tabDetails.Controls.Add(Me.txtD_ItemDescription)
        Me.tabDetails.Controls.Add(Me.cboD_ItemDisplayMode)
        Me.tabDetails.Controls.Add(Me.btnD_Select)
        Me.tabDetails.Controls.Add(Me.Label11)
        Me.tabDetails.Controls.Add(Me.txtD_Zone)
        Me.tabDetails.Controls.Add(Me.txtD_Location)
        Me.tabDetails.Controls.Add(Me.Label5)
        Me.tabDetails.Controls.Add(Me.txtD_PalletNo)
        Me.tabDetails.Controls.Add(Me.Label25)
        Me.tabDetails.Controls.Add(Me.txtD_QtyBal)
        Me.tabDetails.Controls.Add(Me.Label27)
        Me.tabDetails.Controls.Add(Me.txtD_QtyPicked)
        Me.tabDetails.Controls.Add(Me.Label29)
        Me.tabDetails.Controls.Add(Me.Label30)
        Me.tabDetails.Controls.Add(Me.txtD_QtyReq)
        Me.tabDetails.Controls.Add(Me.btnD_Refresh)
        Me.tabDetails.Controls.Add(Me.lvwD_Listview)
        Me.tabDetails.Controls.Add(Me.lblD_UOM)
        Me.tabDetails.Controls.Add(Me.txtD_ItemNo)
        Me.tabDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Size = New System.Drawing.Size(232, 242)
        Me.tabDetails.Text = "Details"
        '
        'btnD_DescriptionToggle
        '
        Me.btnD_DescriptionToggle.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnD_DescriptionToggle.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_DescriptionToggle.HelpCaption = Nothing
        Me.btnD_DescriptionToggle.HelpURL = Nothing
        Me.btnD_DescriptionToggle.Location = New System.Drawing.Point(194, 185)
        Me.btnD_DescriptionToggle.Name = "btnD_DescriptionToggle"
        Me.btnD_DescriptionToggle.Size = New System.Drawing.Size(31, 20)
        Me.btnD_DescriptionToggle.TabIndex = 105
        Me.btnD_DescriptionToggle.Text = "..."
        '
        'txtD_ItemDescription
        '
        Me.txtD_ItemDescription.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtD_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_ItemDescription.EscCodeEnabled = False
        Me.txtD_ItemDescription.HelpCaption = Nothing
        Me.txtD_ItemDescription.HelpURL = Nothing
        Me.txtD_ItemDescription.Location = New System.Drawing.Point(69, 165)
        Me.txtD_ItemDescription.Name = "txtD_ItemDescription"
        Me.txtD_ItemDescription.ReadOnly = True
        Me.txtD_ItemDescription.Size = New System.Drawing.Size(156, 21)
        Me.txtD_ItemDescription.TabIndex = 134
        Me.txtD_ItemDescription.Tag_Validating = ""
        Me.txtD_ItemDescription.WordWrap = False
        '
        'cboD_ItemDisplayMode
        '
        Me.cboD_ItemDisplayMode.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.cboD_ItemDisplayMode.DisplayMember = "1"
        Me.cboD_ItemDisplayMode.EscCodeEnabled = False
        Me.cboD_ItemDisplayMode.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cboD_ItemDisplayMode.HelpCaption = Nothing
        Me.cboD_ItemDisplayMode.HelpURL = Nothing
        Me.cboD_ItemDisplayMode.Location = New System.Drawing.Point(3, 3)
        Me.cboD_ItemDisplayMode.Name = "cboD_ItemDisplayMode"
        Me.cboD_ItemDisplayMode.Size = New System.Drawing.Size(145, 20)
        Me.cboD_ItemDisplayMode.TabIndex = 118
        Me.cboD_ItemDisplayMode.Tag_Validating = ""
        '
        'btnD_Select
        '
        Me.btnD_Select.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnD_Select.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Select.HelpCaption = Nothing
        Me.btnD_Select.HelpURL = Nothing
        Me.btnD_Select.Location = New System.Drawing.Point(164, 222)
        Me.btnD_Select.Name = "btnD_Select"
        Me.btnD_Select.Size = New System.Drawing.Size(61, 20)
        Me.btnD_Select.TabIndex = 110
        Me.btnD_Select.Text = "Select"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.HelpCaption = Nothing
        Me.Label11.HelpURL = Nothing
        Me.Label11.Location = New System.Drawing.Point(0, 145)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()

    End Sub
End Class
