Partial Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'This procedure can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New WMS_RF3_ControlLibrary.CSTabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.btnH_End = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_RefreshStatus = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_Start = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_ClosePick = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtH_WONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_WONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.Label8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabLocationFrom = New System.Windows.Forms.TabPage
        Me.UpperCaseTextBox1 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtLF_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtLF_LocationFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnLF_MoveToMobilePallet = New WMS_RF3_ControlLibrary.CSButton
        Me.lblLF_WOUOM_Pickunit = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLF_WOQtyOpen_Pickunit = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblLF_WOUOM_PickunitRemainder = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLF_WOQtyOpen_PickunitRemainder = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblTF_WOQty1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLF_WOItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.txtLF_WOItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtLF_WOZoneTypeFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtLF_WOPalletNoFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtLF_WOLocationFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLF_WOPalletNoFrom = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblLF_WOLocationFrom = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLF_WOZoneFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLF_WOZoneFrom = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblTF_WOItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblLF_LocationFrom = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblLF_ItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabLocationTo = New System.Windows.Forms.TabPage
        Me.btnLT_MobileToPickface = New WMS_RF3_ControlLibrary.CSButton
        Me.lblLT_QtyInLowestUOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblLT_LowestUOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLT_ActualQty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.txtLT_LocationTo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLT_LocationTo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLT_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLT_WOUOM_Pickunit = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLT_WOQtyOpen_Pickunit = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblLT_WOUOM_PickunitRemainder = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLT_WOQtyOpen_PickunitRemainder = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsLabel13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLT_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.txtLT_WOZoneTypeTo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtLT_WOPalletNoTo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtLT_WOLocationTo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLT_WOPalletNoTo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLT_WOZoneTo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLT_WOZoneTo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblLT_ItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblLT_WOLocationTo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblLT_ActualQty = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabTrxFrom = New System.Windows.Forms.TabPage
        Me.tabTrxTo = New System.Windows.Forms.TabPage
        Me.tabTrx = New System.Windows.Forms.TabPage
        Me.tabDetails = New System.Windows.Forms.TabPage
        Me.cboD_ItemDisplayMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.btnD_Select = New WMS_RF3_ControlLibrary.CSButton
        Me.Label11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_Zone = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtD_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnD_Expand = New WMS_RF3_ControlLibrary.CSButton
        Me.Label25 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyBal = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label27 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyPicked = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label29 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label30 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyReq = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtD_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnD_Refresh = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwD_Listview = New System.Windows.Forms.ListView
        Me.lblD_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabTrxQty = New System.Windows.Forms.TabPage
        Me.btnTQ_Attr = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnTQ_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboTQ_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTQ_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Pick = New WMS_RF3_ControlLibrary.CSButton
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
        Me.tabAttribute4 = New System.Windows.Forms.TabPage
        Me.chkA4_Acknowledge = New System.Windows.Forms.CheckBox
        Me.txtA4_LineRemark = New System.Windows.Forms.TextBox
        Me.btnA4_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA4_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.lblA4_LineRemark = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabMobilePallet = New System.Windows.Forms.TabPage
        Me.btnD_Undo = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel41 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwD_MobilePalletContents = New System.Windows.Forms.ListView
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
        Me.tabTrxCarton = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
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
        Me.txtTSK_UOM = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnTSK_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTSK_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.chkTSK_BondedStatus = New System.Windows.Forms.CheckBox
        Me.txtTSK_Grade = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTSK_Qty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.lblTSK_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTSK_WOQtyOpen = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTSK_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabHeader2 = New System.Windows.Forms.TabPage
        Me.rbH_PickByWO = New System.Windows.Forms.RadioButton
        Me.rbH_PickBySO = New System.Windows.Forms.RadioButton
        Me.btnH_SONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_SONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtH_CustomerName = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.dtpH_DlvrDate = New WMS_RF3_ControlLibrary.CSDateTimePicker
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Customer = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tabLocationFrom.SuspendLayout()
        Me.tabLocationTo.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.tabTrxQty.SuspendLayout()
        Me.tabAttribute1.SuspendLayout()
        Me.tabAttribute2.SuspendLayout()
        Me.tabAttribute3.SuspendLayout()
        Me.tabAttribute4.SuspendLayout()
        Me.tabMobilePallet.SuspendLayout()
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
        Me.tabHeader2.SuspendLayout()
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
        Me.TabControl1.Controls.Add(Me.tabLocationFrom)
        Me.TabControl1.Controls.Add(Me.tabLocationTo)
        Me.TabControl1.Controls.Add(Me.tabTrxFrom)
        Me.TabControl1.Controls.Add(Me.tabTrxTo)
        Me.TabControl1.Controls.Add(Me.tabTrx)
        Me.TabControl1.Controls.Add(Me.tabDetails)
        Me.TabControl1.Controls.Add(Me.tabTrxQty)
        Me.TabControl1.Controls.Add(Me.tabAttribute1)
        Me.TabControl1.Controls.Add(Me.tabAttribute2)
        Me.TabControl1.Controls.Add(Me.tabAttribute3)
        Me.TabControl1.Controls.Add(Me.tabAttribute4)
        Me.TabControl1.Controls.Add(Me.tabMobilePallet)
        Me.TabControl1.Controls.Add(Me.tabHistory)
        Me.TabControl1.Controls.Add(Me.tabTrxSKU)
        Me.TabControl1.Controls.Add(Me.tabTrxSerial)
        Me.TabControl1.Controls.Add(Me.tabTrxItemSerial)
        Me.TabControl1.Controls.Add(Me.tabTrxCarton)
        Me.TabControl1.Controls.Add(Me.tabUndo)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.tabHeader2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 2
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.btnH_End)
        Me.tabHeader.Controls.Add(Me.btnH_RefreshStatus)
        Me.tabHeader.Controls.Add(Me.btnH_Start)
        Me.tabHeader.Controls.Add(Me.btnH_ClosePick)
        Me.tabHeader.Controls.Add(Me.txtH_Status)
        Me.tabHeader.Controls.Add(Me.txtH_WONo)
        Me.tabHeader.Controls.Add(Me.btnH_WONo)
        Me.tabHeader.Controls.Add(Me.txtH_Client)
        Me.tabHeader.Controls.Add(Me.btnH_Client)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Controls.Add(Me.Label8)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(240, 245)
        Me.tabHeader.Text = "Header"
        '
        'btnH_End
        '
        Me.btnH_End.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_End.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_End.HelpCaption = Nothing
        Me.btnH_End.HelpURL = Nothing
        Me.btnH_End.Location = New System.Drawing.Point(76, 142)
        Me.btnH_End.Name = "btnH_End"
        Me.btnH_End.Size = New System.Drawing.Size(155, 23)
        Me.btnH_End.TabIndex = 57
        Me.btnH_End.Text = "End Replenishment"
        '
        'btnH_RefreshStatus
        '
        Me.btnH_RefreshStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_RefreshStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_RefreshStatus.HelpCaption = Nothing
        Me.btnH_RefreshStatus.HelpURL = Nothing
        Me.btnH_RefreshStatus.Location = New System.Drawing.Point(76, 61)
        Me.btnH_RefreshStatus.Name = "btnH_RefreshStatus"
        Me.btnH_RefreshStatus.Size = New System.Drawing.Size(155, 23)
        Me.btnH_RefreshStatus.TabIndex = 56
        Me.btnH_RefreshStatus.Text = "Refresh Status"
        '
        'btnH_Start
        '
        Me.btnH_Start.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_Start.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Start.HelpCaption = Nothing
        Me.btnH_Start.HelpURL = Nothing
        Me.btnH_Start.Location = New System.Drawing.Point(78, 113)
        Me.btnH_Start.Name = "btnH_Start"
        Me.btnH_Start.Size = New System.Drawing.Size(155, 23)
        Me.btnH_Start.TabIndex = 55
        Me.btnH_Start.Text = "Start Replenishment"
        '
        'btnH_ClosePick
        '
        Me.btnH_ClosePick.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_ClosePick.BackColor = System.Drawing.Color.Red
        Me.btnH_ClosePick.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_ClosePick.HelpCaption = Nothing
        Me.btnH_ClosePick.HelpURL = Nothing
        Me.btnH_ClosePick.Location = New System.Drawing.Point(78, 208)
        Me.btnH_ClosePick.Name = "btnH_ClosePick"
        Me.btnH_ClosePick.Size = New System.Drawing.Size(71, 20)
        Me.btnH_ClosePick.TabIndex = 7
        Me.btnH_ClosePick.Text = "Close Pick"
        Me.btnH_ClosePick.Visible = False
        '
        'txtH_Status
        '
        Me.txtH_Status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Status.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Status.EscCodeEnabled = False
        Me.txtH_Status.HelpCaption = Nothing
        Me.txtH_Status.HelpURL = Nothing
        Me.txtH_Status.Location = New System.Drawing.Point(76, 34)
        Me.txtH_Status.Name = "txtH_Status"
        Me.txtH_Status.ReadOnly = True
        Me.txtH_Status.Size = New System.Drawing.Size(156, 21)
        Me.txtH_Status.TabIndex = 3
        Me.txtH_Status.Tag_Validating = ""
        Me.txtH_Status.Text2 = ""
        '
        'txtH_WONo
        '
        Me.txtH_WONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_WONo.BackColor = System.Drawing.Color.Red
        Me.txtH_WONo.EscCodeEnabled = False
        Me.txtH_WONo.HelpCaption = Nothing
        Me.txtH_WONo.HelpURL = Nothing
        Me.txtH_WONo.Location = New System.Drawing.Point(76, 181)
        Me.txtH_WONo.Name = "txtH_WONo"
        Me.txtH_WONo.Size = New System.Drawing.Size(157, 21)
        Me.txtH_WONo.TabIndex = 2
        Me.txtH_WONo.Tag_Validating = ""
        Me.txtH_WONo.Text2 = ""
        Me.txtH_WONo.Visible = False
        '
        'btnH_WONo
        '
        Me.btnH_WONo.BackColor = System.Drawing.Color.Red
        Me.btnH_WONo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_WONo.HelpCaption = Nothing
        Me.btnH_WONo.HelpURL = Nothing
        Me.btnH_WONo.Location = New System.Drawing.Point(5, 181)
        Me.btnH_WONo.Name = "btnH_WONo"
        Me.btnH_WONo.Size = New System.Drawing.Size(65, 21)
        Me.btnH_WONo.TabIndex = 51
        Me.btnH_WONo.Text = "WO #"
        Me.btnH_WONo.Visible = False
        '
        'txtH_Client
        '
        Me.txtH_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Client.EscCodeEnabled = False
        Me.txtH_Client.HelpCaption = Nothing
        Me.txtH_Client.HelpURL = Nothing
        Me.txtH_Client.Location = New System.Drawing.Point(78, 7)
        Me.txtH_Client.Name = "txtH_Client"
        Me.txtH_Client.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Client.TabIndex = 0
        Me.txtH_Client.Tag_Validating = ""
        Me.txtH_Client.Text2 = ""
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
        Me.btnH_Get.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'Label8
        '
        Me.Label8.HelpCaption = Nothing
        Me.Label8.HelpURL = Nothing
        Me.Label8.Location = New System.Drawing.Point(5, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 19)
        Me.Label8.Text = "Status"
        '
        'tabLocationFrom
        '
        Me.tabLocationFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tabLocationFrom.Controls.Add(Me.UpperCaseTextBox1)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_ItemNo)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_LocationFrom)
        Me.tabLocationFrom.Controls.Add(Me.btnLF_MoveToMobilePallet)
        Me.tabLocationFrom.Controls.Add(Me.lblLF_WOUOM_Pickunit)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_WOQtyOpen_Pickunit)
        Me.tabLocationFrom.Controls.Add(Me.lblLF_WOUOM_PickunitRemainder)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_WOQtyOpen_PickunitRemainder)
        Me.tabLocationFrom.Controls.Add(Me.lblTF_WOQty1)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_WOItemDescription)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_WOItemNo)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_WOZoneTypeFrom)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_WOPalletNoFrom)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_WOLocationFrom)
        Me.tabLocationFrom.Controls.Add(Me.lblLF_WOPalletNoFrom)
        Me.tabLocationFrom.Controls.Add(Me.lblLF_WOLocationFrom)
        Me.tabLocationFrom.Controls.Add(Me.txtLF_WOZoneFrom)
        Me.tabLocationFrom.Controls.Add(Me.lblLF_WOZoneFrom)
        Me.tabLocationFrom.Controls.Add(Me.lblTF_WOItemNo)
        Me.tabLocationFrom.Controls.Add(Me.lblLF_LocationFrom)
        Me.tabLocationFrom.Controls.Add(Me.lblLF_ItemNo)
        Me.tabLocationFrom.Location = New System.Drawing.Point(0, 0)
        Me.tabLocationFrom.Name = "tabLocationFrom"
        Me.tabLocationFrom.Size = New System.Drawing.Size(240, 245)
        Me.tabLocationFrom.Text = "Loc From"
        '
        'UpperCaseTextBox1
        '
        Me.UpperCaseTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox1.BackColor = System.Drawing.Color.White
        Me.UpperCaseTextBox1.EscCodeEnabled = False
        Me.UpperCaseTextBox1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.UpperCaseTextBox1.HelpCaption = Nothing
        Me.UpperCaseTextBox1.HelpURL = Nothing
        Me.UpperCaseTextBox1.Location = New System.Drawing.Point(50, 185)
        Me.UpperCaseTextBox1.Name = "UpperCaseTextBox1"
        Me.UpperCaseTextBox1.Size = New System.Drawing.Size(187, 19)
        Me.UpperCaseTextBox1.TabIndex = 249
        Me.UpperCaseTextBox1.Tag_Validating = ""
        Me.UpperCaseTextBox1.Text2 = ""
        '
        'txtLF_ItemNo
        '
        Me.txtLF_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_ItemNo.BackColor = System.Drawing.Color.White
        Me.txtLF_ItemNo.EscCodeEnabled = False
        Me.txtLF_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_ItemNo.HelpCaption = Nothing
        Me.txtLF_ItemNo.HelpURL = Nothing
        Me.txtLF_ItemNo.Location = New System.Drawing.Point(50, 163)
        Me.txtLF_ItemNo.Name = "txtLF_ItemNo"
        Me.txtLF_ItemNo.Size = New System.Drawing.Size(187, 19)
        Me.txtLF_ItemNo.TabIndex = 239
        Me.txtLF_ItemNo.Tag_Validating = ""
        Me.txtLF_ItemNo.Text2 = ""
        '
        'txtLF_LocationFrom
        '
        Me.txtLF_LocationFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_LocationFrom.BackColor = System.Drawing.Color.White
        Me.txtLF_LocationFrom.EscCodeEnabled = False
        Me.txtLF_LocationFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_LocationFrom.HelpCaption = Nothing
        Me.txtLF_LocationFrom.HelpURL = Nothing
        Me.txtLF_LocationFrom.Location = New System.Drawing.Point(50, 143)
        Me.txtLF_LocationFrom.Name = "txtLF_LocationFrom"
        Me.txtLF_LocationFrom.Size = New System.Drawing.Size(187, 19)
        Me.txtLF_LocationFrom.TabIndex = 231
        Me.txtLF_LocationFrom.Tag_Validating = ""
        Me.txtLF_LocationFrom.Text2 = ""
        '
        'btnLF_MoveToMobilePallet
        '
        Me.btnLF_MoveToMobilePallet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLF_MoveToMobilePallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnLF_MoveToMobilePallet.HelpCaption = Nothing
        Me.btnLF_MoveToMobilePallet.HelpURL = Nothing
        Me.btnLF_MoveToMobilePallet.Location = New System.Drawing.Point(50, 210)
        Me.btnLF_MoveToMobilePallet.Name = "btnLF_MoveToMobilePallet"
        Me.btnLF_MoveToMobilePallet.Size = New System.Drawing.Size(156, 20)
        Me.btnLF_MoveToMobilePallet.TabIndex = 230
        Me.btnLF_MoveToMobilePallet.Text = "Move To Mobile Pallet"
        '
        'lblLF_WOUOM_Pickunit
        '
        Me.lblLF_WOUOM_Pickunit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLF_WOUOM_Pickunit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLF_WOUOM_Pickunit.HelpCaption = Nothing
        Me.lblLF_WOUOM_Pickunit.HelpURL = Nothing
        Me.lblLF_WOUOM_Pickunit.Location = New System.Drawing.Point(149, 103)
        Me.lblLF_WOUOM_Pickunit.Name = "lblLF_WOUOM_Pickunit"
        Me.lblLF_WOUOM_Pickunit.Size = New System.Drawing.Size(61, 16)
        Me.lblLF_WOUOM_Pickunit.Text = "uom"
        '
        'txtLF_WOQtyOpen_Pickunit
        '
        Me.txtLF_WOQtyOpen_Pickunit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_WOQtyOpen_Pickunit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLF_WOQtyOpen_Pickunit.EscCodeEnabled = False
        Me.txtLF_WOQtyOpen_Pickunit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_WOQtyOpen_Pickunit.HelpCaption = Nothing
        Me.txtLF_WOQtyOpen_Pickunit.HelpURL = Nothing
        Me.txtLF_WOQtyOpen_Pickunit.Location = New System.Drawing.Point(50, 103)
        Me.txtLF_WOQtyOpen_Pickunit.Name = "txtLF_WOQtyOpen_Pickunit"
        Me.txtLF_WOQtyOpen_Pickunit.ReadOnly = True
        Me.txtLF_WOQtyOpen_Pickunit.Size = New System.Drawing.Size(93, 19)
        Me.txtLF_WOQtyOpen_Pickunit.TabIndex = 223
        Me.txtLF_WOQtyOpen_Pickunit.Tag_Validating = ""
        Me.txtLF_WOQtyOpen_Pickunit.Text2 = ""
        '
        'lblLF_WOUOM_PickunitRemainder
        '
        Me.lblLF_WOUOM_PickunitRemainder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLF_WOUOM_PickunitRemainder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLF_WOUOM_PickunitRemainder.HelpCaption = Nothing
        Me.lblLF_WOUOM_PickunitRemainder.HelpURL = Nothing
        Me.lblLF_WOUOM_PickunitRemainder.Location = New System.Drawing.Point(149, 123)
        Me.lblLF_WOUOM_PickunitRemainder.Name = "lblLF_WOUOM_PickunitRemainder"
        Me.lblLF_WOUOM_PickunitRemainder.Size = New System.Drawing.Size(61, 21)
        Me.lblLF_WOUOM_PickunitRemainder.Text = "uom"
        '
        'txtLF_WOQtyOpen_PickunitRemainder
        '
        Me.txtLF_WOQtyOpen_PickunitRemainder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_WOQtyOpen_PickunitRemainder.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLF_WOQtyOpen_PickunitRemainder.EscCodeEnabled = False
        Me.txtLF_WOQtyOpen_PickunitRemainder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_WOQtyOpen_PickunitRemainder.HelpCaption = Nothing
        Me.txtLF_WOQtyOpen_PickunitRemainder.HelpURL = Nothing
        Me.txtLF_WOQtyOpen_PickunitRemainder.Location = New System.Drawing.Point(50, 123)
        Me.txtLF_WOQtyOpen_PickunitRemainder.Name = "txtLF_WOQtyOpen_PickunitRemainder"
        Me.txtLF_WOQtyOpen_PickunitRemainder.ReadOnly = True
        Me.txtLF_WOQtyOpen_PickunitRemainder.Size = New System.Drawing.Size(93, 19)
        Me.txtLF_WOQtyOpen_PickunitRemainder.TabIndex = 222
        Me.txtLF_WOQtyOpen_PickunitRemainder.Tag_Validating = ""
        Me.txtLF_WOQtyOpen_PickunitRemainder.Text2 = ""
        '
        'lblTF_WOQty1
        '
        Me.lblTF_WOQty1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTF_WOQty1.HelpCaption = Nothing
        Me.lblTF_WOQty1.HelpURL = Nothing
        Me.lblTF_WOQty1.Location = New System.Drawing.Point(3, 103)
        Me.lblTF_WOQty1.Name = "lblTF_WOQty1"
        Me.lblTF_WOQty1.Size = New System.Drawing.Size(68, 21)
        Me.lblTF_WOQty1.Text = "Qty"
        '
        'txtLF_WOItemDescription
        '
        Me.txtLF_WOItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_WOItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLF_WOItemDescription.EscCodeEnabled = False
        Me.txtLF_WOItemDescription.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_WOItemDescription.HelpCaption = Nothing
        Me.txtLF_WOItemDescription.HelpURL = Nothing
        Me.txtLF_WOItemDescription.Location = New System.Drawing.Point(3, 83)
        Me.txtLF_WOItemDescription.Name = "txtLF_WOItemDescription"
        Me.txtLF_WOItemDescription.ReadOnly = True
        Me.txtLF_WOItemDescription.Size = New System.Drawing.Size(234, 19)
        Me.txtLF_WOItemDescription.TabIndex = 214
        Me.txtLF_WOItemDescription.Tag_Validating = Nothing
        Me.txtLF_WOItemDescription.Text2 = ""
        Me.txtLF_WOItemDescription.WordWrap = False
        '
        'txtLF_WOItemNo
        '
        Me.txtLF_WOItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_WOItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLF_WOItemNo.EscCodeEnabled = False
        Me.txtLF_WOItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_WOItemNo.HelpCaption = Nothing
        Me.txtLF_WOItemNo.HelpURL = Nothing
        Me.txtLF_WOItemNo.Location = New System.Drawing.Point(51, 63)
        Me.txtLF_WOItemNo.Name = "txtLF_WOItemNo"
        Me.txtLF_WOItemNo.Size = New System.Drawing.Size(186, 19)
        Me.txtLF_WOItemNo.TabIndex = 213
        Me.txtLF_WOItemNo.Tag_Validating = ""
        Me.txtLF_WOItemNo.Text2 = ""
        '
        'txtLF_WOZoneTypeFrom
        '
        Me.txtLF_WOZoneTypeFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_WOZoneTypeFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLF_WOZoneTypeFrom.EscCodeEnabled = False
        Me.txtLF_WOZoneTypeFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_WOZoneTypeFrom.HelpCaption = Nothing
        Me.txtLF_WOZoneTypeFrom.HelpURL = Nothing
        Me.txtLF_WOZoneTypeFrom.Location = New System.Drawing.Point(145, 3)
        Me.txtLF_WOZoneTypeFrom.Name = "txtLF_WOZoneTypeFrom"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
