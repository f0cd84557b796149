Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabStkCountRef = New System.Windows.Forms.TabPage
        Me.btnN_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtN_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.rbN_StockTake = New System.Windows.Forms.RadioButton
        Me.rbN_CycleCount = New System.Windows.Forms.RadioButton
        Me.lblStkCountNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtN_StockCountNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnN_Go = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnN_Stop = New WMS_RF3_ControlLibrary.CSButton
        Me.tabDetail = New System.Windows.Forms.TabPage
        Me.cboD_ItemDisplayMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.btnD_Refresh = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwD_Listview = New System.Windows.Forms.ListView
        Me.btnD_Select = New WMS_RF3_ControlLibrary.CSButton
        Me.btnD_More = New WMS_RF3_ControlLibrary.CSButton
        Me.btnD_ResetCount = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrxCount = New System.Windows.Forms.TabPage
        Me.Label1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_RecordNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTC_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_LotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_ExpiryDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.Label11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_MfgDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.Label12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTC_SystemQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblTC_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnTC_CountQty = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTC_CountQty = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTC_Update = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTC_Attr1 = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTC_Attr2 = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTC_Attr3 = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTC_Attr4 = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrxQty = New System.Windows.Forms.TabPage
        Me.btnTQ_Location = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTQ_Pallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboTQ_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnTQ_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_ItemNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.btnTQ_Grade = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.chkTQ_BondedStatus = New System.Windows.Forms.CheckBox
        Me.btnTQ_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_UOM = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblTQ_Qty = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTQ_Qty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.btnTQ_Update = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Remove = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwTQ_Listview = New System.Windows.Forms.ListView
        Me.cboT_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnT_CartonDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.txtT_CartonQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtT_LastCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_CartonCount = New WMS_RF3_ControlLibrary.CSTextBox
        Me.cboT_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnT_Add = New WMS_RF3_ControlLibrary.CSButton
        Me.txtT_LastSerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_SerialCount = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtT_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnT_Remove = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwS_Listview = New System.Windows.Forms.ListView
        Me.txtS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtS_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtS_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnC_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnS_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnP_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrxSKU = New System.Windows.Forms.TabPage
        Me.Panel_TSK = New System.Windows.Forms.Panel
        Me.cboTSK_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblTSK_SkuNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTSK_SkuNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwTSK_Listview = New System.Windows.Forms.ListView
        Me.Label13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTSK_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.btnTSK_Update = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTSK_ResetCount = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrxSerial = New System.Windows.Forms.TabPage
        Me.Panel_TS = New System.Windows.Forms.Panel
        Me.cboTS_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblTS_SerialNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwTS_Listview = New System.Windows.Forms.ListView
        Me.lblTS_TotalQty = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTS_ScanQtyTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.btnTS_Update = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTS_ResetCount = New WMS_RF3_ControlLibrary.CSButton
        Me.tabAttr1 = New System.Windows.Forms.TabPage
        Me.Label14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label15 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_LotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ExpiryDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.lblA1_ExpiryDateFormat = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label18 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_MfgDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.lblA1_MfgDateFormat = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemClass = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemColor = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label21 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemSize = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_CountryOrigin = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label23 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_CustomLotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabAttr2 = New System.Windows.Forms.TabPage
        Me.Label24 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemHeight = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.Label28 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemWidth = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.Label29 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemDepth = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.Label30 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_ItemWeight = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.Label31 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_PPQPacking = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_PPQQty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_CatchWeight = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_Owner = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabAttr3 = New System.Windows.Forms.TabPage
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
        Me.chkA3_KeepValues = New System.Windows.Forms.CheckBox
        Me.tabAttr4 = New System.Windows.Forms.TabPage
        Me.lblA4_LineRemark = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA4_LineRemark = New System.Windows.Forms.TextBox
        Me.chkA4_KeepValues = New System.Windows.Forms.CheckBox
        Me.btnN_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.btnN_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.TabControl1.SuspendLayout()
        Me.tabStkCountRef.SuspendLayout()
        Me.tabDetail.SuspendLayout()
        Me.tabTrxCount.SuspendLayout()
        Me.tabTrxQty.SuspendLayout()
        Me.tabTrxSKU.SuspendLayout()
        Me.Panel_TSK.SuspendLayout()
        Me.tabTrxSerial.SuspendLayout()
        Me.Panel_TS.SuspendLayout()
        Me.tabAttr1.SuspendLayout()
        Me.tabAttr2.SuspendLayout()
        Me.tabAttr3.SuspendLayout()
        Me.tabAttr4.SuspendLayout()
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
        Me.TabControl1.Controls.Add(Me.tabStkCountRef)
        Me.TabControl1.Controls.Add(Me.tabDetail)
        Me.TabControl1.Controls.Add(Me.tabTrxCount)
        Me.TabControl1.Controls.Add(Me.tabTrxQty)
        Me.TabControl1.Controls.Add(Me.tabTrxSKU)
        Me.TabControl1.Controls.Add(Me.tabTrxSerial)
        Me.TabControl1.Controls.Add(Me.tabAttr1)
        Me.TabControl1.Controls.Add(Me.tabAttr2)
        Me.TabControl1.Controls.Add(Me.tabAttr3)
        Me.TabControl1.Controls.Add(Me.tabAttr4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tabStkCountRef
        '
        Me.tabStkCountRef.Controls.Add(Me.btnN_Client)
        Me.tabStkCountRef.Controls.Add(Me.txtN_Client)
        Me.tabStkCountRef.Controls.Add(Me.rbN_StockTake)
        Me.tabStkCountRef.Controls.Add(Me.rbN_CycleCount)
        Me.tabStkCountRef.Controls.Add(Me.lblStkCountNo)
        Me.tabStkCountRef.Controls.Add(Me.txtN_StockCountNo)
        Me.tabStkCountRef.Controls.Add(Me.btnN_Go)
        Me.tabStkCountRef.Controls.Add(Me.PanelA)
        Me.tabStkCountRef.Controls.Add(Me.PanelB)
        Me.tabStkCountRef.Controls.Add(Me.btnN_Stop)
        Me.tabStkCountRef.Location = New System.Drawing.Point(0, 0)
        Me.tabStkCountRef.Name = "tabStkCountRef"
        Me.tabStkCountRef.Size = New System.Drawing.Size(232, 242)
        Me.tabStkCountRef.Text = "Stk Count"
        '
        'btnN_Client
        '
        Me.btnN_Client.Location = New System.Drawing.Point(3, 2)
        Me.btnN_Client.Name = "btnN_Client"
        Me.btnN_Client.Size = New System.Drawing.Size(62, 22)
        Me.btnN_Client.TabIndex = 0
        Me.btnN_Client.Text = "Client"
        '
        'txtN_Client
        '
        Me.txtN_Client.Location = New System.Drawing.Point(67, 2)
        Me.txtN_Client.Name = "txtN_Client"
        Me.txtN_Client.Size = New System.Drawing.Size(158, 22)
        Me.txtN_Client.TabIndex = 1
        '
        'rbN_StockTake
        '
        Me.rbN_StockTake.Location = New System.Drawing.Point(3, 26)
        Me.rbN_StockTake.Name = "rbN_StockTake"
        Me.rbN_StockTake.Size = New System.Drawing.Size(62, 22)
        Me.rbN_StockTake.TabIndex = 2
        Me.rbN_StockTake.Text = "Stock Take"
        '
        'rbN_CycleCount
        '
        Me.rbN_CycleCount.Location = New System.Drawing.Point(67, 26)
        Me.rbN_CycleCount.Name = "rbN_CycleCount"
        Me.rbN_CycleCount.Size = New System.Drawing.Size(158, 22)
        Me.rbN_CycleCount.TabIndex = 3
        Me.rbN_CycleCount.Text = "Cycle Count"
        '
        'lblStkCountNo
        '
        Me.lblStkCountNo.Location = New System.Drawing.Point(3, 50)
        Me.lblStkCountNo.Name = "lblStkCountNo"
        Me.lblStkCountNo.Size = New System.Drawing.Size(62, 22)
        Me.lblStkCountNo.Text = "Count #"
        '
        'txtN_StockCountNo
        '
        Me.txtN_StockCountNo.Location = New System.Drawing.Point(67, 50)
        Me.txtN_StockCountNo.Name = "txtN_StockCountNo"
        Me.txtN_StockCountNo.Size = New System.Drawing.Size(126, 22)
        Me.txtN_StockCountNo.TabIndex = 4
        '
        'btnN_Go
        '
        Me.btnN_Go.Location = New System.Drawing.Point(195, 50)
        Me.btnN_Go.Name = "btnN_Go"
        Me.btnN_Go.Size = New System.Drawing.Size(30, 22)
        Me.btnN_Go.TabIndex = 5
        Me.btnN_Go.Text = "Go"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnN_Clear)
        Me.PanelA.Location = New System.Drawing.Point(3, 74)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(54, 22)
        Me.PanelA.TabIndex = 6
        '
        'btnN_Clear
        '
        Me.btnN_Clear.Location = New System.Drawing.Point(0, 0)
        Me.btnN_Clear.Name = "btnN_Clear"
        Me.btnN_Clear.Size = New System.Drawing.Size(54, 22)
        Me.btnN_Clear.TabIndex = 0
        Me.btnN_Clear.Text = "Clear"
        '
        'PanelB
        '
        Me.PanelB.Controls.Add(Me.btnN_Get)
        Me.PanelB.Location = New System.Drawing.Point(59, 74)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(54, 22)
        Me.PanelB.TabIndex = 7
        '
        'btnN_Get
        '
        Me.btnN_Get.Location = New System.Drawing.Point(0, 0)
        Me.btnN_Get.Name = "btnN_Get"
        Me.btnN_Get.Size = New System.Drawing.Size(54, 22)
        Me.btnN_Get.TabIndex = 0
        Me.btnN_Get.Text = "Get"
        '
        'btnN_Stop
        '
        Me.btnN_Stop.Location = New System.Drawing.Point(115, 74)
        Me.btnN_Stop.Name = "btnN_Stop"
        Me.btnN_Stop.Size = New System.Drawing.Size(54, 22)
        Me.btnN_Stop.TabIndex = 8
        Me.btnN_Stop.Text = "Stop"
        '
        'tabDetail
        '
        Me.tabDetail.Controls.Add(Me.cboD_ItemDisplayMode)
        Me.tabDetail.Controls.Add(Me.btnD_Refresh)
        Me.tabDetail.Controls.Add(Me.lvwD_Listview)
        Me.tabDetail.Controls.Add(Me.btnD_Select)
        Me.tabDetail.Controls.Add(Me.btnD_More)
        Me.tabDetail.Controls.Add(Me.btnD_ResetCount)
        Me.tabDetail.Location = New System.Drawing.Point(0, 0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(232, 242)
        Me.tabDetail.Text = "Details"
        '
        'cboD_ItemDisplayMode
        '
        Me.cboD_ItemDisplayMode.Location = New System.Drawing.Point(3, 2)
        Me.cboD_ItemDisplayMode.Name = "cboD_ItemDisplayMode"
        Me.cboD_ItemDisplayMode.Items.AddRange(New Object() {"Uncounted", "Counted with Variance", "Counted", "All"})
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
        Me.lvwD_Listview.Size = New System.Drawing.Size(222, 160)
        Me.lvwD_Listview.TabIndex = 2
        Me.lvwD_Listview.FullRowSelect = True
        Me.lvwD_Listview.View = System.Windows.Forms.View.Details
        '
        'btnD_Select
        '
        Me.btnD_Select.Location = New System.Drawing.Point(3, 188)
        Me.btnD_Select.Name = "btnD_Select"
        Me.btnD_Select.Size = New System.Drawing.Size(62, 22)
        Me.btnD_Select.TabIndex = 3
        Me.btnD_Select.Text = "Select"
        '
        'btnD_More
        '
        Me.btnD_More.Location = New System.Drawing.Point(67, 188)
        Me.btnD_More.Name = "btnD_More"
        Me.btnD_More.Size = New System.Drawing.Size(78, 22)
        Me.btnD_More.TabIndex = 4
        Me.btnD_More.Text = "More"
        '
        'btnD_ResetCount
        '
        Me.btnD_ResetCount.Location = New System.Drawing.Point(147, 188)
        Me.btnD_ResetCount.Name = "btnD_ResetCount"
        Me.btnD_ResetCount.Size = New System.Drawing.Size(78, 22)
        Me.btnD_ResetCount.TabIndex = 5
        Me.btnD_ResetCount.Text = "Reset"
        '
        'tabTrxCount
        '
        Me.tabTrxCount.Controls.Add(Me.Label1)
        Me.tabTrxCount.Controls.Add(Me.txtTC_RecordNo)
        Me.tabTrxCount.Controls.Add(Me.Label2)
        Me.tabTrxCount.Controls.Add(Me.txtTC_Location)
        Me.tabTrxCount.Controls.Add(Me.Label3)
        Me.tabTrxCount.Controls.Add(Me.txtTC_PalletNo)
        Me.tabTrxCount.Controls.Add(Me.Label4)
        Me.tabTrxCount.Controls.Add(Me.txtTC_ItemNo)
        Me.tabTrxCount.Controls.Add(Me.txtTC_ItemDescription)
        Me.tabTrxCount.Controls.Add(Me.Label5)
        Me.tabTrxCount.Controls.Add(Me.txtTC_Grade)
        Me.tabTrxCount.Controls.Add(Me.Label6)
        Me.tabTrxCount.Controls.Add(Me.txtTC_LotNo)
        Me.tabTrxCount.Controls.Add(Me.Label7)
        Me.tabTrxCount.Controls.Add(Me.txtTC_BatchNo)
        Me.tabTrxCount.Controls.Add(Me.Label10)
        Me.tabTrxCount.Controls.Add(Me.txtTC_ExpiryDate)
        Me.tabTrxCount.Controls.Add(Me.Label11)
        Me.tabTrxCount.Controls.Add(Me.txtTC_MfgDate)
        Me.tabTrxCount.Controls.Add(Me.Label12)
        Me.tabTrxCount.Controls.Add(Me.txtTC_SystemQty)
        Me.tabTrxCount.Controls.Add(Me.lblTC_UOM)
        Me.tabTrxCount.Controls.Add(Me.btnTC_CountQty)
        Me.tabTrxCount.Controls.Add(Me.txtTC_CountQty)
        Me.tabTrxCount.Controls.Add(Me.btnTC_Update)
        Me.tabTrxCount.Controls.Add(Me.btnTC_Attr1)
        Me.tabTrxCount.Controls.Add(Me.btnTC_Attr2)
        Me.tabTrxCount.Controls.Add(Me.btnTC_Attr3)
        Me.tabTrxCount.Controls.Add(Me.btnTC_Attr4)
        Me.tabTrxCount.AutoScroll = True
        Me.tabTrxCount.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxCount.Name = "tabTrxCount"
        Me.tabTrxCount.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxCount.Text = "Trx (Count)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 22)
        Me.Label1.Text = "Record #"
        '
        'txtTC_RecordNo
        '
        Me.txtTC_RecordNo.Location = New System.Drawing.Point(67, 2)
        Me.txtTC_RecordNo.Name = "txtTC_RecordNo"
        Me.txtTC_RecordNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_RecordNo.TabIndex = 0
        Me.txtTC_RecordNo.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 22)
        Me.Label2.Text = "Location"
        '
        'txtTC_Location
        '
        Me.txtTC_Location.Location = New System.Drawing.Point(67, 26)
        Me.txtTC_Location.Name = "txtTC_Location"
        Me.txtTC_Location.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_Location.TabIndex = 1
        Me.txtTC_Location.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 22)
        Me.Label3.Text = "Pallet"
        '
        'txtTC_PalletNo
        '
        Me.txtTC_PalletNo.Location = New System.Drawing.Point(67, 50)
        Me.txtTC_PalletNo.Name = "txtTC_PalletNo"
        Me.txtTC_PalletNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_PalletNo.TabIndex = 2
        Me.txtTC_PalletNo.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 22)
        Me.Label4.Text = "Item No"
        '
        'txtTC_ItemNo
        '
        Me.txtTC_ItemNo.Location = New System.Drawing.Point(67, 74)
        Me.txtTC_ItemNo.Name = "txtTC_ItemNo"
        Me.txtTC_ItemNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_ItemNo.TabIndex = 3
        Me.txtTC_ItemNo.ReadOnly = True
        '
        'txtTC_ItemDescription
        '
        Me.txtTC_ItemDescription.Location = New System.Drawing.Point(3, 98)
        Me.txtTC_ItemDescription.Name = "txtTC_ItemDescription"
        Me.txtTC_ItemDescription.Size = New System.Drawing.Size(204, 34)
        Me.txtTC_ItemDescription.TabIndex = 4
        Me.txtTC_ItemDescription.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 22)
        Me.Label5.Text = "Grade"
        '
        'txtTC_Grade
        '
        Me.txtTC_Grade.Location = New System.Drawing.Point(67, 134)
        Me.txtTC_Grade.Name = "txtTC_Grade"
        Me.txtTC_Grade.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_Grade.TabIndex = 5
        Me.txtTC_Grade.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 22)
        Me.Label6.Text = "Lot No"
        '
        'txtTC_LotNo
        '
        Me.txtTC_LotNo.Location = New System.Drawing.Point(67, 158)
        Me.txtTC_LotNo.Name = "txtTC_LotNo"
        Me.txtTC_LotNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_LotNo.TabIndex = 6
        Me.txtTC_LotNo.ReadOnly = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 182)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 22)
        Me.Label7.Text = "Batch No"
        '
        'txtTC_BatchNo
        '
        Me.txtTC_BatchNo.Location = New System.Drawing.Point(67, 182)
        Me.txtTC_BatchNo.Name = "txtTC_BatchNo"
        Me.txtTC_BatchNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_BatchNo.TabIndex = 7
        Me.txtTC_BatchNo.ReadOnly = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 206)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 22)
        Me.Label10.Text = "Expiry"
        '
        'txtTC_ExpiryDate
        '
        Me.txtTC_ExpiryDate.Location = New System.Drawing.Point(67, 206)
        Me.txtTC_ExpiryDate.Name = "txtTC_ExpiryDate"
        Me.txtTC_ExpiryDate.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_ExpiryDate.TabIndex = 8
        Me.txtTC_ExpiryDate.ReadOnly = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(3, 230)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 22)
        Me.Label11.Text = "Mfg Date"
        '
        'txtTC_MfgDate
        '
        Me.txtTC_MfgDate.Location = New System.Drawing.Point(67, 230)
        Me.txtTC_MfgDate.Name = "txtTC_MfgDate"
        Me.txtTC_MfgDate.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_MfgDate.TabIndex = 9
        Me.txtTC_MfgDate.ReadOnly = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 254)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 22)
        Me.Label12.Text = "Sys Qty"
        '
        'txtTC_SystemQty
        '
        Me.txtTC_SystemQty.Location = New System.Drawing.Point(67, 254)
        Me.txtTC_SystemQty.Name = "txtTC_SystemQty"
        Me.txtTC_SystemQty.Size = New System.Drawing.Size(98, 22)
        Me.txtTC_SystemQty.TabIndex = 10
        Me.txtTC_SystemQty.ReadOnly = True
        '
        'lblTC_UOM
        '
        Me.lblTC_UOM.Location = New System.Drawing.Point(167, 254)
        Me.lblTC_UOM.Name = "lblTC_UOM"
        Me.lblTC_UOM.Size = New System.Drawing.Size(40, 22)
        Me.lblTC_UOM.Text = ""
        '
        'btnTC_CountQty
        '
        Me.btnTC_CountQty.Location = New System.Drawing.Point(3, 278)
        Me.btnTC_CountQty.Name = "btnTC_CountQty"
        Me.btnTC_CountQty.Size = New System.Drawing.Size(62, 22)
        Me.btnTC_CountQty.TabIndex = 11
        Me.btnTC_CountQty.Text = "Count Qty"
        '
        'txtTC_CountQty
        '
        Me.txtTC_CountQty.Location = New System.Drawing.Point(67, 278)
        Me.txtTC_CountQty.Name = "txtTC_CountQty"
        Me.txtTC_CountQty.Size = New System.Drawing.Size(140, 22)
        Me.txtTC_CountQty.TabIndex = 12
        '
        'btnTC_Update
        '
        Me.btnTC_Update.Location = New System.Drawing.Point(3, 302)
        Me.btnTC_Update.Name = "btnTC_Update"
        Me.btnTC_Update.Size = New System.Drawing.Size(62, 22)
        Me.btnTC_Update.TabIndex = 13
        Me.btnTC_Update.Text = "Update"
        '
        'btnTC_Attr1
        '
        Me.btnTC_Attr1.Location = New System.Drawing.Point(67, 302)
        Me.btnTC_Attr1.Name = "btnTC_Attr1"
        Me.btnTC_Attr1.Size = New System.Drawing.Size(28, 22)
        Me.btnTC_Attr1.TabIndex = 14
        Me.btnTC_Attr1.Text = "A1"
        '
        'btnTC_Attr2
        '
        Me.btnTC_Attr2.Location = New System.Drawing.Point(97, 302)
        Me.btnTC_Attr2.Name = "btnTC_Attr2"
        Me.btnTC_Attr2.Size = New System.Drawing.Size(28, 22)
        Me.btnTC_Attr2.TabIndex = 15
        Me.btnTC_Attr2.Text = "A2"
        '
        'btnTC_Attr3
        '
        Me.btnTC_Attr3.Location = New System.Drawing.Point(127, 302)
        Me.btnTC_Attr3.Name = "btnTC_Attr3"
        Me.btnTC_Attr3.Size = New System.Drawing.Size(28, 22)
        Me.btnTC_Attr3.TabIndex = 16
        Me.btnTC_Attr3.Text = "A3"
        '
        'btnTC_Attr4
        '
        Me.btnTC_Attr4.Location = New System.Drawing.Point(157, 302)
        Me.btnTC_Attr4.Name = "btnTC_Attr4"
        Me.btnTC_Attr4.Size = New System.Drawing.Size(28, 22)
        Me.btnTC_Attr4.TabIndex = 17
        Me.btnTC_Attr4.Text = "A4"
        '
        'tabTrxQty
        '
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Location)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_Location)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Pallet)
        Me.tabTrxQty.Controls.Add(Me.cboTQ_PalletNo)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_NewPallet)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_ViewPallet)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_ItemNo)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_ItemNo)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_ItemDescription)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Grade)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_Grade)
        Me.tabTrxQty.Controls.Add(Me.chkTQ_BondedStatus)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_UOM)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_UOM)
        Me.tabTrxQty.Controls.Add(Me.lblTQ_Qty)
        Me.tabTrxQty.Controls.Add(Me.txtTQ_Qty)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Update)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Remove)
        Me.tabTrxQty.Controls.Add(Me.lvwTQ_Listview)
        Me.tabTrxQty.Controls.Add(Me.cboT_CartonNo)
        Me.tabTrxQty.Controls.Add(Me.btnT_CartonDetails)
        Me.tabTrxQty.Controls.Add(Me.txtT_CartonQty)
        Me.tabTrxQty.Controls.Add(Me.txtT_LastCartonNo)
        Me.tabTrxQty.Controls.Add(Me.txtT_CartonCount)
        Me.tabTrxQty.Controls.Add(Me.cboT_SerialNo)
        Me.tabTrxQty.Controls.Add(Me.btnT_Add)
        Me.tabTrxQty.Controls.Add(Me.txtT_LastSerialNo)
        Me.tabTrxQty.Controls.Add(Me.txtT_SerialCount)
        Me.tabTrxQty.Controls.Add(Me.txtT_Location)
        Me.tabTrxQty.Controls.Add(Me.btnT_Remove)
        Me.tabTrxQty.Controls.Add(Me.lvwS_Listview)
        Me.tabTrxQty.Controls.Add(Me.txtS_SerialNo)
        Me.tabTrxQty.Controls.Add(Me.txtS_CartonNo)
        Me.tabTrxQty.Controls.Add(Me.txtS_PalletNo)
        Me.tabTrxQty.Controls.Add(Me.btnC_Back)
        Me.tabTrxQty.Controls.Add(Me.btnS_Back)
        Me.tabTrxQty.Controls.Add(Me.btnP_Back)
        Me.tabTrxQty.AutoScroll = True
        Me.tabTrxQty.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxQty.Name = "tabTrxQty"
        Me.tabTrxQty.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxQty.Text = "Trx (Qty)"
        '
        'btnTQ_Location
        '
        Me.btnTQ_Location.Location = New System.Drawing.Point(3, 2)
        Me.btnTQ_Location.Name = "btnTQ_Location"
        Me.btnTQ_Location.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_Location.TabIndex = 0
        Me.btnTQ_Location.Text = "Location"
        '
        'txtTQ_Location
        '
        Me.txtTQ_Location.Location = New System.Drawing.Point(67, 2)
        Me.txtTQ_Location.Name = "txtTQ_Location"
        Me.txtTQ_Location.Size = New System.Drawing.Size(140, 22)
        Me.txtTQ_Location.TabIndex = 1
        '
        'btnTQ_Pallet
        '
        Me.btnTQ_Pallet.Location = New System.Drawing.Point(3, 26)
        Me.btnTQ_Pallet.Name = "btnTQ_Pallet"
        Me.btnTQ_Pallet.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_Pallet.TabIndex = 2
        Me.btnTQ_Pallet.Text = "Pallet"
        '
        'cboTQ_PalletNo
        '
        Me.cboTQ_PalletNo.Location = New System.Drawing.Point(67, 26)
        Me.cboTQ_PalletNo.Name = "cboTQ_PalletNo"
        Me.cboTQ_PalletNo.Size = New System.Drawing.Size(84, 22)
        Me.cboTQ_PalletNo.TabIndex = 3
        '
        'btnTQ_NewPallet
        '
        Me.btnTQ_NewPallet.Location = New System.Drawing.Point(153, 26)
        Me.btnTQ_NewPallet.Name = "btnTQ_NewPallet"
        Me.btnTQ_NewPallet.Size = New System.Drawing.Size(24, 22)
        Me.btnTQ_NewPallet.TabIndex = 4
        Me.btnTQ_NewPallet.Text = "N"
        '
        'btnTQ_ViewPallet
        '
        Me.btnTQ_ViewPallet.Location = New System.Drawing.Point(179, 26)
        Me.btnTQ_ViewPallet.Name = "btnTQ_ViewPallet"
        Me.btnTQ_ViewPallet.Size = New System.Drawing.Size(28, 22)
        Me.btnTQ_ViewPallet.TabIndex = 5
        Me.btnTQ_ViewPallet.Text = "P#"
        '
        'btnTQ_ItemNo
        '
        Me.btnTQ_ItemNo.Location = New System.Drawing.Point(3, 50)
        Me.btnTQ_ItemNo.Name = "btnTQ_ItemNo"
        Me.btnTQ_ItemNo.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_ItemNo.TabIndex = 6
        Me.btnTQ_ItemNo.Text = "Item"
        '
        'txtTQ_ItemNo
        '
        Me.txtTQ_ItemNo.Location = New System.Drawing.Point(67, 50)
        Me.txtTQ_ItemNo.Name = "txtTQ_ItemNo"
        Me.txtTQ_ItemNo.Size = New System.Drawing.Size(140, 22)
        Me.txtTQ_ItemNo.TabIndex = 7
        '
        'txtTQ_ItemDescription
        '
        Me.txtTQ_ItemDescription.Location = New System.Drawing.Point(3, 74)
        Me.txtTQ_ItemDescription.Name = "txtTQ_ItemDescription"
        Me.txtTQ_ItemDescription.Size = New System.Drawing.Size(204, 34)
        Me.txtTQ_ItemDescription.TabIndex = 8
        Me.txtTQ_ItemDescription.ReadOnly = True
        '
        'btnTQ_Grade
        '
        Me.btnTQ_Grade.Location = New System.Drawing.Point(3, 110)
        Me.btnTQ_Grade.Name = "btnTQ_Grade"
        Me.btnTQ_Grade.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_Grade.TabIndex = 9
        Me.btnTQ_Grade.Text = "Grade"
        '
        'txtTQ_Grade
        '
        Me.txtTQ_Grade.Location = New System.Drawing.Point(67, 110)
        Me.txtTQ_Grade.Name = "txtTQ_Grade"
        Me.txtTQ_Grade.Size = New System.Drawing.Size(74, 22)
        Me.txtTQ_Grade.TabIndex = 10
        '
        'chkTQ_BondedStatus
        '
        Me.chkTQ_BondedStatus.Location = New System.Drawing.Point(143, 110)
        Me.chkTQ_BondedStatus.Name = "chkTQ_BondedStatus"
        Me.chkTQ_BondedStatus.Size = New System.Drawing.Size(64, 22)
        Me.chkTQ_BondedStatus.TabIndex = 11
        Me.chkTQ_BondedStatus.Text = "Bonded"
        '
        'btnTQ_UOM
        '
        Me.btnTQ_UOM.Location = New System.Drawing.Point(3, 134)
        Me.btnTQ_UOM.Name = "btnTQ_UOM"
        Me.btnTQ_UOM.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_UOM.TabIndex = 12
        Me.btnTQ_UOM.Text = "UOM"
        '
        'txtTQ_UOM
        '
        Me.txtTQ_UOM.Location = New System.Drawing.Point(67, 134)
        Me.txtTQ_UOM.Name = "txtTQ_UOM"
        Me.txtTQ_UOM.Size = New System.Drawing.Size(140, 22)
        Me.txtTQ_UOM.TabIndex = 13
        '
        'lblTQ_Qty
        '
        Me.lblTQ_Qty.Location = New System.Drawing.Point(3, 158)
        Me.lblTQ_Qty.Name = "lblTQ_Qty"
        Me.lblTQ_Qty.Size = New System.Drawing.Size(62, 22)
        Me.lblTQ_Qty.Text = "Qty"
        '
        'txtTQ_Qty
        '
        Me.txtTQ_Qty.Location = New System.Drawing.Point(67, 158)
        Me.txtTQ_Qty.Name = "txtTQ_Qty"
        Me.txtTQ_Qty.Size = New System.Drawing.Size(140, 22)
        Me.txtTQ_Qty.TabIndex = 14
        '
        'btnTQ_Update
        '
        Me.btnTQ_Update.Location = New System.Drawing.Point(3, 182)
        Me.btnTQ_Update.Name = "btnTQ_Update"
        Me.btnTQ_Update.Size = New System.Drawing.Size(62, 22)
        Me.btnTQ_Update.TabIndex = 15
        Me.btnTQ_Update.Text = "Update"
        '
        'btnTQ_Remove
        '
        Me.btnTQ_Remove.Location = New System.Drawing.Point(67, 182)
        Me.btnTQ_Remove.Name = "btnTQ_Remove"
        Me.btnTQ_Remove.Size = New System.Drawing.Size(140, 22)
        Me.btnTQ_Remove.TabIndex = 16
        Me.btnTQ_Remove.Text = "Remove"
        '
        'lvwTQ_Listview
        '
        Me.lvwTQ_Listview.Location = New System.Drawing.Point(3, 206)
        Me.lvwTQ_Listview.Name = "lvwTQ_Listview"
        Me.lvwTQ_Listview.Size = New System.Drawing.Size(204, 80)
        Me.lvwTQ_Listview.TabIndex = 17
        Me.lvwTQ_Listview.FullRowSelect = True
        Me.lvwTQ_Listview.View = System.Windows.Forms.View.Details
        '
        'cboT_CartonNo
        '
        Me.cboT_CartonNo.Location = New System.Drawing.Point(3, 290)
        Me.cboT_CartonNo.Name = "cboT_CartonNo"
        Me.cboT_CartonNo.Size = New System.Drawing.Size(140, 22)
        Me.cboT_CartonNo.TabIndex = 18
        '
        'btnT_CartonDetails
        '
        Me.btnT_CartonDetails.Location = New System.Drawing.Point(145, 290)
        Me.btnT_CartonDetails.Name = "btnT_CartonDetails"
        Me.btnT_CartonDetails.Size = New System.Drawing.Size(28, 22)
        Me.btnT_CartonDetails.TabIndex = 19
        Me.btnT_CartonDetails.Text = "?"
        '
        'txtT_CartonQty
        '
        Me.txtT_CartonQty.Location = New System.Drawing.Point(175, 290)
        Me.txtT_CartonQty.Name = "txtT_CartonQty"
        Me.txtT_CartonQty.Size = New System.Drawing.Size(32, 22)
        Me.txtT_CartonQty.TabIndex = 20
        Me.txtT_CartonQty.ReadOnly = True
        '
        'txtT_LastCartonNo
        '
        Me.txtT_LastCartonNo.Location = New System.Drawing.Point(3, 314)
        Me.txtT_LastCartonNo.Name = "txtT_LastCartonNo"
        Me.txtT_LastCartonNo.Size = New System.Drawing.Size(140, 22)
        Me.txtT_LastCartonNo.TabIndex = 21
        Me.txtT_LastCartonNo.ReadOnly = True
        '
        'txtT_CartonCount
        '
        Me.txtT_CartonCount.Location = New System.Drawing.Point(145, 314)
        Me.txtT_CartonCount.Name = "txtT_CartonCount"
        Me.txtT_CartonCount.Size = New System.Drawing.Size(62, 22)
        Me.txtT_CartonCount.TabIndex = 22
        Me.txtT_CartonCount.ReadOnly = True
        '
        'cboT_SerialNo
        '
        Me.cboT_SerialNo.Location = New System.Drawing.Point(3, 338)
        Me.cboT_SerialNo.Name = "cboT_SerialNo"
        Me.cboT_SerialNo.Size = New System.Drawing.Size(140, 22)
        Me.cboT_SerialNo.TabIndex = 23
        '
        'btnT_Add
        '
        Me.btnT_Add.Location = New System.Drawing.Point(145, 338)
        Me.btnT_Add.Name = "btnT_Add"
        Me.btnT_Add.Size = New System.Drawing.Size(62, 22)
        Me.btnT_Add.TabIndex = 24
        Me.btnT_Add.Text = "Add"
        '
        'txtT_LastSerialNo
        '
        Me.txtT_LastSerialNo.Location = New System.Drawing.Point(3, 362)
        Me.txtT_LastSerialNo.Name = "txtT_LastSerialNo"
        Me.txtT_LastSerialNo.Size = New System.Drawing.Size(140, 22)
        Me.txtT_LastSerialNo.TabIndex = 25
        Me.txtT_LastSerialNo.ReadOnly = True
        '
        'txtT_SerialCount
        '
        Me.txtT_SerialCount.Location = New System.Drawing.Point(145, 362)
        Me.txtT_SerialCount.Name = "txtT_SerialCount"
        Me.txtT_SerialCount.Size = New System.Drawing.Size(62, 22)
        Me.txtT_SerialCount.TabIndex = 26
        Me.txtT_SerialCount.ReadOnly = True
        '
        'txtT_Location
        '
        Me.txtT_Location.Location = New System.Drawing.Point(3, 386)
        Me.txtT_Location.Name = "txtT_Location"
        Me.txtT_Location.Size = New System.Drawing.Size(140, 22)
        Me.txtT_Location.TabIndex = 27
        Me.txtT_Location.ReadOnly = True
        '
        'btnT_Remove
        '
        Me.btnT_Remove.Location = New System.Drawing.Point(145, 386)
        Me.btnT_Remove.Name = "btnT_Remove"
        Me.btnT_Remove.Size = New System.Drawing.Size(62, 22)
        Me.btnT_Remove.TabIndex = 28
        Me.btnT_Remove.Text = "Remove"
        '
        'lvwS_Listview
        '
        Me.lvwS_Listview.Location = New System.Drawing.Point(3, 410)
        Me.lvwS_Listview.Name = "lvwS_Listview"
        Me.lvwS_Listview.Size = New System.Drawing.Size(204, 60)
        Me.lvwS_Listview.TabIndex = 29
        Me.lvwS_Listview.FullRowSelect = True
        Me.lvwS_Listview.View = System.Windows.Forms.View.Details
        '
        'txtS_SerialNo
        '
        Me.txtS_SerialNo.Location = New System.Drawing.Point(3, 472)
        Me.txtS_SerialNo.Name = "txtS_SerialNo"
        Me.txtS_SerialNo.Size = New System.Drawing.Size(204, 22)
        Me.txtS_SerialNo.TabIndex = 30
        Me.txtS_SerialNo.ReadOnly = True
        '
        'txtS_CartonNo
        '
        Me.txtS_CartonNo.Location = New System.Drawing.Point(3, 496)
        Me.txtS_CartonNo.Name = "txtS_CartonNo"
        Me.txtS_CartonNo.Size = New System.Drawing.Size(204, 22)
        Me.txtS_CartonNo.TabIndex = 31
        Me.txtS_CartonNo.ReadOnly = True
        '
        'txtS_PalletNo
        '
        Me.txtS_PalletNo.Location = New System.Drawing.Point(3, 520)
        Me.txtS_PalletNo.Name = "txtS_PalletNo"
        Me.txtS_PalletNo.Size = New System.Drawing.Size(204, 22)
        Me.txtS_PalletNo.TabIndex = 32
        Me.txtS_PalletNo.ReadOnly = True
        '
        'btnC_Back
        '
        Me.btnC_Back.Location = New System.Drawing.Point(3, 544)
        Me.btnC_Back.Name = "btnC_Back"
        Me.btnC_Back.Size = New System.Drawing.Size(62, 22)
        Me.btnC_Back.TabIndex = 33
        Me.btnC_Back.Text = "Back"
        '
        'btnS_Back
        '
        Me.btnS_Back.Location = New System.Drawing.Point(67, 544)
        Me.btnS_Back.Name = "btnS_Back"
        Me.btnS_Back.Size = New System.Drawing.Size(62, 22)
        Me.btnS_Back.TabIndex = 34
        Me.btnS_Back.Text = "Back"
        '
        'btnP_Back
        '
        Me.btnP_Back.Location = New System.Drawing.Point(131, 544)
        Me.btnP_Back.Name = "btnP_Back"
        Me.btnP_Back.Size = New System.Drawing.Size(62, 22)
        Me.btnP_Back.TabIndex = 35
        Me.btnP_Back.Text = "Back"
        '
        'tabTrxSKU
        '
        Me.tabTrxSKU.Controls.Add(Me.Panel_TSK)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Update)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_ResetCount)
        Me.tabTrxSKU.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxSKU.Name = "tabTrxSKU"
        Me.tabTrxSKU.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxSKU.Text = "Trx (SKU)"
        '
        'Panel_TSK
        '
        Me.Panel_TSK.Controls.Add(Me.cboTSK_ActionMode)
        Me.Panel_TSK.Controls.Add(Me.lblTSK_SkuNo)
        Me.Panel_TSK.Controls.Add(Me.txtTSK_SkuNo)
        Me.Panel_TSK.Controls.Add(Me.lvwTSK_Listview)
        Me.Panel_TSK.Controls.Add(Me.Label13)
        Me.Panel_TSK.Controls.Add(Me.txtTSK_ScanQtyTotal)
        Me.Panel_TSK.Location = New System.Drawing.Point(0, 2)
        Me.Panel_TSK.Name = "Panel_TSK"
        Me.Panel_TSK.Size = New System.Drawing.Size(228, 188)
        Me.Panel_TSK.TabIndex = 0
        '
        'cboTSK_ActionMode
        '
        Me.cboTSK_ActionMode.Location = New System.Drawing.Point(3, 2)
        Me.cboTSK_ActionMode.Name = "cboTSK_ActionMode"
        Me.cboTSK_ActionMode.Items.AddRange(New Object() {"ADD", "DEL"})
        Me.cboTSK_ActionMode.Size = New System.Drawing.Size(222, 22)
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
        Me.txtTSK_SkuNo.Size = New System.Drawing.Size(158, 22)
        Me.txtTSK_SkuNo.TabIndex = 1
        '
        'lvwTSK_Listview
        '
        Me.lvwTSK_Listview.Location = New System.Drawing.Point(3, 50)
        Me.lvwTSK_Listview.Name = "lvwTSK_Listview"
        Me.lvwTSK_Listview.Size = New System.Drawing.Size(222, 110)
        Me.lvwTSK_Listview.TabIndex = 2
        Me.lvwTSK_Listview.FullRowSelect = True
        Me.lvwTSK_Listview.View = System.Windows.Forms.View.Details
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 162)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 22)
        Me.Label13.Text = "Total"
        '
        'txtTSK_ScanQtyTotal
        '
        Me.txtTSK_ScanQtyTotal.Location = New System.Drawing.Point(67, 162)
        Me.txtTSK_ScanQtyTotal.Name = "txtTSK_ScanQtyTotal"
        Me.txtTSK_ScanQtyTotal.Size = New System.Drawing.Size(158, 22)
        Me.txtTSK_ScanQtyTotal.TabIndex = 3
        Me.txtTSK_ScanQtyTotal.ReadOnly = True
        '
        'btnTSK_Update
        '
        Me.btnTSK_Update.Location = New System.Drawing.Point(3, 192)
        Me.btnTSK_Update.Name = "btnTSK_Update"
        Me.btnTSK_Update.Size = New System.Drawing.Size(62, 22)
        Me.btnTSK_Update.TabIndex = 1
        Me.btnTSK_Update.Text = "Update"
        '
        'btnTSK_ResetCount
        '
        Me.btnTSK_ResetCount.Location = New System.Drawing.Point(67, 192)
        Me.btnTSK_ResetCount.Name = "btnTSK_ResetCount"
        Me.btnTSK_ResetCount.Size = New System.Drawing.Size(158, 22)
        Me.btnTSK_ResetCount.TabIndex = 2
        Me.btnTSK_ResetCount.Text = "Reset"
        '
        'tabTrxSerial
        '
        Me.tabTrxSerial.Controls.Add(Me.Panel_TS)
        Me.tabTrxSerial.Controls.Add(Me.btnTS_Update)
        Me.tabTrxSerial.Controls.Add(Me.btnTS_ResetCount)
        Me.tabTrxSerial.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxSerial.Name = "tabTrxSerial"
        Me.tabTrxSerial.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxSerial.Text = "Trx (Serial)"
        '
        'Panel_TS
        '
        Me.Panel_TS.Controls.Add(Me.cboTS_ActionMode)
        Me.Panel_TS.Controls.Add(Me.lblTS_SerialNo)
        Me.Panel_TS.Controls.Add(Me.txtTS_SerialNo)
        Me.Panel_TS.Controls.Add(Me.lvwTS_Listview)
        Me.Panel_TS.Controls.Add(Me.lblTS_TotalQty)
        Me.Panel_TS.Controls.Add(Me.txtTS_ScanQtyTotal)
        Me.Panel_TS.Location = New System.Drawing.Point(0, 2)
        Me.Panel_TS.Name = "Panel_TS"
        Me.Panel_TS.Size = New System.Drawing.Size(228, 188)
        Me.Panel_TS.TabIndex = 0
        '
        'cboTS_ActionMode
        '
        Me.cboTS_ActionMode.Location = New System.Drawing.Point(3, 2)
        Me.cboTS_ActionMode.Name = "cboTS_ActionMode"
        Me.cboTS_ActionMode.Items.AddRange(New Object() {"ADD", "DEL"})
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
        Me.lvwTS_Listview.Size = New System.Drawing.Size(222, 110)
        Me.lvwTS_Listview.TabIndex = 2
        Me.lvwTS_Listview.FullRowSelect = True
        Me.lvwTS_Listview.View = System.Windows.Forms.View.Details
        '
        'lblTS_TotalQty
        '
        Me.lblTS_TotalQty.Location = New System.Drawing.Point(3, 162)
        Me.lblTS_TotalQty.Name = "lblTS_TotalQty"
        Me.lblTS_TotalQty.Size = New System.Drawing.Size(62, 22)
        Me.lblTS_TotalQty.Text = "Total"
        '
        'txtTS_ScanQtyTotal
        '
        Me.txtTS_ScanQtyTotal.Location = New System.Drawing.Point(67, 162)
        Me.txtTS_ScanQtyTotal.Name = "txtTS_ScanQtyTotal"
        Me.txtTS_ScanQtyTotal.Size = New System.Drawing.Size(158, 22)
        Me.txtTS_ScanQtyTotal.TabIndex = 3
        Me.txtTS_ScanQtyTotal.ReadOnly = True
        '
        'btnTS_Update
        '
        Me.btnTS_Update.Location = New System.Drawing.Point(3, 192)
        Me.btnTS_Update.Name = "btnTS_Update"
        Me.btnTS_Update.Size = New System.Drawing.Size(62, 22)
        Me.btnTS_Update.TabIndex = 1
        Me.btnTS_Update.Text = "Update"
        '
        'btnTS_ResetCount
        '
        Me.btnTS_ResetCount.Location = New System.Drawing.Point(67, 192)
        Me.btnTS_ResetCount.Name = "btnTS_ResetCount"
        Me.btnTS_ResetCount.Size = New System.Drawing.Size(158, 22)
        Me.btnTS_ResetCount.TabIndex = 2
        Me.btnTS_ResetCount.Text = "Reset"
        '
        'tabAttr1
        '
        Me.tabAttr1.Controls.Add(Me.Label14)
        Me.tabAttr1.Controls.Add(Me.txtA1_BatchNo)
        Me.tabAttr1.Controls.Add(Me.Label15)
        Me.tabAttr1.Controls.Add(Me.txtA1_LotNo)
        Me.tabAttr1.Controls.Add(Me.Label16)
        Me.tabAttr1.Controls.Add(Me.txtA1_ExpiryDate)
        Me.tabAttr1.Controls.Add(Me.lblA1_ExpiryDateFormat)
        Me.tabAttr1.Controls.Add(Me.Label18)
        Me.tabAttr1.Controls.Add(Me.txtA1_MfgDate)
        Me.tabAttr1.Controls.Add(Me.lblA1_MfgDateFormat)
        Me.tabAttr1.Controls.Add(Me.Label19)
        Me.tabAttr1.Controls.Add(Me.txtA1_ItemClass)
        Me.tabAttr1.Controls.Add(Me.Label20)
        Me.tabAttr1.Controls.Add(Me.txtA1_ItemColor)
        Me.tabAttr1.Controls.Add(Me.Label21)
        Me.tabAttr1.Controls.Add(Me.txtA1_ItemSize)
        Me.tabAttr1.Controls.Add(Me.Label22)
        Me.tabAttr1.Controls.Add(Me.txtA1_CountryOrigin)
        Me.tabAttr1.Controls.Add(Me.Label23)
        Me.tabAttr1.Controls.Add(Me.txtA1_CustomLotNo)
        Me.tabAttr1.Location = New System.Drawing.Point(0, 0)
        Me.tabAttr1.Name = "tabAttr1"
        Me.tabAttr1.Size = New System.Drawing.Size(232, 242)
        Me.tabAttr1.Text = "Attr 1"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 22)
        Me.Label14.Text = "Batch No"
        '
        'txtA1_BatchNo
        '
        Me.txtA1_BatchNo.Location = New System.Drawing.Point(67, 2)
        Me.txtA1_BatchNo.Name = "txtA1_BatchNo"
        Me.txtA1_BatchNo.Size = New System.Drawing.Size(158, 22)
        Me.txtA1_BatchNo.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 22)
        Me.Label15.Text = "Lot No"
        '
        'txtA1_LotNo
        '
        Me.txtA1_LotNo.Location = New System.Drawing.Point(67, 26)
        Me.txtA1_LotNo.Name = "txtA1_LotNo"
        Me.txtA1_LotNo.Size = New System.Drawing.Size(158, 22)
        Me.txtA1_LotNo.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 22)
        Me.Label16.Text = "Expiry"
        '
        'txtA1_ExpiryDate
        '
        Me.txtA1_ExpiryDate.Location = New System.Drawing.Point(67, 50)
        Me.txtA1_ExpiryDate.Name = "txtA1_ExpiryDate"
        Me.txtA1_ExpiryDate.Size = New System.Drawing.Size(92, 22)
        Me.txtA1_ExpiryDate.TabIndex = 2
        '
        'lblA1_ExpiryDateFormat
        '
        Me.lblA1_ExpiryDateFormat.Location = New System.Drawing.Point(161, 50)
        Me.lblA1_ExpiryDateFormat.Name = "lblA1_ExpiryDateFormat"
        Me.lblA1_ExpiryDateFormat.Size = New System.Drawing.Size(64, 22)
        Me.lblA1_ExpiryDateFormat.Text = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(3, 74)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 22)
        Me.Label18.Text = "Mfg Date"
        '
        'txtA1_MfgDate
        '
        Me.txtA1_MfgDate.Location = New System.Drawing.Point(67, 74)
        Me.txtA1_MfgDate.Name = "txtA1_MfgDate"
        Me.txtA1_MfgDate.Size = New System.Drawing.Size(92, 22)
        Me.txtA1_MfgDate.TabIndex = 3
        '
        'lblA1_MfgDateFormat
        '
        Me.lblA1_MfgDateFormat.Location = New System.Drawing.Point(161, 74)
        Me.lblA1_MfgDateFormat.Name = "lblA1_MfgDateFormat"
        Me.lblA1_MfgDateFormat.Size = New System.Drawing.Size(64, 22)
        Me.lblA1_MfgDateFormat.Text = ""
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(3, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 22)
        Me.Label19.Text = "Class"
        '
        'txtA1_ItemClass
        '
        Me.txtA1_ItemClass.Location = New System.Drawing.Point(67, 98)
        Me.txtA1_ItemClass.Name = "txtA1_ItemClass"
        Me.txtA1_ItemClass.Size = New System.Drawing.Size(158, 22)
        Me.txtA1_ItemClass.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(3, 122)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 22)
        Me.Label20.Text = "Color"
        '
        'txtA1_ItemColor
        '
        Me.txtA1_ItemColor.Location = New System.Drawing.Point(67, 122)
        Me.txtA1_ItemColor.Name = "txtA1_ItemColor"
        Me.txtA1_ItemColor.Size = New System.Drawing.Size(158, 22)
        Me.txtA1_ItemColor.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(3, 146)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 22)
        Me.Label21.Text = "Size"
        '
        'txtA1_ItemSize
        '
        Me.txtA1_ItemSize.Location = New System.Drawing.Point(67, 146)
        Me.txtA1_ItemSize.Name = "txtA1_ItemSize"
        Me.txtA1_ItemSize.Size = New System.Drawing.Size(158, 22)
        Me.txtA1_ItemSize.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(3, 170)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 22)
        Me.Label22.Text = "Country"
        '
        'txtA1_CountryOrigin
        '
        Me.txtA1_CountryOrigin.Location = New System.Drawing.Point(67, 170)
        Me.txtA1_CountryOrigin.Name = "txtA1_CountryOrigin"
        Me.txtA1_CountryOrigin.Size = New System.Drawing.Size(158, 22)
        Me.txtA1_CountryOrigin.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(3, 194)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 22)
        Me.Label23.Text = "Custom Lot"
        '
        'txtA1_CustomLotNo
        '
        Me.txtA1_CustomLotNo.Location = New System.Drawing.Point(67, 194)
        Me.txtA1_CustomLotNo.Name = "txtA1_CustomLotNo"
        Me.txtA1_CustomLotNo.Size = New System.Drawing.Size(158, 22)
        Me.txtA1_CustomLotNo.TabIndex = 8
        '
        'tabAttr2
        '
        Me.tabAttr2.Controls.Add(Me.Label24)
        Me.tabAttr2.Controls.Add(Me.txtA2_ItemHeight)
        Me.tabAttr2.Controls.Add(Me.Label28)
        Me.tabAttr2.Controls.Add(Me.txtA2_ItemWidth)
        Me.tabAttr2.Controls.Add(Me.Label29)
        Me.tabAttr2.Controls.Add(Me.txtA2_ItemDepth)
        Me.tabAttr2.Controls.Add(Me.Label30)
        Me.tabAttr2.Controls.Add(Me.txtA2_ItemWeight)
        Me.tabAttr2.Controls.Add(Me.Label31)
        Me.tabAttr2.Controls.Add(Me.txtA2_PPQPacking)
        Me.tabAttr2.Controls.Add(Me.CsLabel3)
        Me.tabAttr2.Controls.Add(Me.txtA2_PPQQty)
        Me.tabAttr2.Controls.Add(Me.CsLabel4)
        Me.tabAttr2.Controls.Add(Me.txtA2_CatchWeight)
        Me.tabAttr2.Controls.Add(Me.CsLabel5)
        Me.tabAttr2.Controls.Add(Me.txtA2_Supplier)
        Me.tabAttr2.Controls.Add(Me.CsLabel6)
        Me.tabAttr2.Controls.Add(Me.txtA2_Owner)
        Me.tabAttr2.Location = New System.Drawing.Point(0, 0)
        Me.tabAttr2.Name = "tabAttr2"
        Me.tabAttr2.Size = New System.Drawing.Size(232, 242)
        Me.tabAttr2.Text = "Attr 2"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(3, 2)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 22)
        Me.Label24.Text = "Height"
        '
        'txtA2_ItemHeight
        '
        Me.txtA2_ItemHeight.Location = New System.Drawing.Point(67, 2)
        Me.txtA2_ItemHeight.Name = "txtA2_ItemHeight"
        Me.txtA2_ItemHeight.Size = New System.Drawing.Size(158, 22)
        Me.txtA2_ItemHeight.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(3, 26)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 22)
        Me.Label28.Text = "Width"
        '
        'txtA2_ItemWidth
        '
        Me.txtA2_ItemWidth.Location = New System.Drawing.Point(67, 26)
        Me.txtA2_ItemWidth.Name = "txtA2_ItemWidth"
        Me.txtA2_ItemWidth.Size = New System.Drawing.Size(158, 22)
        Me.txtA2_ItemWidth.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(3, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(62, 22)
        Me.Label29.Text = "Depth"
        '
        'txtA2_ItemDepth
        '
        Me.txtA2_ItemDepth.Location = New System.Drawing.Point(67, 50)
        Me.txtA2_ItemDepth.Name = "txtA2_ItemDepth"
        Me.txtA2_ItemDepth.Size = New System.Drawing.Size(158, 22)
        Me.txtA2_ItemDepth.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(3, 74)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(62, 22)
        Me.Label30.Text = "Weight"
        '
        'txtA2_ItemWeight
        '
        Me.txtA2_ItemWeight.Location = New System.Drawing.Point(67, 74)
        Me.txtA2_ItemWeight.Name = "txtA2_ItemWeight"
        Me.txtA2_ItemWeight.Size = New System.Drawing.Size(158, 22)
        Me.txtA2_ItemWeight.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(3, 98)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 22)
        Me.Label31.Text = "PPQ Pack"
        '
        'txtA2_PPQPacking
        '
        Me.txtA2_PPQPacking.Location = New System.Drawing.Point(67, 98)
        Me.txtA2_PPQPacking.Name = "txtA2_PPQPacking"
        Me.txtA2_PPQPacking.Size = New System.Drawing.Size(158, 22)
        Me.txtA2_PPQPacking.TabIndex = 4
        '
        'CsLabel3
        '
        Me.CsLabel3.Location = New System.Drawing.Point(3, 122)
        Me.CsLabel3.Name = "CsLabel3"
        Me.CsLabel3.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel3.Text = "PPQ Qty"
        '
        'txtA2_PPQQty
        '
        Me.txtA2_PPQQty.Location = New System.Drawing.Point(67, 122)
        Me.txtA2_PPQQty.Name = "txtA2_PPQQty"
        Me.txtA2_PPQQty.Size = New System.Drawing.Size(158, 22)
        Me.txtA2_PPQQty.TabIndex = 5
        '
        'CsLabel4
        '
        Me.CsLabel4.Location = New System.Drawing.Point(3, 146)
        Me.CsLabel4.Name = "CsLabel4"
        Me.CsLabel4.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel4.Text = "Catch Wt"
        '
        'txtA2_CatchWeight
        '
        Me.txtA2_CatchWeight.Location = New System.Drawing.Point(67, 146)
        Me.txtA2_CatchWeight.Name = "txtA2_CatchWeight"
        Me.txtA2_CatchWeight.Size = New System.Drawing.Size(158, 22)
        Me.txtA2_CatchWeight.TabIndex = 6
        '
        'CsLabel5
        '
        Me.CsLabel5.Location = New System.Drawing.Point(3, 170)
        Me.CsLabel5.Name = "CsLabel5"
        Me.CsLabel5.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel5.Text = "Supplier"
        '
        'txtA2_Supplier
        '
        Me.txtA2_Supplier.Location = New System.Drawing.Point(67, 170)
        Me.txtA2_Supplier.Name = "txtA2_Supplier"
        Me.txtA2_Supplier.Size = New System.Drawing.Size(158, 22)
        Me.txtA2_Supplier.TabIndex = 7
        '
        'CsLabel6
        '
        Me.CsLabel6.Location = New System.Drawing.Point(3, 194)
        Me.CsLabel6.Name = "CsLabel6"
        Me.CsLabel6.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel6.Text = "Owner"
        '
        'txtA2_Owner
        '
        Me.txtA2_Owner.Location = New System.Drawing.Point(67, 194)
        Me.txtA2_Owner.Name = "txtA2_Owner"
        Me.txtA2_Owner.Size = New System.Drawing.Size(158, 22)
        Me.txtA2_Owner.TabIndex = 8
        '
        'tabAttr3
        '
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF1)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF1)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF1_Description)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF2)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF2)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF2_Description)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF3)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF3)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF3_Description)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF4)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF4)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF4_Description)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF5)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF5)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF5_Description)
        Me.tabAttr3.Controls.Add(Me.chkA3_KeepValues)
        Me.tabAttr3.Location = New System.Drawing.Point(0, 0)
        Me.tabAttr3.Name = "tabAttr3"
        Me.tabAttr3.Size = New System.Drawing.Size(232, 242)
        Me.tabAttr3.Text = "Attr 3"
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
        'chkA3_KeepValues
        '
        Me.chkA3_KeepValues.Location = New System.Drawing.Point(3, 122)
        Me.chkA3_KeepValues.Name = "chkA3_KeepValues"
        Me.chkA3_KeepValues.Size = New System.Drawing.Size(222, 22)
        Me.chkA3_KeepValues.TabIndex = 5
        Me.chkA3_KeepValues.Text = "Keep values"
        '
        'tabAttr4
        '
        Me.tabAttr4.Controls.Add(Me.lblA4_LineRemark)
        Me.tabAttr4.Controls.Add(Me.txtA4_LineRemark)
        Me.tabAttr4.Controls.Add(Me.chkA4_KeepValues)
        Me.tabAttr4.Location = New System.Drawing.Point(0, 0)
        Me.tabAttr4.Name = "tabAttr4"
        Me.tabAttr4.Size = New System.Drawing.Size(232, 242)
        Me.tabAttr4.Text = "Attr 4"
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
        'chkA4_KeepValues
        '
        Me.chkA4_KeepValues.Location = New System.Drawing.Point(3, 148)
        Me.chkA4_KeepValues.Name = "chkA4_KeepValues"
        Me.chkA4_KeepValues.Size = New System.Drawing.Size(222, 22)
        Me.chkA4_KeepValues.TabIndex = 1
        Me.chkA4_KeepValues.Text = "Keep values"
        '
        'frmStockCount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmStockCount"
        Me.Text = "Stock Count"
        Me.TabControl1.ResumeLayout(False)
        Me.tabStkCountRef.ResumeLayout(False)
        Me.tabDetail.ResumeLayout(False)
        Me.tabTrxCount.ResumeLayout(False)
        Me.tabTrxQty.ResumeLayout(False)
        Me.tabTrxSKU.ResumeLayout(False)
        Me.Panel_TSK.ResumeLayout(False)
        Me.tabTrxSerial.ResumeLayout(False)
        Me.Panel_TS.ResumeLayout(False)
        Me.tabAttr1.ResumeLayout(False)
        Me.tabAttr2.ResumeLayout(False)
        Me.tabAttr3.ResumeLayout(False)
        Me.tabAttr4.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
