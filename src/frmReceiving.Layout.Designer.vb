Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim tabShipment1 As System.Windows.Forms.TabPage
        Dim tabShipment2 As System.Windows.Forms.TabPage
        Dim tabPODetail As System.Windows.Forms.TabPage
        Dim tabPOList As System.Windows.Forms.TabPage
        Dim tabOthersHB As System.Windows.Forms.TabPage
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New WMS_RF3_ControlLibrary.CSTabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.btnH_ReceiptNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_ReceiptNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_NewReceiptNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_PONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_PONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_DocRefNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_DocRefNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtH_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboH_ReceiptType = New WMS_RF3_ControlLibrary.CSComboBox
        Me.Label6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.dtpH_ExpReceiptDate = New WMS_RF3_ControlLibrary.CSDateTimePicker
        Me.Label7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Remark = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblH_ASN = New WMS_RF3_ControlLibrary.CSLabel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_SaveReceipt = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_CloseReceipt = New WMS_RF3_ControlLibrary.CSButton
        Me.tabASNDetails = New System.Windows.Forms.TabPage
        Me.cboD_ItemDisplayMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.btnD_Refresh = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwD_Listview = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.Label9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnD_DescriptionToggle = New WMS_RF3_ControlLibrary.CSButton
        Me.txtD_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyReq = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyRcvd = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyBal = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblD_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnD_Select = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrx = New System.Windows.Forms.TabPage
        Me.tabAttribute1 = New System.Windows.Forms.TabPage
        Me.Label20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_LotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label23 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ExpiryDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.lblA1_ExpiryDateFormat = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label24 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_MfgDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.lblA1_MfgDateFormat = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemClass = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemColor = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemSize = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_CountryOrigin = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA1_CustomLotNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtA1_CustomLotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA1_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA1_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA1_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA1_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.chkA1_Acknowledge = New System.Windows.Forms.CheckBox
        Me.tabAttribute2 = New System.Windows.Forms.TabPage
        Me.CsLabel5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemHeight = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemWidth = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemDepth = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemWeight = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.btnA2_PPQPacking = New WMS_RF3_ControlLibrary.CSButton
        Me.txtA2_PPQPacking = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_PPQQty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_CatchWeight = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_Owner = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA2_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.chkA2_Acknowledge = New System.Windows.Forms.CheckBox
        Me.tabAttribute3 = New System.Windows.Forms.TabPage
        Me.lblA3_UDF1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3_UDF1 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3_UDF1_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3_UDF2 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3_UDF2_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3_UDF3 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3_UDF3_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3_UDF4 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3_UDF4_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3_UDF5 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3_UDF5_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnA3_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.chkA3_KeepValues = New System.Windows.Forms.CheckBox
        Me.tabAttribute3a = New System.Windows.Forms.TabPage
        Me.lblA3a_UDF6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3a_UDF6 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3a_UDF6_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3a_UDF7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3a_UDF7 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3a_UDF7_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3a_UDF8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3a_UDF8 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3a_UDF8_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3a_UDF9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3a_UDF9 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3a_UDF9_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3a_UDF10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA3a_UDF10 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblA3a_UDF10_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnA3a_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3a_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3a_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA3a_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.chkA3a_KeepValues = New System.Windows.Forms.CheckBox
        Me.tabAttribute4 = New System.Windows.Forms.TabPage
        Me.lblA4_LineRemark = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA4_LineRemark = New System.Windows.Forms.TextBox
        Me.btnA4_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Trx = New WMS_RF3_ControlLibrary.CSButton
        tabShipment1 = New System.Windows.Forms.TabPage
        Me.lblS1_ShipmentNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_ShipmentNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_ETADate = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_ETADate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.lblS1_ShippingMode = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_ShippingMode = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_Carrier = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_Carrier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_Trucker = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_Trucker = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_VehicleNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_VehicleNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_VesselNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_VesselNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_ContainerNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_ContainerNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS1_Supplier = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS1_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        tabShipment2 = New System.Windows.Forms.TabPage
        Me.lblS2_AWBNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_AWBNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_HAWBNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_HAWBNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_BOLNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_BOLNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_RcWarehouse = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_RcWarehouse = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_RcCheckinStation = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_RcCheckinStation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        tabPODetail = New System.Windows.Forms.TabPage
        Me.btnP_PONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtP_PONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblP_ItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblP_Grade = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblP_LotNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_LotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblP_BatchNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblP_ExpiryDate = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_ExpiryDate = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblP_QtyReq = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_QtyReq_old = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblP_QtyReceived = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_QtyRcvd_old = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblP_QtyOpen = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_QtyBal_old = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblP_UOM = New WMS_RF3_ControlLibrary.CSLabel
        tabPOList = New System.Windows.Forms.TabPage
        Me.btnPL_PONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtPL_PONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwP_Listview_old = New System.Windows.Forms.ListView
        Me.ColumnLineNo = New System.Windows.Forms.ColumnHeader
        Me.ColumnItemNo = New System.Windows.Forms.ColumnHeader
        Me.ColumnQtyReq = New System.Windows.Forms.ColumnHeader
        Me.ColumnQtyRcv = New System.Windows.Forms.ColumnHeader
        Me.ColumnUOM = New System.Windows.Forms.ColumnHeader
        Me.ColumnBatch = New System.Windows.Forms.ColumnHeader
        Me.tabTrxQty = New System.Windows.Forms.TabPage
        Me.CsLabel13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboTQ_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTQ_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTQ_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTQ_ItemNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.btnTQ_Grade = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.chkTQ_BondedStatus = New System.Windows.Forms.CheckBox
        Me.btnTQ_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_UOM = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel15 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTQ_Qty = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTQ_QtyBal = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTQ_ASNQty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.lblTQ_ASNUOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTQ_Add = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_ClosePallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Serial = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Attr = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.lblTQ_UnclosePallets = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabTrxSKU = New System.Windows.Forms.TabPage
        Me.CsLabel17 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboTSK_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTSK_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel18 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTSK_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.chkTSK_CartonNo = New System.Windows.Forms.CheckBox
        Me.txtTSK_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTSK_NewCartonNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_StartScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_AbortScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_PostTrx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_ClosePallet = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel_TSK = New System.Windows.Forms.Panel
        Me.cboTSK_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblTSK_SkuNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTSK_SkuNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwTSK_Listview = New System.Windows.Forms.ListView
        Me.CsLabel19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTSK_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.lblTSK_UnclosePallets = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabTrxSerial = New System.Windows.Forms.TabPage
        Me.lblTS_SerialsFor = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblTS_ItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.chkTS_CartonNo = New System.Windows.Forms.CheckBox
        Me.txtTS_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTS_NewCartonNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTS_StartScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTS_AbortScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTS_PostTrx = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel_TS = New System.Windows.Forms.Panel
        Me.cboTS_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblTS_SerialNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwTS_Listview = New System.Windows.Forms.ListView
        Me.lblTS_TotalQty = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTS_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.tabTrxPPQCtn = New System.Windows.Forms.TabPage
        Me.CsLabel20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboTPC_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTPC_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTPC_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel21 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTPC_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTPC_ItemNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTPC_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTPC_PPQPacking = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTPC_PPQPacking = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTPC_PPQQty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.btnTPC_StartScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTPC_AbortScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTPC_PostTrx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTPC_ClosePallet = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel_TPC = New System.Windows.Forms.Panel
        Me.cboTPC_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblTPC_CartonNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTPC_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwTPC_Listview = New System.Windows.Forms.ListView
        Me.CsLabel23 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTPC_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.lblTPC_UnclosePallets = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabTrxHB = New System.Windows.Forms.TabPage
        Me.CsLabel24 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboTHB_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTHB_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTHB_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel25 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTHB_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel26 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTHB_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTHB_ItemNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTHB_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTHB_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.btnTHB_Grade = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTHB_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.chkTHB_BondedStatus = New System.Windows.Forms.CheckBox
        Me.btnTHB_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTHB_UOM = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel27 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTHB_CustomLotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel28 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTHB_Qty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel29 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTHB_ASNQtyReq = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblT_ASNQtyRcvd = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTHB_ASNQtyRcvd = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnTHB_Add = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTHB_ClosePallet = New WMS_RF3_ControlLibrary.CSButton
        Me.chkTHB_SOInfo = New System.Windows.Forms.CheckBox
        Me.btnTHB_SOInfo = New WMS_RF3_ControlLibrary.CSButton
        Me.lblTHB_UnclosePallets = New WMS_RF3_ControlLibrary.CSLabel
        tabOthersHB = New System.Windows.Forms.TabPage
        Me.CsLabel30 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOHB_SONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel31 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOHB_Customer = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel32 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOHB_DeliverTo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel33 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOHB_DeliveryStreet = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsLabel34 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOHB_DeliveryTown = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsLabel35 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtOHB_DeliveryCountry = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnOHB_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.tabUndoSerial = New System.Windows.Forms.TabPage
        Me.lblUS_SerialNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtUS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnUS_UndoCheckIn = New WMS_RF3_ControlLibrary.CSButton
        Me.tabSettings = New System.Windows.Forms.TabPage
        Me.chkSET_TrxSKUValidateOnPost = New System.Windows.Forms.CheckBox
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.tabASNDetails.SuspendLayout()
        Me.tabAttribute1.SuspendLayout()
        Me.tabAttribute2.SuspendLayout()
        Me.tabAttribute3.SuspendLayout()
        Me.tabAttribute3a.SuspendLayout()
        Me.tabAttribute4.SuspendLayout()
        tabShipment1.SuspendLayout()
        tabShipment2.SuspendLayout()
        tabPODetail.SuspendLayout()
        tabPOList.SuspendLayout()
        Me.tabTrxQty.SuspendLayout()
        Me.tabTrxSKU.SuspendLayout()
        Me.Panel_TSK.SuspendLayout()
        Me.tabTrxSerial.SuspendLayout()
        Me.Panel_TS.SuspendLayout()
        Me.tabTrxPPQCtn.SuspendLayout()
        Me.Panel_TPC.SuspendLayout()
        Me.tabTrxHB.SuspendLayout()
        tabOthersHB.SuspendLayout()
        Me.tabUndoSerial.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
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
        Me.TabControl1.Controls.Add(Me.tabASNDetails)
        Me.TabControl1.Controls.Add(Me.tabTrx)
        Me.TabControl1.Controls.Add(Me.tabAttribute1)
        Me.TabControl1.Controls.Add(Me.tabAttribute2)
        Me.TabControl1.Controls.Add(Me.tabAttribute3)
        Me.TabControl1.Controls.Add(Me.tabAttribute3a)
        Me.TabControl1.Controls.Add(Me.tabAttribute4)
        Me.TabControl1.Controls.Add(tabShipment1)
        Me.TabControl1.Controls.Add(tabShipment2)
        Me.TabControl1.Controls.Add(tabPODetail)
        Me.TabControl1.Controls.Add(tabPOList)
        Me.TabControl1.Controls.Add(Me.tabTrxQty)
        Me.TabControl1.Controls.Add(Me.tabTrxSKU)
        Me.TabControl1.Controls.Add(Me.tabTrxSerial)
        Me.TabControl1.Controls.Add(Me.tabTrxPPQCtn)
        Me.TabControl1.Controls.Add(Me.tabTrxHB)
        Me.TabControl1.Controls.Add(tabOthersHB)
        Me.TabControl1.Controls.Add(Me.tabUndoSerial)
        Me.TabControl1.Controls.Add(Me.tabSettings)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.btnH_ReceiptNo)
        Me.tabHeader.Controls.Add(Me.txtH_ReceiptNo)
        Me.tabHeader.Controls.Add(Me.btnH_NewReceiptNo)
        Me.tabHeader.Controls.Add(Me.btnH_Client)
        Me.tabHeader.Controls.Add(Me.txtH_Client)
        Me.tabHeader.Controls.Add(Me.btnH_PONo)
        Me.tabHeader.Controls.Add(Me.txtH_PONo)
        Me.tabHeader.Controls.Add(Me.btnH_DocRefNo)
        Me.tabHeader.Controls.Add(Me.txtH_DocRefNo)
        Me.tabHeader.Controls.Add(Me.Label1)
        Me.tabHeader.Controls.Add(Me.txtH_Supplier)
        Me.tabHeader.Controls.Add(Me.Label2)
        Me.tabHeader.Controls.Add(Me.txtH_Status)
        Me.tabHeader.Controls.Add(Me.Label5)
        Me.tabHeader.Controls.Add(Me.cboH_ReceiptType)
        Me.tabHeader.Controls.Add(Me.Label6)
        Me.tabHeader.Controls.Add(Me.dtpH_ExpReceiptDate)
        Me.tabHeader.Controls.Add(Me.Label7)
        Me.tabHeader.Controls.Add(Me.txtH_Remark)
        Me.tabHeader.Controls.Add(Me.lblH_ASN)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.btnH_SaveReceipt)
        Me.tabHeader.Controls.Add(Me.btnH_CloseReceipt)
        Me.tabHeader.AutoScroll = True
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(232, 242)
        Me.tabHeader.Text = "Header"
        '
        'btnH_ReceiptNo
        '
        Me.btnH_ReceiptNo.Location = New System.Drawing.Point(3, 2)
        Me.btnH_ReceiptNo.Name = "btnH_ReceiptNo"
        Me.btnH_ReceiptNo.Size = New System.Drawing.Size(62, 22)
        Me.btnH_ReceiptNo.TabIndex = 0
        Me.btnH_ReceiptNo.Text = "Receipt #"
        '
        'txtH_ReceiptNo
        '
        Me.txtH_ReceiptNo.Location = New System.Drawing.Point(67, 2)
        Me.txtH_ReceiptNo.Name = "txtH_ReceiptNo"
        Me.txtH_ReceiptNo.Size = New System.Drawing.Size(114, 22)
        Me.txtH_ReceiptNo.TabIndex = 1
        '
        'btnH_NewReceiptNo
        '
        Me.btnH_NewReceiptNo.Location = New System.Drawing.Point(183, 2)
        Me.btnH_NewReceiptNo.Name = "btnH_NewReceiptNo"
        Me.btnH_NewReceiptNo.Size = New System.Drawing.Size(24, 22)
        Me.btnH_NewReceiptNo.TabIndex = 2
        Me.btnH_NewReceiptNo.Text = "N"
        '
        'btnH_Client
        '
        Me.btnH_Client.Location = New System.Drawing.Point(3, 26)
        Me.btnH_Client.Name = "btnH_Client"
        Me.btnH_Client.Size = New System.Drawing.Size(62, 22)
        Me.btnH_Client.TabIndex = 3
        Me.btnH_Client.Text = "Client"
        '
        'txtH_Client
        '
        Me.txtH_Client.Location = New System.Drawing.Point(67, 26)
        Me.txtH_Client.Name = "txtH_Client"
        Me.txtH_Client.Size = New System.Drawing.Size(140, 22)
        Me.txtH_Client.TabIndex = 4
        '
        'btnH_PONo
        '
        Me.btnH_PONo.Location = New System.Drawing.Point(3, 50)
        Me.btnH_PONo.Name = "btnH_PONo"
        Me.btnH_PONo.Size = New System.Drawing.Size(62, 22)
        Me.btnH_PONo.TabIndex = 5
        Me.btnH_PONo.Text = "PO #"
        '
        'txtH_PONo
        '
        Me.txtH_PONo.Location = New System.Drawing.Point(67, 50)
        Me.txtH_PONo.Name = "txtH_PONo"
        Me.txtH_PONo.Size = New System.Drawing.Size(140, 22)
        Me.txtH_PONo.TabIndex = 6
        '
        'btnH_DocRefNo
        '
        Me.btnH_DocRefNo.Location = New System.Drawing.Point(3, 74)
        Me.btnH_DocRefNo.Name = "btnH_DocRefNo"
        Me.btnH_DocRefNo.Size = New System.Drawing.Size(62, 22)
        Me.btnH_DocRefNo.TabIndex = 7
        Me.btnH_DocRefNo.Text = "Doc Ref #"
        '
        'txtH_DocRefNo
        '
        Me.txtH_DocRefNo.Location = New System.Drawing.Point(67, 74)
        Me.txtH_DocRefNo.Name = "txtH_DocRefNo"
        Me.txtH_DocRefNo.Size = New System.Drawing.Size(140, 22)
        Me.txtH_DocRefNo.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 22)
        Me.Label1.Text = "Supplier"
        '
        'txtH_Supplier
        '
        Me.txtH_Supplier.Location = New System.Drawing.Point(67, 98)
        Me.txtH_Supplier.Name = "txtH_Supplier"
        Me.txtH_Supplier.Size = New System.Drawing.Size(140, 22)
        Me.txtH_Supplier.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 22)
        Me.Label2.Text = "Status"
        '
        'txtH_Status
        '
        Me.txtH_Status.Location = New System.Drawing.Point(67, 122)
        Me.txtH_Status.Name = "txtH_Status"
        Me.txtH_Status.Size = New System.Drawing.Size(140, 22)
        Me.txtH_Status.TabIndex = 10
        Me.txtH_Status.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 22)
        Me.Label5.Text = "Rcpt Type"
        '
        'cboH_ReceiptType
        '
        Me.cboH_ReceiptType.Location = New System.Drawing.Point(67, 146)
        Me.cboH_ReceiptType.Name = "cboH_ReceiptType"
        Me.cboH_ReceiptType.Size = New System.Drawing.Size(140, 22)
        Me.cboH_ReceiptType.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 22)
        Me.Label6.Text = "Exp Date"
        '
        'dtpH_ExpReceiptDate
        '
        Me.dtpH_ExpReceiptDate.Location = New System.Drawing.Point(67, 170)
        Me.dtpH_ExpReceiptDate.Name = "dtpH_ExpReceiptDate"
        Me.dtpH_ExpReceiptDate.Size = New System.Drawing.Size(140, 22)
        Me.dtpH_ExpReceiptDate.TabIndex = 12
        Me.dtpH_ExpReceiptDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 194)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 22)
        Me.Label7.Text = "Remark"
        '
        'txtH_Remark
        '
        Me.txtH_Remark.Location = New System.Drawing.Point(67, 194)
        Me.txtH_Remark.Name = "txtH_Remark"
        Me.txtH_Remark.Size = New System.Drawing.Size(140, 22)
        Me.txtH_Remark.TabIndex = 13
        '
        'lblH_ASN
        '
        Me.lblH_ASN.Location = New System.Drawing.Point(3, 218)
        Me.lblH_ASN.Name = "lblH_ASN"
        Me.lblH_ASN.Size = New System.Drawing.Size(204, 22)
        Me.lblH_ASN.Text = ""
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnH_Clear)
        Me.PanelA.Location = New System.Drawing.Point(3, 242)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(54, 22)
        Me.PanelA.TabIndex = 14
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
        Me.PanelB.Location = New System.Drawing.Point(59, 242)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(54, 22)
        Me.PanelB.TabIndex = 15
        '
        'btnH_Get
        '
        Me.btnH_Get.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Get.Name = "btnH_Get"
        Me.btnH_Get.Size = New System.Drawing.Size(54, 22)
        Me.btnH_Get.TabIndex = 0
        Me.btnH_Get.Text = "Get"
        '
        'btnH_SaveReceipt
        '
        Me.btnH_SaveReceipt.Location = New System.Drawing.Point(115, 242)
        Me.btnH_SaveReceipt.Name = "btnH_SaveReceipt"
        Me.btnH_SaveReceipt.Size = New System.Drawing.Size(45, 22)
        Me.btnH_SaveReceipt.TabIndex = 16
        Me.btnH_SaveReceipt.Text = "Save"
        '
        'btnH_CloseReceipt
        '
        Me.btnH_CloseReceipt.Location = New System.Drawing.Point(162, 242)
        Me.btnH_CloseReceipt.Name = "btnH_CloseReceipt"
        Me.btnH_CloseReceipt.Size = New System.Drawing.Size(45, 22)
        Me.btnH_CloseReceipt.TabIndex = 17
        Me.btnH_CloseReceipt.Text = "Close Rcpt"
        '
        'tabASNDetails
        '
        Me.tabASNDetails.Controls.Add(Me.cboD_ItemDisplayMode)
        Me.tabASNDetails.Controls.Add(Me.btnD_Refresh)
        Me.tabASNDetails.Controls.Add(Me.lvwD_Listview)
        Me.tabASNDetails.Controls.Add(Me.Label9)
        Me.tabASNDetails.Controls.Add(Me.txtD_ItemNo)
        Me.tabASNDetails.Controls.Add(Me.btnD_DescriptionToggle)
        Me.tabASNDetails.Controls.Add(Me.txtD_ItemDescription)
        Me.tabASNDetails.Controls.Add(Me.Label10)
        Me.tabASNDetails.Controls.Add(Me.txtD_QtyReq)
        Me.tabASNDetails.Controls.Add(Me.Label11)
        Me.tabASNDetails.Controls.Add(Me.txtD_QtyRcvd)
        Me.tabASNDetails.Controls.Add(Me.Label19)
        Me.tabASNDetails.Controls.Add(Me.txtD_QtyBal)
        Me.tabASNDetails.Controls.Add(Me.lblD_UOM)
        Me.tabASNDetails.Controls.Add(Me.btnD_Select)
        Me.tabASNDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabASNDetails.Name = "tabASNDetails"
        Me.tabASNDetails.Size = New System.Drawing.Size(232, 242)
        Me.tabASNDetails.Text = "Details"
        '
        'cboD_ItemDisplayMode
        '
        Me.cboD_ItemDisplayMode.Location = New System.Drawing.Point(3, 2)
        Me.cboD_ItemDisplayMode.Name = "cboD_ItemDisplayMode"
        Me.cboD_ItemDisplayMode.Items.AddRange(New Object() {"Open Items", "Received Items", "All Items"})
        Me.cboD_ItemDisplayMode.Size = New System.Drawing.Size(164, 22)
        Me.cboD_ItemDisplayMode.TabIndex = 0
        '
        'btnD_Refresh
        '
        Me.btnD_Refresh.Location = New System.Drawing.Point(169, 2)
        Me.btnD_Refresh.Name = "btnD_Refresh"
        Me.btnD_Refresh.Size = New System.Drawing.Size(56, 22)
        Me.btnD_Refresh.TabIndex = 1
        Me.btnD_Refresh.Text = "Refresh"
        '
        'lvwD_Listview
        '
        Me.lvwD_Listview.Location = New System.Drawing.Point(3, 26)
        Me.lvwD_Listview.Name = "lvwD_Listview"
        Me.lvwD_Listview.Size = New System.Drawing.Size(222, 90)
        Me.lvwD_Listview.TabIndex = 2
        Me.lvwD_Listview.FullRowSelect = True
        Me.lvwD_Listview.View = System.Windows.Forms.View.Details
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader1)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader2)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader3)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader4)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader5)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader6)
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "#"
        Me.ColumnHeader1.Width = 20
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Item No"
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Req"
        Me.ColumnHeader3.Width = 40
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Rcvd"
        Me.ColumnHeader4.Width = 40
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Bal"
        Me.ColumnHeader5.Width = 40
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "UOM"
        Me.ColumnHeader6.Width = 40
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 22)
        Me.Label9.Text = "Item No"
        '
        'txtD_ItemNo
        '
        Me.txtD_ItemNo.Location = New System.Drawing.Point(67, 118)
        Me.txtD_ItemNo.Name = "txtD_ItemNo"
        Me.txtD_ItemNo.Size = New System.Drawing.Size(116, 22)
        Me.txtD_ItemNo.TabIndex = 3
        Me.txtD_ItemNo.ReadOnly = True
        '
        'btnD_DescriptionToggle
        '
        Me.btnD_DescriptionToggle.Location = New System.Drawing.Point(185, 118)
        Me.btnD_DescriptionToggle.Name = "btnD_DescriptionToggle"
        Me.btnD_DescriptionToggle.Size = New System.Drawing.Size(40, 22)
        Me.btnD_DescriptionToggle.TabIndex = 4
        Me.btnD_DescriptionToggle.Text = "Desc"
        '
        'txtD_ItemDescription
        '
        Me.txtD_ItemDescription.Location = New System.Drawing.Point(3, 142)
        Me.txtD_ItemDescription.Name = "txtD_ItemDescription"
        Me.txtD_ItemDescription.Size = New System.Drawing.Size(222, 34)
        Me.txtD_ItemDescription.TabIndex = 5
        Me.txtD_ItemDescription.ReadOnly = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 178)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 22)
        Me.Label10.Text = "Req"
        '
        'txtD_QtyReq
        '
        Me.txtD_QtyReq.Location = New System.Drawing.Point(35, 178)
        Me.txtD_QtyReq.Name = "txtD_QtyReq"
        Me.txtD_QtyReq.Size = New System.Drawing.Size(76, 22)
        Me.txtD_QtyReq.TabIndex = 6
        Me.txtD_QtyReq.ReadOnly = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(113, 178)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 22)
        Me.Label11.Text = "Rcvd"
        '
        'txtD_QtyRcvd
        '
        Me.txtD_QtyRcvd.Location = New System.Drawing.Point(149, 178)
        Me.txtD_QtyRcvd.Name = "txtD_QtyRcvd"
        Me.txtD_QtyRcvd.Size = New System.Drawing.Size(76, 22)
        Me.txtD_QtyRcvd.TabIndex = 7
        Me.txtD_QtyRcvd.ReadOnly = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(3, 202)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 22)
        Me.Label19.Text = "Bal"
        '
        'txtD_QtyBal
        '
        Me.txtD_QtyBal.Location = New System.Drawing.Point(35, 202)
        Me.txtD_QtyBal.Name = "txtD_QtyBal"
        Me.txtD_QtyBal.Size = New System.Drawing.Size(90, 22)
        Me.txtD_QtyBal.TabIndex = 8
        Me.txtD_QtyBal.ReadOnly = True
        '
        'lblD_UOM
        '
        Me.lblD_UOM.Location = New System.Drawing.Point(127, 202)
        Me.lblD_UOM.Name = "lblD_UOM"
        Me.lblD_UOM.Size = New System.Drawing.Size(40, 22)
        Me.lblD_UOM.Text = ""
        '
        'btnD_Select
        '
        Me.btnD_Select.Location = New System.Drawing.Point(169, 202)
        Me.btnD_Select.Name = "btnD_Select"
        Me.btnD_Select.Size = New System.Drawing.Size(56, 22)
        Me.btnD_Select.TabIndex = 9
        Me.btnD_Select.Text = "Select"
        '
        'tabTrx
        '
        Me.tabTrx.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx.Name = "tabTrx"
        Me.tabTrx.Size = New System.Drawing.Size(232, 242)
        Me.tabTrx.Text = "Trx"
        '
        'tabAttribute1
        '
        Me.tabAttribute1.Controls.Add(Me.Label20)
        Me.tabAttribute1.Controls.Add(Me.txtA1_BatchNo)
        Me.tabAttribute1.Controls.Add(Me.Label22)
        Me.tabAttribute1.Controls.Add(Me.txtA1_LotNo)
        Me.tabAttribute1.Controls.Add(Me.Label23)
        Me.tabAttribute1.Controls.Add(Me.txtA1_ExpiryDate)
        Me.tabAttribute1.Controls.Add(Me.lblA1_ExpiryDateFormat)
        Me.tabAttribute1.Controls.Add(Me.Label24)
        Me.tabAttribute1.Controls.Add(Me.txtA1_MfgDate)
        Me.tabAttribute1.Controls.Add(Me.lblA1_MfgDateFormat)
        Me.tabAttribute1.Controls.Add(Me.CsLabel1)
        Me.tabAttribute1.Controls.Add(Me.txtA1_ItemClass)
        Me.tabAttribute1.Controls.Add(Me.CsLabel2)
        Me.tabAttribute1.Controls.Add(Me.txtA1_ItemColor)
        Me.tabAttribute1.Controls.Add(Me.CsLabel3)
        Me.tabAttribute1.Controls.Add(Me.txtA1_ItemSize)
        Me.tabAttribute1.Controls.Add(Me.CsLabel4)
        Me.tabAttribute1.Controls.Add(Me.txtA1_CountryOrigin)
        Me.tabAttribute1.Controls.Add(Me.btnA1_CustomLotNo)
        Me.tabAttribute1.Controls.Add(Me.txtA1_CustomLotNo)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Back)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Header)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Details)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Trx)
        Me.tabAttribute1.Controls.Add(Me.chkA1_Acknowledge)
        Me.tabAttribute1.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute1.Name = "tabAttribute1"
        Me.tabAttribute1.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute1.Text = "Attr 1"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(3, 2)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 22)
        Me.Label20.Text = "Batch No"
        '
        'txtA1_BatchNo
        '
        Me.txtA1_BatchNo.Location = New System.Drawing.Point(67, 2)
        Me.txtA1_BatchNo.Name = "txtA1_BatchNo"
        Me.txtA1_BatchNo.Size = New System.Drawing.Size(140, 22)
        Me.txtA1_BatchNo.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(3, 26)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 22)
        Me.Label22.Text = "Lot No"
        '
        'txtA1_LotNo
        '
        Me.txtA1_LotNo.Location = New System.Drawing.Point(67, 26)
        Me.txtA1_LotNo.Name = "txtA1_LotNo"
        Me.txtA1_LotNo.Size = New System.Drawing.Size(140, 22)
        Me.txtA1_LotNo.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(3, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 22)
        Me.Label23.Text = "Expiry"
        '
        'txtA1_ExpiryDate
        '
        Me.txtA1_ExpiryDate.Location = New System.Drawing.Point(67, 50)
        Me.txtA1_ExpiryDate.Name = "txtA1_ExpiryDate"
        Me.txtA1_ExpiryDate.Size = New System.Drawing.Size(74, 22)
        Me.txtA1_ExpiryDate.TabIndex = 2
        '
        'lblA1_ExpiryDateFormat
        '
        Me.lblA1_ExpiryDateFormat.Location = New System.Drawing.Point(143, 50)
        Me.lblA1_ExpiryDateFormat.Name = "lblA1_ExpiryDateFormat"
        Me.lblA1_ExpiryDateFormat.Size = New System.Drawing.Size(64, 22)
        Me.lblA1_ExpiryDateFormat.Text = ""
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(3, 74)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 22)
        Me.Label24.Text = "Mfg Date"
        '
        'txtA1_MfgDate
        '
        Me.txtA1_MfgDate.Location = New System.Drawing.Point(67, 74)
        Me.txtA1_MfgDate.Name = "txtA1_MfgDate"
        Me.txtA1_MfgDate.Size = New System.Drawing.Size(74, 22)
        Me.txtA1_MfgDate.TabIndex = 3
        '
        'lblA1_MfgDateFormat
        '
        Me.lblA1_MfgDateFormat.Location = New System.Drawing.Point(143, 74)
        Me.lblA1_MfgDateFormat.Name = "lblA1_MfgDateFormat"
        Me.lblA1_MfgDateFormat.Size = New System.Drawing.Size(64, 22)
        Me.lblA1_MfgDateFormat.Text = ""
        '
        'CsLabel1
        '
        Me.CsLabel1.Location = New System.Drawing.Point(3, 98)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel1.Text = "Class"
        '
        'txtA1_ItemClass
        '
        Me.txtA1_ItemClass.Location = New System.Drawing.Point(67, 98)
        Me.txtA1_ItemClass.Name = "txtA1_ItemClass"
        Me.txtA1_ItemClass.Size = New System.Drawing.Size(140, 22)
        Me.txtA1_ItemClass.TabIndex = 4
        '
        'CsLabel2
        '
        Me.CsLabel2.Location = New System.Drawing.Point(3, 122)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel2.Text = "Color"
        '
        'txtA1_ItemColor
        '
        Me.txtA1_ItemColor.Location = New System.Drawing.Point(67, 122)
        Me.txtA1_ItemColor.Name = "txtA1_ItemColor"
        Me.txtA1_ItemColor.Size = New System.Drawing.Size(140, 22)
        Me.txtA1_ItemColor.TabIndex = 5
        '
        'CsLabel3
        '
        Me.CsLabel3.Location = New System.Drawing.Point(3, 146)
        Me.CsLabel3.Name = "CsLabel3"
        Me.CsLabel3.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel3.Text = "Size"
        '
        'txtA1_ItemSize
        '
        Me.txtA1_ItemSize.Location = New System.Drawing.Point(67, 146)
        Me.txtA1_ItemSize.Name = "txtA1_ItemSize"
        Me.txtA1_ItemSize.Size = New System.Drawing.Size(140, 22)
        Me.txtA1_ItemSize.TabIndex = 6
        '
        'CsLabel4
        '
        Me.CsLabel4.Location = New System.Drawing.Point(3, 170)
        Me.CsLabel4.Name = "CsLabel4"
        Me.CsLabel4.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel4.Text = "Country"
        '
        'txtA1_CountryOrigin
        '
        Me.txtA1_CountryOrigin.Location = New System.Drawing.Point(67, 170)
        Me.txtA1_CountryOrigin.Name = "txtA1_CountryOrigin"
        Me.txtA1_CountryOrigin.Size = New System.Drawing.Size(140, 22)
        Me.txtA1_CountryOrigin.TabIndex = 7
        '
        'btnA1_CustomLotNo
        '
        Me.btnA1_CustomLotNo.Location = New System.Drawing.Point(3, 194)
        Me.btnA1_CustomLotNo.Name = "btnA1_CustomLotNo"
        Me.btnA1_CustomLotNo.Size = New System.Drawing.Size(62, 22)
        Me.btnA1_CustomLotNo.TabIndex = 8
        Me.btnA1_CustomLotNo.Text = "Custom Lot"
        '
        'txtA1_CustomLotNo
        '
        Me.txtA1_CustomLotNo.Location = New System.Drawing.Point(67, 194)
        Me.txtA1_CustomLotNo.Name = "txtA1_CustomLotNo"
        Me.txtA1_CustomLotNo.Size = New System.Drawing.Size(140, 22)
        Me.txtA1_CustomLotNo.TabIndex = 9
        '
        'btnA1_Back
        '
        Me.btnA1_Back.Location = New System.Drawing.Point(3, 218)
        Me.btnA1_Back.Name = "btnA1_Back"
        Me.btnA1_Back.Size = New System.Drawing.Size(20, 22)
        Me.btnA1_Back.TabIndex = 10
        Me.btnA1_Back.Text = "<"
        '
        'btnA1_Header
        '
        Me.btnA1_Header.Location = New System.Drawing.Point(25, 218)
        Me.btnA1_Header.Name = "btnA1_Header"
        Me.btnA1_Header.Size = New System.Drawing.Size(20, 22)
        Me.btnA1_Header.TabIndex = 11
        Me.btnA1_Header.Text = "H"
        '
        'btnA1_Details
        '
        Me.btnA1_Details.Location = New System.Drawing.Point(47, 218)
        Me.btnA1_Details.Name = "btnA1_Details"
        Me.btnA1_Details.Size = New System.Drawing.Size(20, 22)
        Me.btnA1_Details.TabIndex = 12
        Me.btnA1_Details.Text = "D"
        '
        'btnA1_Trx
        '
        Me.btnA1_Trx.Location = New System.Drawing.Point(69, 218)
        Me.btnA1_Trx.Name = "btnA1_Trx"
        Me.btnA1_Trx.Size = New System.Drawing.Size(20, 22)
        Me.btnA1_Trx.TabIndex = 13
        Me.btnA1_Trx.Text = "T"
        '
        'chkA1_Acknowledge
        '
        Me.chkA1_Acknowledge.Location = New System.Drawing.Point(91, 218)
        Me.chkA1_Acknowledge.Name = "chkA1_Acknowledge"
        Me.chkA1_Acknowledge.Size = New System.Drawing.Size(116, 22)
        Me.chkA1_Acknowledge.TabIndex = 14
        Me.chkA1_Acknowledge.Text = "Acknowledge"
        '
        'tabAttribute2
        '
        Me.tabAttribute2.Controls.Add(Me.CsLabel5)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemHeight)
        Me.tabAttribute2.Controls.Add(Me.CsLabel6)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemWidth)
        Me.tabAttribute2.Controls.Add(Me.CsLabel7)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemDepth)
        Me.tabAttribute2.Controls.Add(Me.CsLabel8)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemWeight)
        Me.tabAttribute2.Controls.Add(Me.btnA2_PPQPacking)
        Me.tabAttribute2.Controls.Add(Me.txtA2_PPQPacking)
        Me.tabAttribute2.Controls.Add(Me.CsLabel9)
        Me.tabAttribute2.Controls.Add(Me.txtA2_PPQQty)
        Me.tabAttribute2.Controls.Add(Me.CsLabel10)
        Me.tabAttribute2.Controls.Add(Me.txtA2_CatchWeight)
        Me.tabAttribute2.Controls.Add(Me.CsLabel11)
        Me.tabAttribute2.Controls.Add(Me.txtA2_Supplier)
        Me.tabAttribute2.Controls.Add(Me.CsLabel12)
        Me.tabAttribute2.Controls.Add(Me.txtA2_Owner)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Back)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Header)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Details)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Trx)
        Me.tabAttribute2.Controls.Add(Me.chkA2_Acknowledge)
        Me.tabAttribute2.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute2.Name = "tabAttribute2"
        Me.tabAttribute2.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute2.Text = "Attr 2"
        '
        'CsLabel5
        '
        Me.CsLabel5.Location = New System.Drawing.Point(3, 2)
        Me.CsLabel5.Name = "CsLabel5"
        Me.CsLabel5.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel5.Text = "Height"
        '
        'txtA2_ItemHeight
        '
        Me.txtA2_ItemHeight.Location = New System.Drawing.Point(67, 2)
        Me.txtA2_ItemHeight.Name = "txtA2_ItemHeight"
        Me.txtA2_ItemHeight.Size = New System.Drawing.Size(140, 22)
        Me.txtA2_ItemHeight.TabIndex = 0
        '
        'CsLabel6
        '
        Me.CsLabel6.Location = New System.Drawing.Point(3, 26)
        Me.CsLabel6.Name = "CsLabel6"
        Me.CsLabel6.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel6.Text = "Width"
        '
        'txtA2_ItemWidth
        '
        Me.txtA2_ItemWidth.Location = New System.Drawing.Point(67, 26)
        Me.txtA2_ItemWidth.Name = "txtA2_ItemWidth"
        Me.txtA2_ItemWidth.Size = New System.Drawing.Size(140, 22)
        Me.txtA2_ItemWidth.TabIndex = 1
        '
        'CsLabel7
        '
        Me.CsLabel7.Location = New System.Drawing.Point(3, 50)
        Me.CsLabel7.Name = "CsLabel7"
        Me.CsLabel7.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel7.Text = "Depth"
        '
        'txtA2_ItemDepth
        '
        Me.txtA2_ItemDepth.Location = New System.Drawing.Point(67, 50)
        Me.txtA2_ItemDepth.Name = "txtA2_ItemDepth"
        Me.txtA2_ItemDepth.Size = New System.Drawing.Size(140, 22)
        Me.txtA2_ItemDepth.TabIndex = 2
        '
        'CsLabel8
        '
        Me.CsLabel8.Location = New System.Drawing.Point(3, 74)
        Me.CsLabel8.Name = "CsLabel8"
        Me.CsLabel8.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel8.Text = "Weight"
        '
        'txtA2_ItemWeight
        '
        Me.txtA2_ItemWeight.Location = New System.Drawing.Point(67, 74)
        Me.txtA2_ItemWeight.Name = "txtA2_ItemWeight"
        Me.txtA2_ItemWeight.Size = New System.Drawing.Size(140, 22)
        Me.txtA2_ItemWeight.TabIndex = 3
        '
        'btnA2_PPQPacking
        '
        Me.btnA2_PPQPacking.Location = New System.Drawing.Point(3, 98)
        Me.btnA2_PPQPacking.Name = "btnA2_PPQPacking"
        Me.btnA2_PPQPacking.Size = New System.Drawing.Size(62, 22)
        Me.btnA2_PPQPacking.TabIndex = 4
        Me.btnA2_PPQPacking.Text = "PPQ Pack"
        '
        'txtA2_PPQPacking
        '
        Me.txtA2_PPQPacking.Location = New System.Drawing.Point(67, 98)
        Me.txtA2_PPQPacking.Name = "txtA2_PPQPacking"
        Me.txtA2_PPQPacking.Size = New System.Drawing.Size(140, 22)
        Me.txtA2_PPQPacking.TabIndex = 5
        '
        'CsLabel9
        '
        Me.CsLabel9.Location = New System.Drawing.Point(3, 122)
        Me.CsLabel9.Name = "CsLabel9"
        Me.CsLabel9.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel9.Text = "PPQ Qty"
        '
        'txtA2_PPQQty
        '
        Me.txtA2_PPQQty.Location = New System.Drawing.Point(67, 122)
        Me.txtA2_PPQQty.Name = "txtA2_PPQQty"
        Me.txtA2_PPQQty.Size = New System.Drawing.Size(140, 22)
        Me.txtA2_PPQQty.TabIndex = 6
        '
        'CsLabel10
        '
        Me.CsLabel10.Location = New System.Drawing.Point(3, 146)
        Me.CsLabel10.Name = "CsLabel10"
        Me.CsLabel10.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel10.Text = "Catch Wt"
        '
        'txtA2_CatchWeight
        '
        Me.txtA2_CatchWeight.Location = New System.Drawing.Point(67, 146)
        Me.txtA2_CatchWeight.Name = "txtA2_CatchWeight"
        Me.txtA2_CatchWeight.Size = New System.Drawing.Size(140, 22)
        Me.txtA2_CatchWeight.TabIndex = 7
        '
        'CsLabel11
        '
        Me.CsLabel11.Location = New System.Drawing.Point(3, 170)
        Me.CsLabel11.Name = "CsLabel11"
        Me.CsLabel11.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel11.Text = "Supplier"
        '
        'txtA2_Supplier
        '
        Me.txtA2_Supplier.Location = New System.Drawing.Point(67, 170)
        Me.txtA2_Supplier.Name = "txtA2_Supplier"
        Me.txtA2_Supplier.Size = New System.Drawing.Size(140, 22)
        Me.txtA2_Supplier.TabIndex = 8
        '
        'CsLabel12
        '
        Me.CsLabel12.Location = New System.Drawing.Point(3, 194)
        Me.CsLabel12.Name = "CsLabel12"
        Me.CsLabel12.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel12.Text = "Owner"
        '
        'txtA2_Owner
        '
        Me.txtA2_Owner.Location = New System.Drawing.Point(67, 194)
        Me.txtA2_Owner.Name = "txtA2_Owner"
        Me.txtA2_Owner.Size = New System.Drawing.Size(140, 22)
        Me.txtA2_Owner.TabIndex = 9
        '
        'btnA2_Back
        '
        Me.btnA2_Back.Location = New System.Drawing.Point(3, 218)
        Me.btnA2_Back.Name = "btnA2_Back"
        Me.btnA2_Back.Size = New System.Drawing.Size(20, 22)
        Me.btnA2_Back.TabIndex = 10
        Me.btnA2_Back.Text = "<"
        '
        'btnA2_Header
        '
        Me.btnA2_Header.Location = New System.Drawing.Point(25, 218)
        Me.btnA2_Header.Name = "btnA2_Header"
        Me.btnA2_Header.Size = New System.Drawing.Size(20, 22)
        Me.btnA2_Header.TabIndex = 11
        Me.btnA2_Header.Text = "H"
        '
        'btnA2_Details
        '
        Me.btnA2_Details.Location = New System.Drawing.Point(47, 218)
        Me.btnA2_Details.Name = "btnA2_Details"
        Me.btnA2_Details.Size = New System.Drawing.Size(20, 22)
        Me.btnA2_Details.TabIndex = 12
        Me.btnA2_Details.Text = "D"
        '
        'btnA2_Trx
        '
        Me.btnA2_Trx.Location = New System.Drawing.Point(69, 218)
        Me.btnA2_Trx.Name = "btnA2_Trx"
        Me.btnA2_Trx.Size = New System.Drawing.Size(20, 22)
        Me.btnA2_Trx.TabIndex = 13
        Me.btnA2_Trx.Text = "T"
        '
        'chkA2_Acknowledge
        '
        Me.chkA2_Acknowledge.Location = New System.Drawing.Point(91, 218)
        Me.chkA2_Acknowledge.Name = "chkA2_Acknowledge"
        Me.chkA2_Acknowledge.Size = New System.Drawing.Size(116, 22)
        Me.chkA2_Acknowledge.TabIndex = 14
        Me.chkA2_Acknowledge.Text = "Acknowledge"
        '
        'tabAttribute3
        '
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF1)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF1)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF1_Description)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF2)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF2)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF2_Description)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF3)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF3)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF3_Description)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF4)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF4)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF4_Description)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF5)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF5)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF5_Description)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Back)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Header)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Details)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Trx)
        Me.tabAttribute3.Controls.Add(Me.chkA3_KeepValues)
        Me.tabAttribute3.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute3.Name = "tabAttribute3"
        Me.tabAttribute3.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute3.Text = "Attr 3"
        '
        'lblA3_UDF1
        '
        Me.lblA3_UDF1.Location = New System.Drawing.Point(3, 2)
        Me.lblA3_UDF1.Name = "lblA3_UDF1"
        Me.lblA3_UDF1.Size = New System.Drawing.Size(50, 22)
        Me.lblA3_UDF1.Text = "UDF1"
        '
        'txtA3_UDF1
        '
        Me.txtA3_UDF1.Location = New System.Drawing.Point(55, 2)
        Me.txtA3_UDF1.Name = "txtA3_UDF1"
        Me.txtA3_UDF1.Size = New System.Drawing.Size(108, 22)
        Me.txtA3_UDF1.TabIndex = 0
        '
        'lblA3_UDF1_Description
        '
        Me.lblA3_UDF1_Description.Location = New System.Drawing.Point(165, 2)
        Me.lblA3_UDF1_Description.Name = "lblA3_UDF1_Description"
        Me.lblA3_UDF1_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3_UDF1_Description.Text = ""
        '
        'lblA3_UDF2
        '
        Me.lblA3_UDF2.Location = New System.Drawing.Point(3, 26)
        Me.lblA3_UDF2.Name = "lblA3_UDF2"
        Me.lblA3_UDF2.Size = New System.Drawing.Size(50, 22)
        Me.lblA3_UDF2.Text = "UDF2"
        '
        'txtA3_UDF2
        '
        Me.txtA3_UDF2.Location = New System.Drawing.Point(55, 26)
        Me.txtA3_UDF2.Name = "txtA3_UDF2"
        Me.txtA3_UDF2.Size = New System.Drawing.Size(108, 22)
        Me.txtA3_UDF2.TabIndex = 1
        '
        'lblA3_UDF2_Description
        '
        Me.lblA3_UDF2_Description.Location = New System.Drawing.Point(165, 26)
        Me.lblA3_UDF2_Description.Name = "lblA3_UDF2_Description"
        Me.lblA3_UDF2_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3_UDF2_Description.Text = ""
        '
        'lblA3_UDF3
        '
        Me.lblA3_UDF3.Location = New System.Drawing.Point(3, 50)
        Me.lblA3_UDF3.Name = "lblA3_UDF3"
        Me.lblA3_UDF3.Size = New System.Drawing.Size(50, 22)
        Me.lblA3_UDF3.Text = "UDF3"
        '
        'txtA3_UDF3
        '
        Me.txtA3_UDF3.Location = New System.Drawing.Point(55, 50)
        Me.txtA3_UDF3.Name = "txtA3_UDF3"
        Me.txtA3_UDF3.Size = New System.Drawing.Size(108, 22)
        Me.txtA3_UDF3.TabIndex = 2
        '
        'lblA3_UDF3_Description
        '
        Me.lblA3_UDF3_Description.Location = New System.Drawing.Point(165, 50)
        Me.lblA3_UDF3_Description.Name = "lblA3_UDF3_Description"
        Me.lblA3_UDF3_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3_UDF3_Description.Text = ""
        '
        'lblA3_UDF4
        '
        Me.lblA3_UDF4.Location = New System.Drawing.Point(3, 74)
        Me.lblA3_UDF4.Name = "lblA3_UDF4"
        Me.lblA3_UDF4.Size = New System.Drawing.Size(50, 22)
        Me.lblA3_UDF4.Text = "UDF4"
        '
        'txtA3_UDF4
        '
        Me.txtA3_UDF4.Location = New System.Drawing.Point(55, 74)
        Me.txtA3_UDF4.Name = "txtA3_UDF4"
        Me.txtA3_UDF4.Size = New System.Drawing.Size(108, 22)
        Me.txtA3_UDF4.TabIndex = 3
        '
        'lblA3_UDF4_Description
        '
        Me.lblA3_UDF4_Description.Location = New System.Drawing.Point(165, 74)
        Me.lblA3_UDF4_Description.Name = "lblA3_UDF4_Description"
        Me.lblA3_UDF4_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3_UDF4_Description.Text = ""
        '
        'lblA3_UDF5
        '
        Me.lblA3_UDF5.Location = New System.Drawing.Point(3, 98)
        Me.lblA3_UDF5.Name = "lblA3_UDF5"
        Me.lblA3_UDF5.Size = New System.Drawing.Size(50, 22)
        Me.lblA3_UDF5.Text = "UDF5"
        '
        'txtA3_UDF5
        '
        Me.txtA3_UDF5.Location = New System.Drawing.Point(55, 98)
        Me.txtA3_UDF5.Name = "txtA3_UDF5"
        Me.txtA3_UDF5.Size = New System.Drawing.Size(108, 22)
        Me.txtA3_UDF5.TabIndex = 4
        '
        'lblA3_UDF5_Description
        '
        Me.lblA3_UDF5_Description.Location = New System.Drawing.Point(165, 98)
        Me.lblA3_UDF5_Description.Name = "lblA3_UDF5_Description"
        Me.lblA3_UDF5_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3_UDF5_Description.Text = ""
        '
        'btnA3_Back
        '
        Me.btnA3_Back.Location = New System.Drawing.Point(3, 122)
        Me.btnA3_Back.Name = "btnA3_Back"
        Me.btnA3_Back.Size = New System.Drawing.Size(20, 22)
        Me.btnA3_Back.TabIndex = 5
        Me.btnA3_Back.Text = "<"
        '
        'btnA3_Header
        '
        Me.btnA3_Header.Location = New System.Drawing.Point(25, 122)
        Me.btnA3_Header.Name = "btnA3_Header"
        Me.btnA3_Header.Size = New System.Drawing.Size(20, 22)
        Me.btnA3_Header.TabIndex = 6
        Me.btnA3_Header.Text = "H"
        '
        'btnA3_Details
        '
        Me.btnA3_Details.Location = New System.Drawing.Point(47, 122)
        Me.btnA3_Details.Name = "btnA3_Details"
        Me.btnA3_Details.Size = New System.Drawing.Size(20, 22)
        Me.btnA3_Details.TabIndex = 7
        Me.btnA3_Details.Text = "D"
        '
        'btnA3_Trx
        '
        Me.btnA3_Trx.Location = New System.Drawing.Point(69, 122)
        Me.btnA3_Trx.Name = "btnA3_Trx"
        Me.btnA3_Trx.Size = New System.Drawing.Size(20, 22)
        Me.btnA3_Trx.TabIndex = 8
        Me.btnA3_Trx.Text = "T"
        '
        'chkA3_KeepValues
        '
        Me.chkA3_KeepValues.Location = New System.Drawing.Point(91, 122)
        Me.chkA3_KeepValues.Name = "chkA3_KeepValues"
        Me.chkA3_KeepValues.Size = New System.Drawing.Size(134, 22)
        Me.chkA3_KeepValues.TabIndex = 9
        Me.chkA3_KeepValues.Text = "Keep values"
        '
        'tabAttribute3a
        '
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF6)
        Me.tabAttribute3a.Controls.Add(Me.txtA3a_UDF6)
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF6_Description)
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF7)
        Me.tabAttribute3a.Controls.Add(Me.txtA3a_UDF7)
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF7_Description)
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF8)
        Me.tabAttribute3a.Controls.Add(Me.txtA3a_UDF8)
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF8_Description)
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF9)
        Me.tabAttribute3a.Controls.Add(Me.txtA3a_UDF9)
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF9_Description)
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF10)
        Me.tabAttribute3a.Controls.Add(Me.txtA3a_UDF10)
        Me.tabAttribute3a.Controls.Add(Me.lblA3a_UDF10_Description)
        Me.tabAttribute3a.Controls.Add(Me.btnA3a_Back)
        Me.tabAttribute3a.Controls.Add(Me.btnA3a_Header)
        Me.tabAttribute3a.Controls.Add(Me.btnA3a_Details)
        Me.tabAttribute3a.Controls.Add(Me.btnA3a_Trx)
        Me.tabAttribute3a.Controls.Add(Me.chkA3a_KeepValues)
        Me.tabAttribute3a.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute3a.Name = "tabAttribute3a"
        Me.tabAttribute3a.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute3a.Text = "Attr 3a"
        '
        'lblA3a_UDF6
        '
        Me.lblA3a_UDF6.Location = New System.Drawing.Point(3, 2)
        Me.lblA3a_UDF6.Name = "lblA3a_UDF6"
        Me.lblA3a_UDF6.Size = New System.Drawing.Size(50, 22)
        Me.lblA3a_UDF6.Text = "UDF6"
        '
        'txtA3a_UDF6
        '
        Me.txtA3a_UDF6.Location = New System.Drawing.Point(55, 2)
        Me.txtA3a_UDF6.Name = "txtA3a_UDF6"
        Me.txtA3a_UDF6.Size = New System.Drawing.Size(108, 22)
        Me.txtA3a_UDF6.TabIndex = 0
        '
        'lblA3a_UDF6_Description
        '
        Me.lblA3a_UDF6_Description.Location = New System.Drawing.Point(165, 2)
        Me.lblA3a_UDF6_Description.Name = "lblA3a_UDF6_Description"
        Me.lblA3a_UDF6_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3a_UDF6_Description.Text = ""
        '
        'lblA3a_UDF7
        '
        Me.lblA3a_UDF7.Location = New System.Drawing.Point(3, 26)
        Me.lblA3a_UDF7.Name = "lblA3a_UDF7"
        Me.lblA3a_UDF7.Size = New System.Drawing.Size(50, 22)
        Me.lblA3a_UDF7.Text = "UDF7"
        '
        'txtA3a_UDF7
        '
        Me.txtA3a_UDF7.Location = New System.Drawing.Point(55, 26)
        Me.txtA3a_UDF7.Name = "txtA3a_UDF7"
        Me.txtA3a_UDF7.Size = New System.Drawing.Size(108, 22)
        Me.txtA3a_UDF7.TabIndex = 1
        '
        'lblA3a_UDF7_Description
        '
        Me.lblA3a_UDF7_Description.Location = New System.Drawing.Point(165, 26)
        Me.lblA3a_UDF7_Description.Name = "lblA3a_UDF7_Description"
        Me.lblA3a_UDF7_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3a_UDF7_Description.Text = ""
        '
        'lblA3a_UDF8
        '
        Me.lblA3a_UDF8.Location = New System.Drawing.Point(3, 50)
        Me.lblA3a_UDF8.Name = "lblA3a_UDF8"
        Me.lblA3a_UDF8.Size = New System.Drawing.Size(50, 22)
        Me.lblA3a_UDF8.Text = "UDF8"
        '
        'txtA3a_UDF8
        '
        Me.txtA3a_UDF8.Location = New System.Drawing.Point(55, 50)
        Me.txtA3a_UDF8.Name = "txtA3a_UDF8"
        Me.txtA3a_UDF8.Size = New System.Drawing.Size(108, 22)
        Me.txtA3a_UDF8.TabIndex = 2
        '
        'lblA3a_UDF8_Description
        '
        Me.lblA3a_UDF8_Description.Location = New System.Drawing.Point(165, 50)
        Me.lblA3a_UDF8_Description.Name = "lblA3a_UDF8_Description"
        Me.lblA3a_UDF8_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3a_UDF8_Description.Text = ""
        '
        'lblA3a_UDF9
        '
        Me.lblA3a_UDF9.Location = New System.Drawing.Point(3, 74)
        Me.lblA3a_UDF9.Name = "lblA3a_UDF9"
        Me.lblA3a_UDF9.Size = New System.Drawing.Size(50, 22)
        Me.lblA3a_UDF9.Text = "UDF9"
        '
        'txtA3a_UDF9
        '
        Me.txtA3a_UDF9.Location = New System.Drawing.Point(55, 74)
        Me.txtA3a_UDF9.Name = "txtA3a_UDF9"
        Me.txtA3a_UDF9.Size = New System.Drawing.Size(108, 22)
        Me.txtA3a_UDF9.TabIndex = 3
        '
        'lblA3a_UDF9_Description
        '
        Me.lblA3a_UDF9_Description.Location = New System.Drawing.Point(165, 74)
        Me.lblA3a_UDF9_Description.Name = "lblA3a_UDF9_Description"
        Me.lblA3a_UDF9_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3a_UDF9_Description.Text = ""
        '
        'lblA3a_UDF10
        '
        Me.lblA3a_UDF10.Location = New System.Drawing.Point(3, 98)
        Me.lblA3a_UDF10.Name = "lblA3a_UDF10"
        Me.lblA3a_UDF10.Size = New System.Drawing.Size(50, 22)
        Me.lblA3a_UDF10.Text = "UDF10"
        '
        'txtA3a_UDF10
        '
        Me.txtA3a_UDF10.Location = New System.Drawing.Point(55, 98)
        Me.txtA3a_UDF10.Name = "txtA3a_UDF10"
        Me.txtA3a_UDF10.Size = New System.Drawing.Size(108, 22)
        Me.txtA3a_UDF10.TabIndex = 4
        '
        'lblA3a_UDF10_Description
        '
        Me.lblA3a_UDF10_Description.Location = New System.Drawing.Point(165, 98)
        Me.lblA3a_UDF10_Description.Name = "lblA3a_UDF10_Description"
        Me.lblA3a_UDF10_Description.Size = New System.Drawing.Size(60, 22)
        Me.lblA3a_UDF10_Description.Text = ""
        '
        'btnA3a_Back
        '
        Me.btnA3a_Back.Location = New System.Drawing.Point(3, 122)
        Me.btnA3a_Back.Name = "btnA3a_Back"
        Me.btnA3a_Back.Size = New System.Drawing.Size(20, 22)
        Me.btnA3a_Back.TabIndex = 5
        Me.btnA3a_Back.Text = "<"
        '
        'btnA3a_Header
        '
        Me.btnA3a_Header.Location = New System.Drawing.Point(25, 122)
        Me.btnA3a_Header.Name = "btnA3a_Header"
        Me.btnA3a_Header.Size = New System.Drawing.Size(20, 22)
        Me.btnA3a_Header.TabIndex = 6
        Me.btnA3a_Header.Text = "H"
        '
        'btnA3a_Details
        '
        Me.btnA3a_Details.Location = New System.Drawing.Point(47, 122)
        Me.btnA3a_Details.Name = "btnA3a_Details"
        Me.btnA3a_Details.Size = New System.Drawing.Size(20, 22)
        Me.btnA3a_Details.TabIndex = 7
        Me.btnA3a_Details.Text = "D"
        '
        'btnA3a_Trx
        '
        Me.btnA3a_Trx.Location = New System.Drawing.Point(69, 122)
        Me.btnA3a_Trx.Name = "btnA3a_Trx"
        Me.btnA3a_Trx.Size = New System.Drawing.Size(20, 22)
        Me.btnA3a_Trx.TabIndex = 8
        Me.btnA3a_Trx.Text = "T"
        '
        'chkA3a_KeepValues
        '
        Me.chkA3a_KeepValues.Location = New System.Drawing.Point(91, 122)
        Me.chkA3a_KeepValues.Name = "chkA3a_KeepValues"
        Me.chkA3a_KeepValues.Size = New System.Drawing.Size(134, 22)
        Me.chkA3a_KeepValues.TabIndex = 9
        Me.chkA3a_KeepValues.Text = "Keep values"
        '
        'tabAttribute4
        '
        Me.tabAttribute4.Controls.Add(Me.lblA4_LineRemark)
        Me.tabAttribute4.Controls.Add(Me.txtA4_LineRemark)
        Me.tabAttribute4.Controls.Add(Me.btnA4_Back)
        Me.tabAttribute4.Controls.Add(Me.btnA4_Header)
        Me.tabAttribute4.Controls.Add(Me.btnA4_Details)
        Me.tabAttribute4.Controls.Add(Me.btnA4_Trx)
        Me.tabAttribute4.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute4.Name = "tabAttribute4"
        Me.tabAttribute4.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute4.Text = "Attr 4"
        '
        'lblA4_LineRemark
        '
        Me.lblA4_LineRemark.Location = New System.Drawing.Point(3, 2)
        Me.lblA4_LineRemark.Name = "lblA4_LineRemark"
        Me.lblA4_LineRemark.Size = New System.Drawing.Size(222, 22)
        Me.lblA4_LineRemark.Text = "Line Remark"
        '
        'txtA4_LineRemark
        '
        Me.txtA4_LineRemark.Location = New System.Drawing.Point(3, 26)
        Me.txtA4_LineRemark.Name = "txtA4_LineRemark"
        Me.txtA4_LineRemark.Size = New System.Drawing.Size(222, 120)
        Me.txtA4_LineRemark.TabIndex = 0
        Me.txtA4_LineRemark.Multiline = True
        '
        'btnA4_Back
        '
        Me.btnA4_Back.Location = New System.Drawing.Point(3, 148)
        Me.btnA4_Back.Name = "btnA4_Back"
        Me.btnA4_Back.Size = New System.Drawing.Size(20, 22)
        Me.btnA4_Back.TabIndex = 1
        Me.btnA4_Back.Text = "<"
        '
        'btnA4_Header
        '
        Me.btnA4_Header.Location = New System.Drawing.Point(25, 148)
        Me.btnA4_Header.Name = "btnA4_Header"
        Me.btnA4_Header.Size = New System.Drawing.Size(20, 22)
        Me.btnA4_Header.TabIndex = 2
        Me.btnA4_Header.Text = "H"
        '
        'btnA4_Details
        '
        Me.btnA4_Details.Location = New System.Drawing.Point(47, 148)
        Me.btnA4_Details.Name = "btnA4_Details"
        Me.btnA4_Details.Size = New System.Drawing.Size(20, 22)
        Me.btnA4_Details.TabIndex = 3
        Me.btnA4_Details.Text = "D"
        '
        'btnA4_Trx
        '
        Me.btnA4_Trx.Location = New System.Drawing.Point(69, 148)
        Me.btnA4_Trx.Name = "btnA4_Trx"
        Me.btnA4_Trx.Size = New System.Drawing.Size(20, 22)
        Me.btnA4_Trx.TabIndex = 4
        Me.btnA4_Trx.Text = "T"
        '
        'tabShipment1
        '
        tabShipment1.Controls.Add(Me.lblS1_ShipmentNo)
        tabShipment1.Controls.Add(Me.txtS1_ShipmentNo)
        tabShipment1.Controls.Add(Me.lblS1_ETADate)
        tabShipment1.Controls.Add(Me.txtS1_ETADate)
        tabShipment1.Controls.Add(Me.lblS1_ShippingMode)
        tabShipment1.Controls.Add(Me.txtS1_ShippingMode)
        tabShipment1.Controls.Add(Me.lblS1_Carrier)
        tabShipment1.Controls.Add(Me.txtS1_Carrier)
        tabShipment1.Controls.Add(Me.lblS1_Trucker)
        tabShipment1.Controls.Add(Me.txtS1_Trucker)
        tabShipment1.Controls.Add(Me.lblS1_VehicleNo)
        tabShipment1.Controls.Add(Me.txtS1_VehicleNo)
        tabShipment1.Controls.Add(Me.lblS1_VesselNo)
        tabShipment1.Controls.Add(Me.txtS1_VesselNo)
        tabShipment1.Controls.Add(Me.lblS1_ContainerNo)
        tabShipment1.Controls.Add(Me.txtS1_ContainerNo)
        tabShipment1.Controls.Add(Me.lblS1_Supplier)
        tabShipment1.Controls.Add(Me.txtS1_Supplier)
        tabShipment1.Location = New System.Drawing.Point(0, 0)
        tabShipment1.Name = "tabShipment1"
        tabShipment1.Size = New System.Drawing.Size(232, 242)
        tabShipment1.Text = "Shipment1"
        '
        'lblS1_ShipmentNo
        '
        Me.lblS1_ShipmentNo.Location = New System.Drawing.Point(3, 2)
        Me.lblS1_ShipmentNo.Name = "lblS1_ShipmentNo"
        Me.lblS1_ShipmentNo.Size = New System.Drawing.Size(80, 22)
        Me.lblS1_ShipmentNo.Text = "Shipment No"
        '
        'txtS1_ShipmentNo
        '
        Me.txtS1_ShipmentNo.Location = New System.Drawing.Point(85, 2)
        Me.txtS1_ShipmentNo.Name = "txtS1_ShipmentNo"
        Me.txtS1_ShipmentNo.Size = New System.Drawing.Size(140, 22)
        Me.txtS1_ShipmentNo.TabIndex = 0
        '
        'lblS1_ETADate
        '
        Me.lblS1_ETADate.Location = New System.Drawing.Point(3, 26)
        Me.lblS1_ETADate.Name = "lblS1_ETADate"
        Me.lblS1_ETADate.Size = New System.Drawing.Size(80, 22)
        Me.lblS1_ETADate.Text = "ETA Date"
        '
        'txtS1_ETADate
        '
        Me.txtS1_ETADate.Location = New System.Drawing.Point(85, 26)
        Me.txtS1_ETADate.Name = "txtS1_ETADate"
        Me.txtS1_ETADate.Size = New System.Drawing.Size(140, 22)
        Me.txtS1_ETADate.TabIndex = 1
        '
        'lblS1_ShippingMode
        '
        Me.lblS1_ShippingMode.Location = New System.Drawing.Point(3, 50)
        Me.lblS1_ShippingMode.Name = "lblS1_ShippingMode"
        Me.lblS1_ShippingMode.Size = New System.Drawing.Size(80, 22)
        Me.lblS1_ShippingMode.Text = "Shipping Mode"
        '
        'txtS1_ShippingMode
        '
        Me.txtS1_ShippingMode.Location = New System.Drawing.Point(85, 50)
        Me.txtS1_ShippingMode.Name = "txtS1_ShippingMode"
        Me.txtS1_ShippingMode.Size = New System.Drawing.Size(140, 22)
        Me.txtS1_ShippingMode.TabIndex = 2
        '
        'lblS1_Carrier
        '
        Me.lblS1_Carrier.Location = New System.Drawing.Point(3, 74)
        Me.lblS1_Carrier.Name = "lblS1_Carrier"
        Me.lblS1_Carrier.Size = New System.Drawing.Size(80, 22)
        Me.lblS1_Carrier.Text = "Carrier"
        '
        'txtS1_Carrier
        '
        Me.txtS1_Carrier.Location = New System.Drawing.Point(85, 74)
        Me.txtS1_Carrier.Name = "txtS1_Carrier"
        Me.txtS1_Carrier.Size = New System.Drawing.Size(140, 22)
        Me.txtS1_Carrier.TabIndex = 3
        '
        'lblS1_Trucker
        '
        Me.lblS1_Trucker.Location = New System.Drawing.Point(3, 98)
        Me.lblS1_Trucker.Name = "lblS1_Trucker"
        Me.lblS1_Trucker.Size = New System.Drawing.Size(80, 22)
        Me.lblS1_Trucker.Text = "Trucker"
        '
        'txtS1_Trucker
        '
        Me.txtS1_Trucker.Location = New System.Drawing.Point(85, 98)
        Me.txtS1_Trucker.Name = "txtS1_Trucker"
        Me.txtS1_Trucker.Size = New System.Drawing.Size(140, 22)
        Me.txtS1_Trucker.TabIndex = 4
        '
        'lblS1_VehicleNo
        '
        Me.lblS1_VehicleNo.Location = New System.Drawing.Point(3, 122)
        Me.lblS1_VehicleNo.Name = "lblS1_VehicleNo"
        Me.lblS1_VehicleNo.Size = New System.Drawing.Size(80, 22)
        Me.lblS1_VehicleNo.Text = "Vehicle No"
        '
        'txtS1_VehicleNo
        '
        Me.txtS1_VehicleNo.Location = New System.Drawing.Point(85, 122)
        Me.txtS1_VehicleNo.Name = "txtS1_VehicleNo"
        Me.txtS1_VehicleNo.Size = New System.Drawing.Size(140, 22)
        Me.txtS1_VehicleNo.TabIndex = 5
        '
        'lblS1_VesselNo
        '
        Me.lblS1_VesselNo.Location = New System.Drawing.Point(3, 146)
        Me.lblS1_VesselNo.Name = "lblS1_VesselNo"
        Me.lblS1_VesselNo.Size = New System.Drawing.Size(80, 22)
        Me.lblS1_VesselNo.Text = "Vessel No"
        '
        'txtS1_VesselNo
        '
        Me.txtS1_VesselNo.Location = New System.Drawing.Point(85, 146)
        Me.txtS1_VesselNo.Name = "txtS1_VesselNo"
        Me.txtS1_VesselNo.Size = New System.Drawing.Size(140, 22)
        Me.txtS1_VesselNo.TabIndex = 6
        '
        'lblS1_ContainerNo
        '
        Me.lblS1_ContainerNo.Location = New System.Drawing.Point(3, 170)
        Me.lblS1_ContainerNo.Name = "lblS1_ContainerNo"
        Me.lblS1_ContainerNo.Size = New System.Drawing.Size(80, 22)
        Me.lblS1_ContainerNo.Text = "Container No"
        '
        'txtS1_ContainerNo
        '
        Me.txtS1_ContainerNo.Location = New System.Drawing.Point(85, 170)
        Me.txtS1_ContainerNo.Name = "txtS1_ContainerNo"
        Me.txtS1_ContainerNo.Size = New System.Drawing.Size(140, 22)
        Me.txtS1_ContainerNo.TabIndex = 7
        '
        'lblS1_Supplier
        '
        Me.lblS1_Supplier.Location = New System.Drawing.Point(3, 194)
        Me.lblS1_Supplier.Name = "lblS1_Supplier"
        Me.lblS1_Supplier.Size = New System.Drawing.Size(80, 22)
        Me.lblS1_Supplier.Text = "Supplier"
        '
        'txtS1_Supplier
        '
        Me.txtS1_Supplier.Location = New System.Drawing.Point(85, 194)
        Me.txtS1_Supplier.Name = "txtS1_Supplier"
        Me.txtS1_Supplier.Size = New System.Drawing.Size(140, 22)
        Me.txtS1_Supplier.TabIndex = 8
        '
        'tabShipment2
        '
        tabShipment2.Controls.Add(Me.lblS2_AWBNo)
        tabShipment2.Controls.Add(Me.txtS2_AWBNo)
        tabShipment2.Controls.Add(Me.lblS2_HAWBNo)
        tabShipment2.Controls.Add(Me.txtS2_HAWBNo)
        tabShipment2.Controls.Add(Me.lblS2_BOLNo)
        tabShipment2.Controls.Add(Me.txtS2_BOLNo)
        tabShipment2.Controls.Add(Me.lblS2_RcWarehouse)
        tabShipment2.Controls.Add(Me.txtS2_RcWarehouse)
        tabShipment2.Controls.Add(Me.lblS2_RcCheckinStation)
        tabShipment2.Controls.Add(Me.txtS2_RcCheckinStation)
        tabShipment2.Location = New System.Drawing.Point(0, 0)
        tabShipment2.Name = "tabShipment2"
        tabShipment2.Size = New System.Drawing.Size(232, 242)
        tabShipment2.Text = "Shipment2"
        '
        'lblS2_AWBNo
        '
        Me.lblS2_AWBNo.Location = New System.Drawing.Point(3, 2)
        Me.lblS2_AWBNo.Name = "lblS2_AWBNo"
        Me.lblS2_AWBNo.Size = New System.Drawing.Size(80, 22)
        Me.lblS2_AWBNo.Text = "AWB No"
        '
        'txtS2_AWBNo
        '
        Me.txtS2_AWBNo.Location = New System.Drawing.Point(85, 2)
        Me.txtS2_AWBNo.Name = "txtS2_AWBNo"
        Me.txtS2_AWBNo.Size = New System.Drawing.Size(140, 22)
        Me.txtS2_AWBNo.TabIndex = 0
        '
        'lblS2_HAWBNo
        '
        Me.lblS2_HAWBNo.Location = New System.Drawing.Point(3, 26)
        Me.lblS2_HAWBNo.Name = "lblS2_HAWBNo"
        Me.lblS2_HAWBNo.Size = New System.Drawing.Size(80, 22)
        Me.lblS2_HAWBNo.Text = "HAWB No"
        '
        'txtS2_HAWBNo
        '
        Me.txtS2_HAWBNo.Location = New System.Drawing.Point(85, 26)
        Me.txtS2_HAWBNo.Name = "txtS2_HAWBNo"
        Me.txtS2_HAWBNo.Size = New System.Drawing.Size(140, 22)
        Me.txtS2_HAWBNo.TabIndex = 1
        '
        'lblS2_BOLNo
        '
        Me.lblS2_BOLNo.Location = New System.Drawing.Point(3, 50)
        Me.lblS2_BOLNo.Name = "lblS2_BOLNo"
        Me.lblS2_BOLNo.Size = New System.Drawing.Size(80, 22)
        Me.lblS2_BOLNo.Text = "BOL No"
        '
        'txtS2_BOLNo
        '
        Me.txtS2_BOLNo.Location = New System.Drawing.Point(85, 50)
        Me.txtS2_BOLNo.Name = "txtS2_BOLNo"
        Me.txtS2_BOLNo.Size = New System.Drawing.Size(140, 22)
        Me.txtS2_BOLNo.TabIndex = 2
        '
        'lblS2_RcWarehouse
        '
        Me.lblS2_RcWarehouse.Location = New System.Drawing.Point(3, 74)
        Me.lblS2_RcWarehouse.Name = "lblS2_RcWarehouse"
        Me.lblS2_RcWarehouse.Size = New System.Drawing.Size(80, 22)
        Me.lblS2_RcWarehouse.Text = "Rc Warehouse"
        '
        'txtS2_RcWarehouse
        '
        Me.txtS2_RcWarehouse.Location = New System.Drawing.Point(85, 74)
        Me.txtS2_RcWarehouse.Name = "txtS2_RcWarehouse"
        Me.txtS2_RcWarehouse.Size = New System.Drawing.Size(140, 22)
        Me.txtS2_RcWarehouse.TabIndex = 3
        '
        'lblS2_RcCheckinStation
        '
        Me.lblS2_RcCheckinStation.Location = New System.Drawing.Point(3, 98)
        Me.lblS2_RcCheckinStation.Name = "lblS2_RcCheckinStation"
        Me.lblS2_RcCheckinStation.Size = New System.Drawing.Size(80, 22)
        Me.lblS2_RcCheckinStation.Text = "Rc Checkin Station"
        '
        'txtS2_RcCheckinStation
        '
        Me.txtS2_RcCheckinStation.Location = New System.Drawing.Point(85, 98)
        Me.txtS2_RcCheckinStation.Name = "txtS2_RcCheckinStation"
        Me.txtS2_RcCheckinStation.Size = New System.Drawing.Size(140, 22)
        Me.txtS2_RcCheckinStation.TabIndex = 4
        '
        'tabPODetail
        '
        tabPODetail.Controls.Add(Me.btnP_PONo)
        tabPODetail.Controls.Add(Me.txtP_PONo)
        tabPODetail.Controls.Add(Me.lblP_ItemNo)
        tabPODetail.Controls.Add(Me.txtP_ItemNo)
        tabPODetail.Controls.Add(Me.lblP_Grade)
        tabPODetail.Controls.Add(Me.txtP_Grade)
        tabPODetail.Controls.Add(Me.lblP_LotNo)
        tabPODetail.Controls.Add(Me.txtP_LotNo)
        tabPODetail.Controls.Add(Me.lblP_BatchNo)
        tabPODetail.Controls.Add(Me.txtP_BatchNo)
        tabPODetail.Controls.Add(Me.lblP_ExpiryDate)
        tabPODetail.Controls.Add(Me.txtP_ExpiryDate)
        tabPODetail.Controls.Add(Me.lblP_QtyReq)
        tabPODetail.Controls.Add(Me.txtP_QtyReq_old)
        tabPODetail.Controls.Add(Me.lblP_QtyReceived)
        tabPODetail.Controls.Add(Me.txtP_QtyRcvd_old)
        tabPODetail.Controls.Add(Me.lblP_QtyOpen)
        tabPODetail.Controls.Add(Me.txtP_QtyBal_old)
        tabPODetail.Controls.Add(Me.lblP_UOM)
        tabPODetail.Location = New System.Drawing.Point(0, 0)
        tabPODetail.Name = "tabPODetail"
        tabPODetail.Size = New System.Drawing.Size(232, 242)
        tabPODetail.Text = "PO Detail"
        '
        'btnP_PONo
        '
        Me.btnP_PONo.Location = New System.Drawing.Point(3, 2)
        Me.btnP_PONo.Name = "btnP_PONo"
        Me.btnP_PONo.Size = New System.Drawing.Size(62, 22)
        Me.btnP_PONo.TabIndex = 0
        Me.btnP_PONo.Text = "PO #"
        '
        'txtP_PONo
        '
        Me.txtP_PONo.Location = New System.Drawing.Point(67, 2)
        Me.txtP_PONo.Name = "txtP_PONo"
        Me.txtP_PONo.Size = New System.Drawing.Size(158, 22)
        Me.txtP_PONo.TabIndex = 1
        '
        'lblP_ItemNo
        '
        Me.lblP_ItemNo.Location = New System.Drawing.Point(3, 26)
        Me.lblP_ItemNo.Name = "lblP_ItemNo"
        Me.lblP_ItemNo.Size = New System.Drawing.Size(62, 22)
        Me.lblP_ItemNo.Text = "Item No"
        '
        'txtP_ItemNo
        '
        Me.txtP_ItemNo.Location = New System.Drawing.Point(67, 26)
        Me.txtP_ItemNo.Name = "txtP_ItemNo"
        Me.txtP_ItemNo.Size = New System.Drawing.Size(158, 22)
        Me.txtP_ItemNo.TabIndex = 2
        '
        'lblP_Grade
        '
        Me.lblP_Grade.Location = New System.Drawing.Point(3, 50)
        Me.lblP_Grade.Name = "lblP_Grade"
        Me.lblP_Grade.Size = New System.Drawing.Size(62, 22)
        Me.lblP_Grade.Text = "Grade"
        '
        'txtP_Grade
        '
        Me.txtP_Grade.Location = New System.Drawing.Point(67, 50)
        Me.txtP_Grade.Name = "txtP_Grade"
        Me.txtP_Grade.Size = New System.Drawing.Size(158, 22)
        Me.txtP_Grade.TabIndex = 3
        '
        'lblP_LotNo
        '
        Me.lblP_LotNo.Location = New System.Drawing.Point(3, 74)
        Me.lblP_LotNo.Name = "lblP_LotNo"
        Me.lblP_LotNo.Size = New System.Drawing.Size(62, 22)
        Me.lblP_LotNo.Text = "Lot No"
        '
        'txtP_LotNo
        '
        Me.txtP_LotNo.Location = New System.Drawing.Point(67, 74)
        Me.txtP_LotNo.Name = "txtP_LotNo"
        Me.txtP_LotNo.Size = New System.Drawing.Size(158, 22)
        Me.txtP_LotNo.TabIndex = 4
        '
        'lblP_BatchNo
        '
        Me.lblP_BatchNo.Location = New System.Drawing.Point(3, 98)
        Me.lblP_BatchNo.Name = "lblP_BatchNo"
        Me.lblP_BatchNo.Size = New System.Drawing.Size(62, 22)
        Me.lblP_BatchNo.Text = "Batch No"
        '
        'txtP_BatchNo
        '
        Me.txtP_BatchNo.Location = New System.Drawing.Point(67, 98)
        Me.txtP_BatchNo.Name = "txtP_BatchNo"
        Me.txtP_BatchNo.Size = New System.Drawing.Size(158, 22)
        Me.txtP_BatchNo.TabIndex = 5
        '
        'lblP_ExpiryDate
        '
        Me.lblP_ExpiryDate.Location = New System.Drawing.Point(3, 122)
        Me.lblP_ExpiryDate.Name = "lblP_ExpiryDate"
        Me.lblP_ExpiryDate.Size = New System.Drawing.Size(62, 22)
        Me.lblP_ExpiryDate.Text = "Expiry"
        '
        'txtP_ExpiryDate
        '
        Me.txtP_ExpiryDate.Location = New System.Drawing.Point(67, 122)
        Me.txtP_ExpiryDate.Name = "txtP_ExpiryDate"
        Me.txtP_ExpiryDate.Size = New System.Drawing.Size(158, 22)
        Me.txtP_ExpiryDate.TabIndex = 6
        '
        'lblP_QtyReq
        '
        Me.lblP_QtyReq.Location = New System.Drawing.Point(3, 146)
        Me.lblP_QtyReq.Name = "lblP_QtyReq"
        Me.lblP_QtyReq.Size = New System.Drawing.Size(62, 22)
        Me.lblP_QtyReq.Text = "Qty Req"
        '
        'txtP_QtyReq_old
        '
        Me.txtP_QtyReq_old.Location = New System.Drawing.Point(67, 146)
        Me.txtP_QtyReq_old.Name = "txtP_QtyReq_old"
        Me.txtP_QtyReq_old.Size = New System.Drawing.Size(158, 22)
        Me.txtP_QtyReq_old.TabIndex = 7
        Me.txtP_QtyReq_old.ReadOnly = True
        '
        'lblP_QtyReceived
        '
        Me.lblP_QtyReceived.Location = New System.Drawing.Point(3, 170)
        Me.lblP_QtyReceived.Name = "lblP_QtyReceived"
        Me.lblP_QtyReceived.Size = New System.Drawing.Size(62, 22)
        Me.lblP_QtyReceived.Text = "Qty Rcvd"
        '
        'txtP_QtyRcvd_old
        '
        Me.txtP_QtyRcvd_old.Location = New System.Drawing.Point(67, 170)
        Me.txtP_QtyRcvd_old.Name = "txtP_QtyRcvd_old"
        Me.txtP_QtyRcvd_old.Size = New System.Drawing.Size(158, 22)
        Me.txtP_QtyRcvd_old.TabIndex = 8
        Me.txtP_QtyRcvd_old.ReadOnly = True
        '
        'lblP_QtyOpen
        '
        Me.lblP_QtyOpen.Location = New System.Drawing.Point(3, 194)
        Me.lblP_QtyOpen.Name = "lblP_QtyOpen"
        Me.lblP_QtyOpen.Size = New System.Drawing.Size(62, 22)
        Me.lblP_QtyOpen.Text = "Qty Open"
        '
        'txtP_QtyBal_old
        '
        Me.txtP_QtyBal_old.Location = New System.Drawing.Point(67, 194)
        Me.txtP_QtyBal_old.Name = "txtP_QtyBal_old"
        Me.txtP_QtyBal_old.Size = New System.Drawing.Size(116, 22)
        Me.txtP_QtyBal_old.TabIndex = 9
        Me.txtP_QtyBal_old.ReadOnly = True
        '
        'lblP_UOM
        '
        Me.lblP_UOM.Location = New System.Drawing.Point(185, 194)
        Me.lblP_UOM.Name = "lblP_UOM"
        Me.lblP_UOM.Size = New System.Drawing.Size(40, 22)
        Me.lblP_UOM.Text = ""
        '
        'tabPOList
        '
        tabPOList.Controls.Add(Me.btnPL_PONo)
        tabPOList.Controls.Add(Me.txtPL_PONo)
        tabPOList.Controls.Add(Me.lvwP_Listview_old)
        tabPOList.Location = New System.Drawing.Point(0, 0)
        tabPOList.Name = "tabPOList"
        tabPOList.Size = New System.Drawing.Size(232, 242)
        tabPOList.Text = "PO List"
        '
        'btnPL_PONo
        '
        Me.btnPL_PONo.Location = New System.Drawing.Point(3, 2)
        Me.btnPL_PONo.Name = "btnPL_PONo"
        Me.btnPL_PONo.Size = New System.Drawing.Size(62, 22)
        Me.btnPL_PONo.TabIndex = 0
        Me.btnPL_PONo.Text = "PO #"
        '
        'txtPL_PONo
        '
        Me.txtPL_PONo.Location = New System.Drawing.Point(67, 2)
        Me.txtPL_PONo.Name = "txtPL_PONo"
        Me.txtPL_PONo.Size = New System.Drawing.Size(158, 22)
        Me.txtPL_PONo.TabIndex = 1
        '
        'lvwP_Listview_old
        '
        Me.lvwP_Listview_old.Location = New System.Drawing.Point(3, 26)
        Me.lvwP_Listview_old.Name = "lvwP_Listview_old"
        Me.lvwP_Listview_old.Size = New System.Drawing.Size(222, 200)
        Me.lvwP_Listview_old.TabIndex = 2
        Me.lvwP_Listview_old.FullRowSelect = True
        Me.lvwP_Listview_old.View = System.Windows.Forms.View.Details
        Me.lvwP_Listview_old.Columns.Add(Me.ColumnLineNo)
        Me.lvwP_Listview_old.Columns.Add(Me.ColumnItemNo)
        Me.lvwP_Listview_old.Columns.Add(Me.ColumnQtyReq)
        Me.lvwP_Listview_old.Columns.Add(Me.ColumnQtyRcv)
        Me.lvwP_Listview_old.Columns.Add(Me.ColumnUOM)
        Me.lvwP_Listview_old.Columns.Add(Me.ColumnBatch)
        '
        'ColumnLineNo
        '
        Me.ColumnLineNo.Text = "Line"
        Me.ColumnLineNo.Width = 30
        '
        'ColumnItemNo
        '
        Me.ColumnItemNo.Text = "Item No"
        Me.ColumnItemNo.Width = 70
        '
        'ColumnQtyReq
        '
        Me.ColumnQtyReq.Text = "Req"
        Me.ColumnQtyReq.Width = 40
        '
        'ColumnQtyRcv
        '
        Me.ColumnQtyRcv.Text = "Rcvd"
        Me.ColumnQtyRcv.Width = 40
        '
        'ColumnUOM
        '
        Me.ColumnUOM.Text = "UOM"
        Me.ColumnUOM.Width = 40
        '
        'ColumnBatch
        '
        Me.ColumnBatch.Text = "Batch"
        Me.ColumnBatch.Width = 60
        '
        'tabTrxQty
        '
        Me.tabTrxQty.Controls.Add(Me.CsLabel13)
        Me.tabTrxQty.Controls.Add(Me.cboTQ_PalletNo)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_NewPallet)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_ViewPallet)
        Me.tabTrxQty.Controls.Add(Me.CsLabel14)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_Location)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_ItemNo)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_ItemNo)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_ItemDescription)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Grade)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_Grade)
        Me.tabTrxQty.Controls.Add(Me.chkTQ_BondedStatus)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_UOM)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_UOM)
        Me.tabTrxQty.Controls.Add(Me.CsLabel15)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_Qty)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_QtyBal)
        Me.tabTrxQty.Controls.Add(Me.CsLabel16)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_ASNQty)
        Me.tabTrxQty.Controls.Add(Me.lblTQ_ASNUOM)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Add)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_ClosePallet)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Clear)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Serial)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Attr)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Back)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Header)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Details)
        Me.tabTrxQty.Controls.Add(Me.lblTQ_UnclosePallets)
        Me.tabTrxQty.AutoScroll = True
        Me.tabTrxQty.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxQty.Name = "tabTrxQty"
        Me.tabTrxQty.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxQty.Text = "Trx (Qty)"
        '
        'CsLabel13
        '
        Me.CsLabel13.Location = New System.Drawing.Point(3, 2)
        Me.CsLabel13.Name = "CsLabel13"
        Me.CsLabel13.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel13.Text = "Pallet"
        '
        'cboTQ_PalletNo
        '
        Me.cboTQ_PalletNo.Location = New System.Drawing.Point(67, 2)
        Me.cboTQ_PalletNo.Name = "cboTQ_PalletNo"
        Me.cboTQ_PalletNo.Size = New System.Drawing.Size(84, 22)
        Me.cboTQ_PalletNo.TabIndex = 0
        '
        'btnTQ_NewPallet
        '
        Me.btnTQ_NewPallet.Location = New System.Drawing.Point(153, 2)
        Me.btnTQ_NewPallet.Name = "btnTQ_NewPallet"
        Me.btnTQ_NewPallet.Size = New System.Drawing.Size(24, 22)
        Me.btnTQ_NewPallet.TabIndex = 1
        Me.btnTQ_NewPallet.Text = "N"
        '
        'btnTQ_ViewPallet
        '
        Me.btnTQ_ViewPallet.Location = New System.Drawing.Point(179, 2)
        Me.btnTQ_ViewPallet.Name = "btnTQ_ViewPallet"
        Me.btnTQ_ViewPallet.Size = New System.Drawing.Size(28, 22)
        Me.btnTQ_ViewPallet.TabIndex = 2
        Me.btnTQ_ViewPallet.Text = "P#"
        '
        'CsLabel14
        '
        Me.CsLabel14.Location = New System.Drawing.Point(3, 26)
        Me.CsLabel14.Name = "CsLabel14"
        Me.CsLabel14.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel14.Text = "Location"
        '
        'txtTQ_Location
        '
        Me.txtTQ_Location.Location = New System.Drawing.Point(67, 26)
        Me.txtTQ_Location.Name = "txtTQ_Location"
        Me.txtTQ_Location.Size = New System.Drawing.Size(140, 22)
        Me.txtTQ_Location.TabIndex = 3
        '
        'btnTQ_ItemNo
        '
        Me.btnTQ_ItemNo.Location = New System.Drawing.Point(3, 50)
        Me.btnTQ_ItemNo.Name = "btnTQ_ItemNo"
        Me.btnTQ_ItemNo.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_ItemNo.TabIndex = 4
        Me.btnTQ_ItemNo.Text = "Item"
        '
        'txtTQ_ItemNo
        '
        Me.txtTQ_ItemNo.Location = New System.Drawing.Point(67, 50)
        Me.txtTQ_ItemNo.Name = "txtTQ_ItemNo"
        Me.txtTQ_ItemNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTQ_ItemNo.TabIndex = 5
        '
        'txtTQ_ItemDescription
        '
        Me.txtTQ_ItemDescription.Location = New System.Drawing.Point(3, 74)
        Me.txtTQ_ItemDescription.Name = "txtTQ_ItemDescription"
        Me.txtTQ_ItemDescription.Size = New System.Drawing.Size(204, 34)
        Me.txtTQ_ItemDescription.TabIndex = 6
        Me.txtTQ_ItemDescription.ReadOnly = True
        '
        'btnTQ_Grade
        '
        Me.btnTQ_Grade.Location = New System.Drawing.Point(3, 110)
        Me.btnTQ_Grade.Name = "btnTQ_Grade"
        Me.btnTQ_Grade.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_Grade.TabIndex = 7
        Me.btnTQ_Grade.Text = "Grade"
        '
        'txtTQ_Grade
        '
        Me.txtTQ_Grade.Location = New System.Drawing.Point(67, 110)
        Me.txtTQ_Grade.Name = "txtTQ_Grade"
        Me.txtTQ_Grade.Size = New System.Drawing.Size(74, 22)
        Me.txtTQ_Grade.TabIndex = 8
        '
        'chkTQ_BondedStatus
        '
        Me.chkTQ_BondedStatus.Location = New System.Drawing.Point(143, 110)
        Me.chkTQ_BondedStatus.Name = "chkTQ_BondedStatus"
        Me.chkTQ_BondedStatus.Size = New System.Drawing.Size(64, 22)
        Me.chkTQ_BondedStatus.TabIndex = 9
        Me.chkTQ_BondedStatus.Text = "Bonded"
        '
        'btnTQ_UOM
        '
        Me.btnTQ_UOM.Location = New System.Drawing.Point(3, 134)
        Me.btnTQ_UOM.Name = "btnTQ_UOM"
        Me.btnTQ_UOM.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_UOM.TabIndex = 10
        Me.btnTQ_UOM.Text = "UOM"
        '
        'txtTQ_UOM
        '
        Me.txtTQ_UOM.Location = New System.Drawing.Point(67, 134)
        Me.txtTQ_UOM.Name = "txtTQ_UOM"
        Me.txtTQ_UOM.Size = New System.Drawing.Size(140, 22)
        Me.txtTQ_UOM.TabIndex = 11
        '
        'CsLabel15
        '
        Me.CsLabel15.Location = New System.Drawing.Point(3, 158)
        Me.CsLabel15.Name = "CsLabel15"
        Me.CsLabel15.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel15.Text = "Qty"
        '
        'txtTQ_Qty
        '
        Me.txtTQ_Qty.Location = New System.Drawing.Point(67, 158)
        Me.txtTQ_Qty.Name = "txtTQ_Qty"
        Me.txtTQ_Qty.Size = New System.Drawing.Size(82, 22)
        Me.txtTQ_Qty.TabIndex = 12
        '
        'btnTQ_QtyBal
        '
        Me.btnTQ_QtyBal.Location = New System.Drawing.Point(151, 158)
        Me.btnTQ_QtyBal.Name = "btnTQ_QtyBal"
        Me.btnTQ_QtyBal.Size = New System.Drawing.Size(56, 22)
        Me.btnTQ_QtyBal.TabIndex = 13
        Me.btnTQ_QtyBal.Text = "Qty Bal"
        '
        'CsLabel16
        '
        Me.CsLabel16.Location = New System.Drawing.Point(3, 182)
        Me.CsLabel16.Name = "CsLabel16"
        Me.CsLabel16.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel16.Text = "ASN Qty"
        '
        'txtTQ_ASNQty
        '
        Me.txtTQ_ASNQty.Location = New System.Drawing.Point(67, 182)
        Me.txtTQ_ASNQty.Name = "txtTQ_ASNQty"
        Me.txtTQ_ASNQty.Size = New System.Drawing.Size(88, 22)
        Me.txtTQ_ASNQty.TabIndex = 14
        Me.txtTQ_ASNQty.ReadOnly = True
        '
        'lblTQ_ASNUOM
        '
        Me.lblTQ_ASNUOM.Location = New System.Drawing.Point(157, 182)
        Me.lblTQ_ASNUOM.Name = "lblTQ_ASNUOM"
        Me.lblTQ_ASNUOM.Size = New System.Drawing.Size(50, 22)
        Me.lblTQ_ASNUOM.Text = ""
        '
        'btnTQ_Add
        '
        Me.btnTQ_Add.Location = New System.Drawing.Point(3, 206)
        Me.btnTQ_Add.Name = "btnTQ_Add"
        Me.btnTQ_Add.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_Add.TabIndex = 15
        Me.btnTQ_Add.Text = "Add"
        '
        'btnTQ_ClosePallet
        '
        Me.btnTQ_ClosePallet.Location = New System.Drawing.Point(67, 206)
        Me.btnTQ_ClosePallet.Name = "btnTQ_ClosePallet"
        Me.btnTQ_ClosePallet.Size = New System.Drawing.Size(43, 22)
        Me.btnTQ_ClosePallet.TabIndex = 16
        Me.btnTQ_ClosePallet.Text = "Close Plt"
        '
        'btnTQ_Clear
        '
        Me.btnTQ_Clear.Location = New System.Drawing.Point(112, 206)
        Me.btnTQ_Clear.Name = "btnTQ_Clear"
        Me.btnTQ_Clear.Size = New System.Drawing.Size(43, 22)
        Me.btnTQ_Clear.TabIndex = 17
        Me.btnTQ_Clear.Text = "Clear"
        '
        'btnTQ_Serial
        '
        Me.btnTQ_Serial.Location = New System.Drawing.Point(157, 206)
        Me.btnTQ_Serial.Name = "btnTQ_Serial"
        Me.btnTQ_Serial.Size = New System.Drawing.Size(24, 22)
        Me.btnTQ_Serial.TabIndex = 18
        Me.btnTQ_Serial.Text = "S"
        '
        'btnTQ_Attr
        '
        Me.btnTQ_Attr.Location = New System.Drawing.Point(183, 206)
        Me.btnTQ_Attr.Name = "btnTQ_Attr"
        Me.btnTQ_Attr.Size = New System.Drawing.Size(24, 22)
        Me.btnTQ_Attr.TabIndex = 19
        Me.btnTQ_Attr.Text = "A"
        '
        'btnTQ_Back
        '
        Me.btnTQ_Back.Location = New System.Drawing.Point(3, 230)
        Me.btnTQ_Back.Name = "btnTQ_Back"
        Me.btnTQ_Back.Size = New System.Drawing.Size(20, 22)
        Me.btnTQ_Back.TabIndex = 20
        Me.btnTQ_Back.Text = "<"
        '
        'btnTQ_Header
        '
        Me.btnTQ_Header.Location = New System.Drawing.Point(25, 230)
        Me.btnTQ_Header.Name = "btnTQ_Header"
        Me.btnTQ_Header.Size = New System.Drawing.Size(20, 22)
        Me.btnTQ_Header.TabIndex = 21
        Me.btnTQ_Header.Text = "H"
        '
        'btnTQ_Details
        '
        Me.btnTQ_Details.Location = New System.Drawing.Point(47, 230)
        Me.btnTQ_Details.Name = "btnTQ_Details"
        Me.btnTQ_Details.Size = New System.Drawing.Size(20, 22)
        Me.btnTQ_Details.TabIndex = 22
        Me.btnTQ_Details.Text = "D"
        '
        'lblTQ_UnclosePallets
        '
        Me.lblTQ_UnclosePallets.Location = New System.Drawing.Point(69, 230)
        Me.lblTQ_UnclosePallets.Name = "lblTQ_UnclosePallets"
        Me.lblTQ_UnclosePallets.Size = New System.Drawing.Size(138, 22)
        Me.lblTQ_UnclosePallets.Text = ""
        '
        'tabTrxSKU
        '
        Me.tabTrxSKU.Controls.Add(Me.CsLabel17)
        Me.tabTrxSKU.Controls.Add(Me.cboTSK_PalletNo)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_NewPallet)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_ViewPallet)
        Me.tabTrxSKU.Controls.Add(Me.CsLabel18)
        Me.tabTrxSKU.Controls.Add(Me.txtTSK_Location)
        Me.tabTrxSKU.Controls.Add(Me.chkTSK_CartonNo)
        Me.tabTrxSKU.Controls.Add(Me.txtTSK_CartonNo)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_NewCartonNo)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_StartScan)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_AbortScan)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_PostTrx)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_ClosePallet)
        Me.tabTrxSKU.Controls.Add(Me.Panel_TSK)
        Me.tabTrxSKU.Controls.Add(Me.lblTSK_UnclosePallets)
        Me.tabTrxSKU.AutoScroll = True
        Me.tabTrxSKU.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxSKU.Name = "tabTrxSKU"
        Me.tabTrxSKU.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxSKU.Text = "Trx (SKU)"
        '
        'CsLabel17
        '
        Me.CsLabel17.Location = New System.Drawing.Point(3, 2)
        Me.CsLabel17.Name = "CsLabel17"
        Me.CsLabel17.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel17.Text = "Pallet"
        '
        'cboTSK_PalletNo
        '
        Me.cboTSK_PalletNo.Location = New System.Drawing.Point(67, 2)
        Me.cboTSK_PalletNo.Name = "cboTSK_PalletNo"
        Me.cboTSK_PalletNo.Size = New System.Drawing.Size(84, 22)
        Me.cboTSK_PalletNo.TabIndex = 0
        '
        'btnTSK_NewPallet
        '
        Me.btnTSK_NewPallet.Location = New System.Drawing.Point(153, 2)
        Me.btnTSK_NewPallet.Name = "btnTSK_NewPallet"
        Me.btnTSK_NewPallet.Size = New System.Drawing.Size(24, 22)
        Me.btnTSK_NewPallet.TabIndex = 1
        Me.btnTSK_NewPallet.Text = "N"
        '
        'btnTSK_ViewPallet
        '
        Me.btnTSK_ViewPallet.Location = New System.Drawing.Point(179, 2)
        Me.btnTSK_ViewPallet.Name = "btnTSK_ViewPallet"
        Me.btnTSK_ViewPallet.Size = New System.Drawing.Size(28, 22)
        Me.btnTSK_ViewPallet.TabIndex = 2
        Me.btnTSK_ViewPallet.Text = "P#"
        '
        'CsLabel18
        '
        Me.CsLabel18.Location = New System.Drawing.Point(3, 26)
        Me.CsLabel18.Name = "CsLabel18"
        Me.CsLabel18.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel18.Text = "Location"
        '
        'txtTSK_Location
        '
        Me.txtTSK_Location.Location = New System.Drawing.Point(67, 26)
        Me.txtTSK_Location.Name = "txtTSK_Location"
        Me.txtTSK_Location.Size = New System.Drawing.Size(140, 22)
        Me.txtTSK_Location.TabIndex = 3
        '
        'chkTSK_CartonNo
        '
        Me.chkTSK_CartonNo.Location = New System.Drawing.Point(3, 50)
        Me.chkTSK_CartonNo.Name = "chkTSK_CartonNo"
        Me.chkTSK_CartonNo.Size = New System.Drawing.Size(62, 22)
        Me.chkTSK_CartonNo.TabIndex = 4
        Me.chkTSK_CartonNo.Text = "Carton"
        '
        'txtTSK_CartonNo
        '
        Me.txtTSK_CartonNo.Location = New System.Drawing.Point(67, 50)
        Me.txtTSK_CartonNo.Name = "txtTSK_CartonNo"
        Me.txtTSK_CartonNo.Size = New System.Drawing.Size(114, 22)
        Me.txtTSK_CartonNo.TabIndex = 5
        '
        'btnTSK_NewCartonNo
        '
        Me.btnTSK_NewCartonNo.Location = New System.Drawing.Point(183, 50)
        Me.btnTSK_NewCartonNo.Name = "btnTSK_NewCartonNo"
        Me.btnTSK_NewCartonNo.Size = New System.Drawing.Size(24, 22)
        Me.btnTSK_NewCartonNo.TabIndex = 6
        Me.btnTSK_NewCartonNo.Text = "N"
        '
        'btnTSK_StartScan
        '
        Me.btnTSK_StartScan.Location = New System.Drawing.Point(3, 74)
        Me.btnTSK_StartScan.Name = "btnTSK_StartScan"
        Me.btnTSK_StartScan.Size = New System.Drawing.Size(62, 22)
        Me.btnTSK_StartScan.TabIndex = 7
        Me.btnTSK_StartScan.Text = "Start"
        '
        'btnTSK_AbortScan
        '
        Me.btnTSK_AbortScan.Location = New System.Drawing.Point(67, 74)
        Me.btnTSK_AbortScan.Name = "btnTSK_AbortScan"
        Me.btnTSK_AbortScan.Size = New System.Drawing.Size(45, 22)
        Me.btnTSK_AbortScan.TabIndex = 8
        Me.btnTSK_AbortScan.Text = "Abort"
        '
        'btnTSK_PostTrx
        '
        Me.btnTSK_PostTrx.Location = New System.Drawing.Point(114, 74)
        Me.btnTSK_PostTrx.Name = "btnTSK_PostTrx"
        Me.btnTSK_PostTrx.Size = New System.Drawing.Size(45, 22)
        Me.btnTSK_PostTrx.TabIndex = 9
        Me.btnTSK_PostTrx.Text = "Post Trx"
        '
        'btnTSK_ClosePallet
        '
        Me.btnTSK_ClosePallet.Location = New System.Drawing.Point(161, 74)
        Me.btnTSK_ClosePallet.Name = "btnTSK_ClosePallet"
        Me.btnTSK_ClosePallet.Size = New System.Drawing.Size(45, 22)
        Me.btnTSK_ClosePallet.TabIndex = 10
        Me.btnTSK_ClosePallet.Text = "Close Plt"
        '
        'Panel_TSK
        '
        Me.Panel_TSK.Controls.Add(Me.cboTSK_ActionMode)
        Me.Panel_TSK.Controls.Add(Me.lblTSK_SkuNo)
        Me.Panel_TSK.Controls.Add(Me.txtTSK_SkuNo)
        Me.Panel_TSK.Controls.Add(Me.lvwTSK_Listview)
        Me.Panel_TSK.Controls.Add(Me.CsLabel19)
        Me.Panel_TSK.Controls.Add(Me.txtTSK_ScanQtyTotal)
        Me.Panel_TSK.Location = New System.Drawing.Point(0, 98)
        Me.Panel_TSK.Name = "Panel_TSK"
        Me.Panel_TSK.Size = New System.Drawing.Size(210, 148)
        Me.Panel_TSK.TabIndex = 11
        '
        'cboTSK_ActionMode
        '
        Me.cboTSK_ActionMode.Location = New System.Drawing.Point(3, 2)
        Me.cboTSK_ActionMode.Name = "cboTSK_ActionMode"
        Me.cboTSK_ActionMode.Items.AddRange(New Object() {"Add SKU", "Remove SKU"})
        Me.cboTSK_ActionMode.Size = New System.Drawing.Size(204, 22)
        Me.cboTSK_ActionMode.TabIndex = 0
        '
        'lblTSK_SkuNo
        '
        Me.lblTSK_SkuNo.Location = New System.Drawing.Point(3, 26)
        Me.lblTSK_SkuNo.Name = "lblTSK_SkuNo"
        Me.lblTSK_SkuNo.Size = New System.Drawing.Size(62, 22)
        Me.lblTSK_SkuNo.Text = "SKU"
        '
        'txtTSK_SkuNo
        '
        Me.txtTSK_SkuNo.Location = New System.Drawing.Point(67, 26)
        Me.txtTSK_SkuNo.Name = "txtTSK_SkuNo"
        Me.txtTSK_SkuNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTSK_SkuNo.TabIndex = 1
        '
        'lvwTSK_Listview
        '
        Me.lvwTSK_Listview.Location = New System.Drawing.Point(3, 50)
        Me.lvwTSK_Listview.Name = "lvwTSK_Listview"
        Me.lvwTSK_Listview.Size = New System.Drawing.Size(204, 70)
        Me.lvwTSK_Listview.TabIndex = 2
        Me.lvwTSK_Listview.FullRowSelect = True
        Me.lvwTSK_Listview.View = System.Windows.Forms.View.Details
        Me.lvwTSK_Listview.Columns.Add("#", 20, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTSK_Listview.Columns.Add("SKU", 80, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTSK_Listview.Columns.Add("Qty", 35, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTSK_Listview.Columns.Add("DN Qty", 45, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTSK_Listview.Columns.Add("Item No", 70, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTSK_Listview.Columns.Add("Size", 40, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTSK_Listview.Columns.Add("Color", 40, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTSK_Listview.Columns.Add("Class", 40, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTSK_Listview.Columns.Add("Description", 100, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTSK_Listview.Columns.Add("LUOM Qty", 45, System.Windows.Forms.HorizontalAlignment.Left)
        '
        'CsLabel19
        '
        Me.CsLabel19.Location = New System.Drawing.Point(3, 122)
        Me.CsLabel19.Name = "CsLabel19"
        Me.CsLabel19.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel19.Text = "Total"
        '
        'txtTSK_ScanQtyTotal
        '
        Me.txtTSK_ScanQtyTotal.Location = New System.Drawing.Point(67, 122)
        Me.txtTSK_ScanQtyTotal.Name = "txtTSK_ScanQtyTotal"
        Me.txtTSK_ScanQtyTotal.Size = New System.Drawing.Size(140, 22)
        Me.txtTSK_ScanQtyTotal.TabIndex = 3
        Me.txtTSK_ScanQtyTotal.ReadOnly = True
        '
        'lblTSK_UnclosePallets
        '
        Me.lblTSK_UnclosePallets.Location = New System.Drawing.Point(3, 248)
        Me.lblTSK_UnclosePallets.Name = "lblTSK_UnclosePallets"
        Me.lblTSK_UnclosePallets.Size = New System.Drawing.Size(204, 22)
        Me.lblTSK_UnclosePallets.Text = ""
        '
        'tabTrxSerial
        '
        Me.tabTrxSerial.Controls.Add(Me.lblTS_SerialsFor)
        Me.tabTrxSerial.Controls.Add(Me.lblTS_ItemNo)
        Me.tabTrxSerial.Controls.Add(Me.chkTS_CartonNo)
        Me.tabTrxSerial.Controls.Add(Me.txtTS_CartonNo)
        Me.tabTrxSerial.Controls.Add(Me.btnTS_NewCartonNo)
        Me.tabTrxSerial.Controls.Add(Me.btnTS_StartScan)
        Me.tabTrxSerial.Controls.Add(Me.btnTS_AbortScan)
        Me.tabTrxSerial.Controls.Add(Me.btnTS_PostTrx)
        Me.tabTrxSerial.Controls.Add(Me.Panel_TS)
        Me.tabTrxSerial.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxSerial.Name = "tabTrxSerial"
        Me.tabTrxSerial.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxSerial.Text = "Trx (Serial)"
        '
        'lblTS_SerialsFor
        '
        Me.lblTS_SerialsFor.Location = New System.Drawing.Point(3, 2)
        Me.lblTS_SerialsFor.Name = "lblTS_SerialsFor"
        Me.lblTS_SerialsFor.Size = New System.Drawing.Size(70, 22)
        Me.lblTS_SerialsFor.Text = "Serials for"
        '
        'lblTS_ItemNo
        '
        Me.lblTS_ItemNo.Location = New System.Drawing.Point(75, 2)
        Me.lblTS_ItemNo.Name = "lblTS_ItemNo"
        Me.lblTS_ItemNo.Size = New System.Drawing.Size(150, 22)
        Me.lblTS_ItemNo.Text = ""
        '
        'chkTS_CartonNo
        '
        Me.chkTS_CartonNo.Location = New System.Drawing.Point(3, 26)
        Me.chkTS_CartonNo.Name = "chkTS_CartonNo"
        Me.chkTS_CartonNo.Size = New System.Drawing.Size(62, 22)
        Me.chkTS_CartonNo.TabIndex = 0
        Me.chkTS_CartonNo.Text = "Carton"
        '
        'txtTS_CartonNo
        '
        Me.txtTS_CartonNo.Location = New System.Drawing.Point(67, 26)
        Me.txtTS_CartonNo.Name = "txtTS_CartonNo"
        Me.txtTS_CartonNo.Size = New System.Drawing.Size(132, 22)
        Me.txtTS_CartonNo.TabIndex = 1
        '
        'btnTS_NewCartonNo
        '
        Me.btnTS_NewCartonNo.Location = New System.Drawing.Point(201, 26)
        Me.btnTS_NewCartonNo.Name = "btnTS_NewCartonNo"
        Me.btnTS_NewCartonNo.Size = New System.Drawing.Size(24, 22)
        Me.btnTS_NewCartonNo.TabIndex = 2
        Me.btnTS_NewCartonNo.Text = "N"
        '
        'btnTS_StartScan
        '
        Me.btnTS_StartScan.Location = New System.Drawing.Point(3, 50)
        Me.btnTS_StartScan.Name = "btnTS_StartScan"
        Me.btnTS_StartScan.Size = New System.Drawing.Size(62, 22)
        Me.btnTS_StartScan.TabIndex = 3
        Me.btnTS_StartScan.Text = "Start"
        '
        'btnTS_AbortScan
        '
        Me.btnTS_AbortScan.Location = New System.Drawing.Point(67, 50)
        Me.btnTS_AbortScan.Name = "btnTS_AbortScan"
        Me.btnTS_AbortScan.Size = New System.Drawing.Size(78, 22)
        Me.btnTS_AbortScan.TabIndex = 4
        Me.btnTS_AbortScan.Text = "Abort"
        '
        'btnTS_PostTrx
        '
        Me.btnTS_PostTrx.Location = New System.Drawing.Point(147, 50)
        Me.btnTS_PostTrx.Name = "btnTS_PostTrx"
        Me.btnTS_PostTrx.Size = New System.Drawing.Size(78, 22)
        Me.btnTS_PostTrx.TabIndex = 5
        Me.btnTS_PostTrx.Text = "Post Trx"
        '
        'Panel_TS
        '
        Me.Panel_TS.Controls.Add(Me.cboTS_ActionMode)
        Me.Panel_TS.Controls.Add(Me.lblTS_SerialNo)
        Me.Panel_TS.Controls.Add(Me.txtTS_SerialNo)
        Me.Panel_TS.Controls.Add(Me.lvwTS_Listview)
        Me.Panel_TS.Controls.Add(Me.lblTS_TotalQty)
        Me.Panel_TS.Controls.Add(Me.txtTS_ScanQtyTotal)
        Me.Panel_TS.Location = New System.Drawing.Point(0, 74)
        Me.Panel_TS.Name = "Panel_TS"
        Me.Panel_TS.Size = New System.Drawing.Size(228, 158)
        Me.Panel_TS.TabIndex = 6
        '
        'cboTS_ActionMode
        '
        Me.cboTS_ActionMode.Location = New System.Drawing.Point(3, 2)
        Me.cboTS_ActionMode.Name = "cboTS_ActionMode"
        Me.cboTS_ActionMode.Items.AddRange(New Object() {"Add Serial", "Remove Serial"})
        Me.cboTS_ActionMode.Size = New System.Drawing.Size(222, 22)
        Me.cboTS_ActionMode.TabIndex = 0
        '
        'lblTS_SerialNo
        '
        Me.lblTS_SerialNo.Location = New System.Drawing.Point(3, 26)
        Me.lblTS_SerialNo.Name = "lblTS_SerialNo"
        Me.lblTS_SerialNo.Size = New System.Drawing.Size(62, 22)
        Me.lblTS_SerialNo.Text = "Serial"
        '
        'txtTS_SerialNo
        '
        Me.txtTS_SerialNo.Location = New System.Drawing.Point(67, 26)
        Me.txtTS_SerialNo.Name = "txtTS_SerialNo"
        Me.txtTS_SerialNo.Size = New System.Drawing.Size(158, 22)
        Me.txtTS_SerialNo.TabIndex = 1
        '
        'lvwTS_Listview
        '
        Me.lvwTS_Listview.Location = New System.Drawing.Point(3, 50)
        Me.lvwTS_Listview.Name = "lvwTS_Listview"
        Me.lvwTS_Listview.Size = New System.Drawing.Size(222, 80)
        Me.lvwTS_Listview.TabIndex = 2
        Me.lvwTS_Listview.FullRowSelect = True
        Me.lvwTS_Listview.View = System.Windows.Forms.View.Details
        Me.lvwTS_Listview.Columns.Add("Serial No", 180, System.Windows.Forms.HorizontalAlignment.Left)
        '
        'lblTS_TotalQty
        '
        Me.lblTS_TotalQty.Location = New System.Drawing.Point(3, 132)
        Me.lblTS_TotalQty.Name = "lblTS_TotalQty"
        Me.lblTS_TotalQty.Size = New System.Drawing.Size(62, 22)
        Me.lblTS_TotalQty.Text = "Total"
        '
        'txtTS_ScanQtyTotal
        '
        Me.txtTS_ScanQtyTotal.Location = New System.Drawing.Point(67, 132)
        Me.txtTS_ScanQtyTotal.Name = "txtTS_ScanQtyTotal"
        Me.txtTS_ScanQtyTotal.Size = New System.Drawing.Size(158, 22)
        Me.txtTS_ScanQtyTotal.TabIndex = 3
        Me.txtTS_ScanQtyTotal.ReadOnly = True
        '
        'tabTrxPPQCtn
        '
        Me.tabTrxPPQCtn.Controls.Add(Me.CsLabel20)
        Me.tabTrxPPQCtn.Controls.Add(Me.cboTPC_PalletNo)
        Me.tabTrxPPQCtn.Controls.Add(Me.btnTPC_NewPallet)
        Me.tabTrxPPQCtn.Controls.Add(Me.btnTPC_ViewPallet)
        Me.tabTrxPPQCtn.Controls.Add(Me.CsLabel21)
        Me.tabTrxPPQCtn.Controls.Add(Me.txtTPC_Location)
        Me.tabTrxPPQCtn.Controls.Add(Me.btnTPC_ItemNo)
        Me.tabTrxPPQCtn.Controls.Add(Me.txtTPC_ItemNo)
        Me.tabTrxPPQCtn.Controls.Add(Me.btnTPC_PPQPacking)
        Me.tabTrxPPQCtn.Controls.Add(Me.txtTPC_PPQPacking)
        Me.tabTrxPPQCtn.Controls.Add(Me.CsLabel22)
        Me.tabTrxPPQCtn.Controls.Add(Me.txtTPC_PPQQty)
        Me.tabTrxPPQCtn.Controls.Add(Me.btnTPC_StartScan)
        Me.tabTrxPPQCtn.Controls.Add(Me.btnTPC_AbortScan)
        Me.tabTrxPPQCtn.Controls.Add(Me.btnTPC_PostTrx)
        Me.tabTrxPPQCtn.Controls.Add(Me.btnTPC_ClosePallet)
        Me.tabTrxPPQCtn.Controls.Add(Me.Panel_TPC)
        Me.tabTrxPPQCtn.Controls.Add(Me.lblTPC_UnclosePallets)
        Me.tabTrxPPQCtn.AutoScroll = True
        Me.tabTrxPPQCtn.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxPPQCtn.Name = "tabTrxPPQCtn"
        Me.tabTrxPPQCtn.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxPPQCtn.Text = "Trx (PPQ)"
        '
        'CsLabel20
        '
        Me.CsLabel20.Location = New System.Drawing.Point(3, 2)
        Me.CsLabel20.Name = "CsLabel20"
        Me.CsLabel20.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel20.Text = "Pallet"
        '
        'cboTPC_PalletNo
        '
        Me.cboTPC_PalletNo.Location = New System.Drawing.Point(67, 2)
        Me.cboTPC_PalletNo.Name = "cboTPC_PalletNo"
        Me.cboTPC_PalletNo.Size = New System.Drawing.Size(84, 22)
        Me.cboTPC_PalletNo.TabIndex = 0
        '
        'btnTPC_NewPallet
        '
        Me.btnTPC_NewPallet.Location = New System.Drawing.Point(153, 2)
        Me.btnTPC_NewPallet.Name = "btnTPC_NewPallet"
        Me.btnTPC_NewPallet.Size = New System.Drawing.Size(24, 22)
        Me.btnTPC_NewPallet.TabIndex = 1
        Me.btnTPC_NewPallet.Text = "N"
        '
        'btnTPC_ViewPallet
        '
        Me.btnTPC_ViewPallet.Location = New System.Drawing.Point(179, 2)
        Me.btnTPC_ViewPallet.Name = "btnTPC_ViewPallet"
        Me.btnTPC_ViewPallet.Size = New System.Drawing.Size(28, 22)
        Me.btnTPC_ViewPallet.TabIndex = 2
        Me.btnTPC_ViewPallet.Text = "P#"
        '
        'CsLabel21
        '
        Me.CsLabel21.Location = New System.Drawing.Point(3, 26)
        Me.CsLabel21.Name = "CsLabel21"
        Me.CsLabel21.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel21.Text = "Location"
        '
        'txtTPC_Location
        '
        Me.txtTPC_Location.Location = New System.Drawing.Point(67, 26)
        Me.txtTPC_Location.Name = "txtTPC_Location"
        Me.txtTPC_Location.Size = New System.Drawing.Size(140, 22)
        Me.txtTPC_Location.TabIndex = 3
        '
        'btnTPC_ItemNo
        '
        Me.btnTPC_ItemNo.Location = New System.Drawing.Point(3, 50)
        Me.btnTPC_ItemNo.Name = "btnTPC_ItemNo"
        Me.btnTPC_ItemNo.Size = New System.Drawing.Size(62, 22)
        Me.btnTPC_ItemNo.TabIndex = 4
        Me.btnTPC_ItemNo.Text = "Item"
        '
        'txtTPC_ItemNo
        '
        Me.txtTPC_ItemNo.Location = New System.Drawing.Point(67, 50)
        Me.txtTPC_ItemNo.Name = "txtTPC_ItemNo"
        Me.txtTPC_ItemNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTPC_ItemNo.TabIndex = 5
        '
        'btnTPC_PPQPacking
        '
        Me.btnTPC_PPQPacking.Location = New System.Drawing.Point(3, 74)
        Me.btnTPC_PPQPacking.Name = "btnTPC_PPQPacking"
        Me.btnTPC_PPQPacking.Size = New System.Drawing.Size(62, 22)
        Me.btnTPC_PPQPacking.TabIndex = 6
        Me.btnTPC_PPQPacking.Text = "PPQ Pack"
        '
        'txtTPC_PPQPacking
        '
        Me.txtTPC_PPQPacking.Location = New System.Drawing.Point(67, 74)
        Me.txtTPC_PPQPacking.Name = "txtTPC_PPQPacking"
        Me.txtTPC_PPQPacking.Size = New System.Drawing.Size(140, 22)
        Me.txtTPC_PPQPacking.TabIndex = 7
        '
        'CsLabel22
        '
        Me.CsLabel22.Location = New System.Drawing.Point(3, 98)
        Me.CsLabel22.Name = "CsLabel22"
        Me.CsLabel22.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel22.Text = "PPQ Qty"
        '
        'txtTPC_PPQQty
        '
        Me.txtTPC_PPQQty.Location = New System.Drawing.Point(67, 98)
        Me.txtTPC_PPQQty.Name = "txtTPC_PPQQty"
        Me.txtTPC_PPQQty.Size = New System.Drawing.Size(140, 22)
        Me.txtTPC_PPQQty.TabIndex = 8
        '
        'btnTPC_StartScan
        '
        Me.btnTPC_StartScan.Location = New System.Drawing.Point(3, 122)
        Me.btnTPC_StartScan.Name = "btnTPC_StartScan"
        Me.btnTPC_StartScan.Size = New System.Drawing.Size(62, 22)
        Me.btnTPC_StartScan.TabIndex = 9
        Me.btnTPC_StartScan.Text = "Start"
        '
        'btnTPC_AbortScan
        '
        Me.btnTPC_AbortScan.Location = New System.Drawing.Point(67, 122)
        Me.btnTPC_AbortScan.Name = "btnTPC_AbortScan"
        Me.btnTPC_AbortScan.Size = New System.Drawing.Size(45, 22)
        Me.btnTPC_AbortScan.TabIndex = 10
        Me.btnTPC_AbortScan.Text = "Abort"
        '
        'btnTPC_PostTrx
        '
        Me.btnTPC_PostTrx.Location = New System.Drawing.Point(114, 122)
        Me.btnTPC_PostTrx.Name = "btnTPC_PostTrx"
        Me.btnTPC_PostTrx.Size = New System.Drawing.Size(45, 22)
        Me.btnTPC_PostTrx.TabIndex = 11
        Me.btnTPC_PostTrx.Text = "Post Trx"
        '
        'btnTPC_ClosePallet
        '
        Me.btnTPC_ClosePallet.Location = New System.Drawing.Point(161, 122)
        Me.btnTPC_ClosePallet.Name = "btnTPC_ClosePallet"
        Me.btnTPC_ClosePallet.Size = New System.Drawing.Size(45, 22)
        Me.btnTPC_ClosePallet.TabIndex = 12
        Me.btnTPC_ClosePallet.Text = "Close Plt"
        '
        'Panel_TPC
        '
        Me.Panel_TPC.Controls.Add(Me.cboTPC_ActionMode)
        Me.Panel_TPC.Controls.Add(Me.lblTPC_CartonNo)
        Me.Panel_TPC.Controls.Add(Me.txtTPC_CartonNo)
        Me.Panel_TPC.Controls.Add(Me.lvwTPC_Listview)
        Me.Panel_TPC.Controls.Add(Me.CsLabel23)
        Me.Panel_TPC.Controls.Add(Me.txtTPC_ScanQtyTotal)
        Me.Panel_TPC.Location = New System.Drawing.Point(0, 146)
        Me.Panel_TPC.Name = "Panel_TPC"
        Me.Panel_TPC.Size = New System.Drawing.Size(210, 138)
        Me.Panel_TPC.TabIndex = 13
        '
        'cboTPC_ActionMode
        '
        Me.cboTPC_ActionMode.Location = New System.Drawing.Point(3, 2)
        Me.cboTPC_ActionMode.Name = "cboTPC_ActionMode"
        Me.cboTPC_ActionMode.Items.AddRange(New Object() {"Add Carton", "Remove Carton"})
        Me.cboTPC_ActionMode.Size = New System.Drawing.Size(204, 22)
        Me.cboTPC_ActionMode.TabIndex = 0
        '
        'lblTPC_CartonNo
        '
        Me.lblTPC_CartonNo.Location = New System.Drawing.Point(3, 26)
        Me.lblTPC_CartonNo.Name = "lblTPC_CartonNo"
        Me.lblTPC_CartonNo.Size = New System.Drawing.Size(62, 22)
        Me.lblTPC_CartonNo.Text = "Carton"
        '
        'txtTPC_CartonNo
        '
        Me.txtTPC_CartonNo.Location = New System.Drawing.Point(67, 26)
        Me.txtTPC_CartonNo.Name = "txtTPC_CartonNo"
        Me.txtTPC_CartonNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTPC_CartonNo.TabIndex = 1
        '
        'lvwTPC_Listview
        '
        Me.lvwTPC_Listview.Location = New System.Drawing.Point(3, 50)
        Me.lvwTPC_Listview.Name = "lvwTPC_Listview"
        Me.lvwTPC_Listview.Size = New System.Drawing.Size(204, 60)
        Me.lvwTPC_Listview.TabIndex = 2
        Me.lvwTPC_Listview.FullRowSelect = True
        Me.lvwTPC_Listview.View = System.Windows.Forms.View.Details
        Me.lvwTPC_Listview.Columns.Add("#", 20, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwTPC_Listview.Columns.Add("Carton No", 150, System.Windows.Forms.HorizontalAlignment.Left)
        '
        'CsLabel23
        '
        Me.CsLabel23.Location = New System.Drawing.Point(3, 112)
        Me.CsLabel23.Name = "CsLabel23"
        Me.CsLabel23.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel23.Text = "Total"
        '
        'txtTPC_ScanQtyTotal
        '
        Me.txtTPC_ScanQtyTotal.Location = New System.Drawing.Point(67, 112)
        Me.txtTPC_ScanQtyTotal.Name = "txtTPC_ScanQtyTotal"
        Me.txtTPC_ScanQtyTotal.Size = New System.Drawing.Size(140, 22)
        Me.txtTPC_ScanQtyTotal.TabIndex = 3
        Me.txtTPC_ScanQtyTotal.ReadOnly = True
        '
        'lblTPC_UnclosePallets
        '
        Me.lblTPC_UnclosePallets.Location = New System.Drawing.Point(3, 286)
        Me.lblTPC_UnclosePallets.Name = "lblTPC_UnclosePallets"
        Me.lblTPC_UnclosePallets.Size = New System.Drawing.Size(204, 22)
        Me.lblTPC_UnclosePallets.Text = ""
        '
        'tabTrxHB
        '
        Me.tabTrxHB.Controls.Add(Me.CsLabel24)
        Me.tabTrxHB.Controls.Add(Me.cboTHB_PalletNo)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_NewPallet)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_ViewPallet)
        Me.tabTrxHB.Controls.Add(Me.CsLabel25)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_Location)
        Me.tabTrxHB.Controls.Add(Me.CsLabel26)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_CartonNo)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_ItemNo)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_ItemNo)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_ItemDescription)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_Grade)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_Grade)
        Me.tabTrxHB.Controls.Add(Me.chkTHB_BondedStatus)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_UOM)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_UOM)
        Me.tabTrxHB.Controls.Add(Me.CsLabel27)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_CustomLotNo)
        Me.tabTrxHB.Controls.Add(Me.CsLabel28)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_Qty)
        Me.tabTrxHB.Controls.Add(Me.CsLabel29)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_ASNQtyReq)
        Me.tabTrxHB.Controls.Add(Me.lblT_ASNQtyRcvd)
        Me.tabTrxHB.Controls.Add(Me.txtTHB_ASNQtyRcvd)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_Add)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_ClosePallet)
        Me.tabTrxHB.Controls.Add(Me.chkTHB_SOInfo)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_SOInfo)
        Me.tabTrxHB.Controls.Add(Me.lblTHB_UnclosePallets)
        Me.tabTrxHB.AutoScroll = True
        Me.tabTrxHB.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxHB.Name = "tabTrxHB"
        Me.tabTrxHB.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxHB.Text = "Trx (HB)"
        '
        'CsLabel24
        '
        Me.CsLabel24.Location = New System.Drawing.Point(3, 2)
        Me.CsLabel24.Name = "CsLabel24"
        Me.CsLabel24.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel24.Text = "Pallet"
        '
        'cboTHB_PalletNo
        '
        Me.cboTHB_PalletNo.Location = New System.Drawing.Point(67, 2)
        Me.cboTHB_PalletNo.Name = "cboTHB_PalletNo"
        Me.cboTHB_PalletNo.Size = New System.Drawing.Size(84, 22)
        Me.cboTHB_PalletNo.TabIndex = 0
        '
        'btnTHB_NewPallet
        '
        Me.btnTHB_NewPallet.Location = New System.Drawing.Point(153, 2)
        Me.btnTHB_NewPallet.Name = "btnTHB_NewPallet"
        Me.btnTHB_NewPallet.Size = New System.Drawing.Size(24, 22)
        Me.btnTHB_NewPallet.TabIndex = 1
        Me.btnTHB_NewPallet.Text = "N"
        '
        'btnTHB_ViewPallet
        '
        Me.btnTHB_ViewPallet.Location = New System.Drawing.Point(179, 2)
        Me.btnTHB_ViewPallet.Name = "btnTHB_ViewPallet"
        Me.btnTHB_ViewPallet.Size = New System.Drawing.Size(28, 22)
        Me.btnTHB_ViewPallet.TabIndex = 2
        Me.btnTHB_ViewPallet.Text = "P#"
        '
        'CsLabel25
        '
        Me.CsLabel25.Location = New System.Drawing.Point(3, 26)
        Me.CsLabel25.Name = "CsLabel25"
        Me.CsLabel25.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel25.Text = "Location"
        '
        'txtTHB_Location
        '
        Me.txtTHB_Location.Location = New System.Drawing.Point(67, 26)
        Me.txtTHB_Location.Name = "txtTHB_Location"
        Me.txtTHB_Location.Size = New System.Drawing.Size(140, 22)
        Me.txtTHB_Location.TabIndex = 3
        '
        'CsLabel26
        '
        Me.CsLabel26.Location = New System.Drawing.Point(3, 50)
        Me.CsLabel26.Name = "CsLabel26"
        Me.CsLabel26.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel26.Text = "Carton"
        '
        'txtTHB_CartonNo
        '
        Me.txtTHB_CartonNo.Location = New System.Drawing.Point(67, 50)
        Me.txtTHB_CartonNo.Name = "txtTHB_CartonNo"
        Me.txtTHB_CartonNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTHB_CartonNo.TabIndex = 4
        '
        'btnTHB_ItemNo
        '
        Me.btnTHB_ItemNo.Location = New System.Drawing.Point(3, 74)
        Me.btnTHB_ItemNo.Name = "btnTHB_ItemNo"
        Me.btnTHB_ItemNo.Size = New System.Drawing.Size(62, 22)
        Me.btnTHB_ItemNo.TabIndex = 5
        Me.btnTHB_ItemNo.Text = "Item"
        '
        'txtTHB_ItemNo
        '
        Me.txtTHB_ItemNo.Location = New System.Drawing.Point(67, 74)
        Me.txtTHB_ItemNo.Name = "txtTHB_ItemNo"
        Me.txtTHB_ItemNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTHB_ItemNo.TabIndex = 6
        '
        'txtTHB_ItemDescription
        '
        Me.txtTHB_ItemDescription.Location = New System.Drawing.Point(3, 98)
        Me.txtTHB_ItemDescription.Name = "txtTHB_ItemDescription"
        Me.txtTHB_ItemDescription.Size = New System.Drawing.Size(204, 34)
        Me.txtTHB_ItemDescription.TabIndex = 7
        Me.txtTHB_ItemDescription.ReadOnly = True
        '
        'btnTHB_Grade
        '
        Me.btnTHB_Grade.Location = New System.Drawing.Point(3, 134)
        Me.btnTHB_Grade.Name = "btnTHB_Grade"
        Me.btnTHB_Grade.Size = New System.Drawing.Size(62, 22)
        Me.btnTHB_Grade.TabIndex = 8
        Me.btnTHB_Grade.Text = "Grade"
        '
        'txtTHB_Grade
        '
        Me.txtTHB_Grade.Location = New System.Drawing.Point(67, 134)
        Me.txtTHB_Grade.Name = "txtTHB_Grade"
        Me.txtTHB_Grade.Size = New System.Drawing.Size(74, 22)
        Me.txtTHB_Grade.TabIndex = 9
        '
        'chkTHB_BondedStatus
        '
        Me.chkTHB_BondedStatus.Location = New System.Drawing.Point(143, 134)
        Me.chkTHB_BondedStatus.Name = "chkTHB_BondedStatus"
        Me.chkTHB_BondedStatus.Size = New System.Drawing.Size(64, 22)
        Me.chkTHB_BondedStatus.TabIndex = 10
        Me.chkTHB_BondedStatus.Text = "Bonded"
        '
        'btnTHB_UOM
        '
        Me.btnTHB_UOM.Location = New System.Drawing.Point(3, 158)
        Me.btnTHB_UOM.Name = "btnTHB_UOM"
        Me.btnTHB_UOM.Size = New System.Drawing.Size(62, 22)
        Me.btnTHB_UOM.TabIndex = 11
        Me.btnTHB_UOM.Text = "UOM"
        '
        'txtTHB_UOM
        '
        Me.txtTHB_UOM.Location = New System.Drawing.Point(67, 158)
        Me.txtTHB_UOM.Name = "txtTHB_UOM"
        Me.txtTHB_UOM.Size = New System.Drawing.Size(140, 22)
        Me.txtTHB_UOM.TabIndex = 12
        '
        'CsLabel27
        '
        Me.CsLabel27.Location = New System.Drawing.Point(3, 182)
        Me.CsLabel27.Name = "CsLabel27"
        Me.CsLabel27.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel27.Text = "Custom Lot"
        '
        'txtTHB_CustomLotNo
        '
        Me.txtTHB_CustomLotNo.Location = New System.Drawing.Point(67, 182)
        Me.txtTHB_CustomLotNo.Name = "txtTHB_CustomLotNo"
        Me.txtTHB_CustomLotNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTHB_CustomLotNo.TabIndex = 13
        '
        'CsLabel28
        '
        Me.CsLabel28.Location = New System.Drawing.Point(3, 206)
        Me.CsLabel28.Name = "CsLabel28"
        Me.CsLabel28.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel28.Text = "Qty"
        '
        'txtTHB_Qty
        '
        Me.txtTHB_Qty.Location = New System.Drawing.Point(67, 206)
        Me.txtTHB_Qty.Name = "txtTHB_Qty"
        Me.txtTHB_Qty.Size = New System.Drawing.Size(140, 22)
        Me.txtTHB_Qty.TabIndex = 14
        '
        'CsLabel29
        '
        Me.CsLabel29.Location = New System.Drawing.Point(3, 230)
        Me.CsLabel29.Name = "CsLabel29"
        Me.CsLabel29.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel29.Text = "ASN Req"
        '
        'txtTHB_ASNQtyReq
        '
        Me.txtTHB_ASNQtyReq.Location = New System.Drawing.Point(67, 230)
        Me.txtTHB_ASNQtyReq.Name = "txtTHB_ASNQtyReq"
        Me.txtTHB_ASNQtyReq.Size = New System.Drawing.Size(51, 22)
        Me.txtTHB_ASNQtyReq.TabIndex = 15
        Me.txtTHB_ASNQtyReq.ReadOnly = True
        '
        'lblT_ASNQtyRcvd
        '
        Me.lblT_ASNQtyRcvd.Location = New System.Drawing.Point(120, 230)
        Me.lblT_ASNQtyRcvd.Name = "lblT_ASNQtyRcvd"
        Me.lblT_ASNQtyRcvd.Size = New System.Drawing.Size(34, 22)
        Me.lblT_ASNQtyRcvd.Text = "Rcvd"
        '
        'txtTHB_ASNQtyRcvd
        '
        Me.txtTHB_ASNQtyRcvd.Location = New System.Drawing.Point(156, 230)
        Me.txtTHB_ASNQtyRcvd.Name = "txtTHB_ASNQtyRcvd"
        Me.txtTHB_ASNQtyRcvd.Size = New System.Drawing.Size(51, 22)
        Me.txtTHB_ASNQtyRcvd.TabIndex = 16
        Me.txtTHB_ASNQtyRcvd.ReadOnly = True
        '
        'btnTHB_Add
        '
        Me.btnTHB_Add.Location = New System.Drawing.Point(3, 254)
        Me.btnTHB_Add.Name = "btnTHB_Add"
        Me.btnTHB_Add.Size = New System.Drawing.Size(62, 22)
        Me.btnTHB_Add.TabIndex = 17
        Me.btnTHB_Add.Text = "Add"
        '
        'btnTHB_ClosePallet
        '
        Me.btnTHB_ClosePallet.Location = New System.Drawing.Point(67, 254)
        Me.btnTHB_ClosePallet.Name = "btnTHB_ClosePallet"
        Me.btnTHB_ClosePallet.Size = New System.Drawing.Size(48, 22)
        Me.btnTHB_ClosePallet.TabIndex = 18
        Me.btnTHB_ClosePallet.Text = "Close Plt"
        '
        'chkTHB_SOInfo
        '
        Me.chkTHB_SOInfo.Location = New System.Drawing.Point(117, 254)
        Me.chkTHB_SOInfo.Name = "chkTHB_SOInfo"
        Me.chkTHB_SOInfo.Size = New System.Drawing.Size(40, 22)
        Me.chkTHB_SOInfo.TabIndex = 19
        Me.chkTHB_SOInfo.Text = "SO"
        '
        'btnTHB_SOInfo
        '
        Me.btnTHB_SOInfo.Location = New System.Drawing.Point(159, 254)
        Me.btnTHB_SOInfo.Name = "btnTHB_SOInfo"
        Me.btnTHB_SOInfo.Size = New System.Drawing.Size(48, 22)
        Me.btnTHB_SOInfo.TabIndex = 20
        Me.btnTHB_SOInfo.Text = "SO Info"
        '
        'lblTHB_UnclosePallets
        '
        Me.lblTHB_UnclosePallets.Location = New System.Drawing.Point(3, 278)
        Me.lblTHB_UnclosePallets.Name = "lblTHB_UnclosePallets"
        Me.lblTHB_UnclosePallets.Size = New System.Drawing.Size(204, 22)
        Me.lblTHB_UnclosePallets.Text = ""
        '
        'tabOthersHB
        '
        tabOthersHB.Controls.Add(Me.CsLabel30)
        tabOthersHB.Controls.Add(Me.txtOHB_SONo)
        tabOthersHB.Controls.Add(Me.CsLabel31)
        tabOthersHB.Controls.Add(Me.txtOHB_Customer)
        tabOthersHB.Controls.Add(Me.CsLabel32)
        tabOthersHB.Controls.Add(Me.txtOHB_DeliverTo)
        tabOthersHB.Controls.Add(Me.CsLabel33)
        tabOthersHB.Controls.Add(Me.txtOHB_DeliveryStreet)
        tabOthersHB.Controls.Add(Me.CsLabel34)
        tabOthersHB.Controls.Add(Me.txtOHB_DeliveryTown)
        tabOthersHB.Controls.Add(Me.CsLabel35)
        tabOthersHB.Controls.Add(Me.txtOHB_DeliveryCountry)
        tabOthersHB.Controls.Add(Me.btnOHB_Back)
        tabOthersHB.Location = New System.Drawing.Point(0, 0)
        tabOthersHB.Name = "tabOthersHB"
        tabOthersHB.Size = New System.Drawing.Size(232, 242)
        tabOthersHB.Text = "Others"
        '
        'CsLabel30
        '
        Me.CsLabel30.Location = New System.Drawing.Point(3, 2)
        Me.CsLabel30.Name = "CsLabel30"
        Me.CsLabel30.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel30.Text = "SO No"
        '
        'txtOHB_SONo
        '
        Me.txtOHB_SONo.Location = New System.Drawing.Point(67, 2)
        Me.txtOHB_SONo.Name = "txtOHB_SONo"
        Me.txtOHB_SONo.Size = New System.Drawing.Size(158, 22)
        Me.txtOHB_SONo.TabIndex = 0
        '
        'CsLabel31
        '
        Me.CsLabel31.Location = New System.Drawing.Point(3, 26)
        Me.CsLabel31.Name = "CsLabel31"
        Me.CsLabel31.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel31.Text = "Customer"
        '
        'txtOHB_Customer
        '
        Me.txtOHB_Customer.Location = New System.Drawing.Point(67, 26)
        Me.txtOHB_Customer.Name = "txtOHB_Customer"
        Me.txtOHB_Customer.Size = New System.Drawing.Size(158, 22)
        Me.txtOHB_Customer.TabIndex = 1
        '
        'CsLabel32
        '
        Me.CsLabel32.Location = New System.Drawing.Point(3, 50)
        Me.CsLabel32.Name = "CsLabel32"
        Me.CsLabel32.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel32.Text = "Deliver To"
        '
        'txtOHB_DeliverTo
        '
        Me.txtOHB_DeliverTo.Location = New System.Drawing.Point(67, 50)
        Me.txtOHB_DeliverTo.Name = "txtOHB_DeliverTo"
        Me.txtOHB_DeliverTo.Size = New System.Drawing.Size(158, 22)
        Me.txtOHB_DeliverTo.TabIndex = 2
        '
        'CsLabel33
        '
        Me.CsLabel33.Location = New System.Drawing.Point(3, 74)
        Me.CsLabel33.Name = "CsLabel33"
        Me.CsLabel33.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel33.Text = "Street"
        '
        'txtOHB_DeliveryStreet
        '
        Me.txtOHB_DeliveryStreet.Location = New System.Drawing.Point(67, 74)
        Me.txtOHB_DeliveryStreet.Name = "txtOHB_DeliveryStreet"
        Me.txtOHB_DeliveryStreet.Size = New System.Drawing.Size(158, 22)
        Me.txtOHB_DeliveryStreet.TabIndex = 3
        '
        'CsLabel34
        '
        Me.CsLabel34.Location = New System.Drawing.Point(3, 98)
        Me.CsLabel34.Name = "CsLabel34"
        Me.CsLabel34.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel34.Text = "Town"
        '
        'txtOHB_DeliveryTown
        '
        Me.txtOHB_DeliveryTown.Location = New System.Drawing.Point(67, 98)
        Me.txtOHB_DeliveryTown.Name = "txtOHB_DeliveryTown"
        Me.txtOHB_DeliveryTown.Size = New System.Drawing.Size(158, 22)
        Me.txtOHB_DeliveryTown.TabIndex = 4
        '
        'CsLabel35
        '
        Me.CsLabel35.Location = New System.Drawing.Point(3, 122)
        Me.CsLabel35.Name = "CsLabel35"
        Me.CsLabel35.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel35.Text = "Country"
        '
        'txtOHB_DeliveryCountry
        '
        Me.txtOHB_DeliveryCountry.Location = New System.Drawing.Point(67, 122)
        Me.txtOHB_DeliveryCountry.Name = "txtOHB_DeliveryCountry"
        Me.txtOHB_DeliveryCountry.Size = New System.Drawing.Size(158, 22)
        Me.txtOHB_DeliveryCountry.TabIndex = 5
        '
        'btnOHB_Back
        '
        Me.btnOHB_Back.Location = New System.Drawing.Point(3, 146)
        Me.btnOHB_Back.Name = "btnOHB_Back"
        Me.btnOHB_Back.Size = New System.Drawing.Size(20, 22)
        Me.btnOHB_Back.TabIndex = 6
        Me.btnOHB_Back.Text = "<"
        '
        'tabUndoSerial
        '
        Me.tabUndoSerial.Controls.Add(Me.lblUS_SerialNo)
        Me.tabUndoSerial.Controls.Add(Me.txtUS_SerialNo)
        Me.tabUndoSerial.Controls.Add(Me.btnUS_UndoCheckIn)
        Me.tabUndoSerial.Location = New System.Drawing.Point(0, 0)
        Me.tabUndoSerial.Name = "tabUndoSerial"
        Me.tabUndoSerial.Size = New System.Drawing.Size(232, 242)
        Me.tabUndoSerial.Text = "Undo"
        '
        'lblUS_SerialNo
        '
        Me.lblUS_SerialNo.Location = New System.Drawing.Point(3, 2)
        Me.lblUS_SerialNo.Name = "lblUS_SerialNo"
        Me.lblUS_SerialNo.Size = New System.Drawing.Size(62, 22)
        Me.lblUS_SerialNo.Text = "Serial No"
        '
        'txtUS_SerialNo
        '
        Me.txtUS_SerialNo.Location = New System.Drawing.Point(67, 2)
        Me.txtUS_SerialNo.Name = "txtUS_SerialNo"
        Me.txtUS_SerialNo.Size = New System.Drawing.Size(158, 22)
        Me.txtUS_SerialNo.TabIndex = 0
        '
        'btnUS_UndoCheckIn
        '
        Me.btnUS_UndoCheckIn.Location = New System.Drawing.Point(3, 26)
        Me.btnUS_UndoCheckIn.Name = "btnUS_UndoCheckIn"
        Me.btnUS_UndoCheckIn.Size = New System.Drawing.Size(222, 22)
        Me.btnUS_UndoCheckIn.TabIndex = 1
        Me.btnUS_UndoCheckIn.Text = "Undo Check-in"
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.chkSET_TrxSKUValidateOnPost)
        Me.tabSettings.Location = New System.Drawing.Point(0, 0)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Size = New System.Drawing.Size(232, 242)
        Me.tabSettings.Text = "Settings"
        '
        'chkSET_TrxSKUValidateOnPost
        '
        Me.chkSET_TrxSKUValidateOnPost.Location = New System.Drawing.Point(3, 2)
        Me.chkSET_TrxSKUValidateOnPost.Name = "chkSET_TrxSKUValidateOnPost"
        Me.chkSET_TrxSKUValidateOnPost.Size = New System.Drawing.Size(222, 22)
        Me.chkSET_TrxSKUValidateOnPost.TabIndex = 0
        Me.chkSET_TrxSKUValidateOnPost.Text = "Validate SKUs on posting"
        '
        'frmReceiving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmReceiving"
        Me.Text = "Receiving"
        Me.TabControl1.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.tabASNDetails.ResumeLayout(False)
        Me.tabAttribute1.ResumeLayout(False)
        Me.tabAttribute2.ResumeLayout(False)
        Me.tabAttribute3.ResumeLayout(False)
        Me.tabAttribute3a.ResumeLayout(False)
        Me.tabAttribute4.ResumeLayout(False)
        tabShipment1.ResumeLayout(False)
        tabShipment2.ResumeLayout(False)
        tabPODetail.ResumeLayout(False)
        tabPOList.ResumeLayout(False)
        Me.tabTrxQty.ResumeLayout(False)
        Me.tabTrxSKU.ResumeLayout(False)
        Me.Panel_TSK.ResumeLayout(False)
        Me.tabTrxSerial.ResumeLayout(False)
        Me.Panel_TS.ResumeLayout(False)
        Me.tabTrxPPQCtn.ResumeLayout(False)
        Me.Panel_TPC.ResumeLayout(False)
        Me.tabTrxHB.ResumeLayout(False)
        tabOthersHB.ResumeLayout(False)
        Me.tabUndoSerial.ResumeLayout(False)
        Me.tabSettings.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
