Partial Class frmPickingAdhoc
    Inherits WMS_RF3_ControlLibrary.CSForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.btnH_CreateSOHeader = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Customer = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_Customer = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_NewSONo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_SONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_SONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtH_MobileLocationStatus = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblH_Status = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnH_CreateSODetails = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_NewDestPalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_MobileLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_MobileLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.tabDetail = New System.Windows.Forms.TabPage
        Me.btnD_Undo = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwD_MobilePalletContents = New System.Windows.Forms.ListView
        Me.tabTrxLoc = New System.Windows.Forms.TabPage
        Me.btnTL_PickCarton = New WMS_RF3_ControlLibrary.CSButton
        Me.lblTL_CartonNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTL_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTL_PickPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTL_PickItem = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwTL_SourcePalletContents = New System.Windows.Forms.ListView
        Me.btnTL_SourcePalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTL_SourcePalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnTL_SourceLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTL_SourceLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.chkTL_AutoPickCarton = New System.Windows.Forms.CheckBox
        Me.tabTrx1 = New System.Windows.Forms.TabPage
        Me.Panel_ITM = New System.Windows.Forms.Panel
        Me.CsLabel18 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_Ptr = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel15 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_ItemClass = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_ItemColor = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_ItemSize = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_LotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.rbT_Qty = New System.Windows.Forms.RadioButton
        Me.btnT_PickQty = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_Qty = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabUndo = New System.Windows.Forms.TabPage
        Me.btnU_UndoCarton = New WMS_RF3_ControlLibrary.CSButton
        Me.btnU_NewDestPalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtU_Ptr = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnU_UndoItem = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel21 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel23 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_ItemClass = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtU_ItemColor = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtU_ItemSize = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtU_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtU_LotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtU_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel24 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel25 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_Qty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.txtU_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnU_DestPalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtU_DestPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnU_DestLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.txtU_DestLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabTrx3 = New System.Windows.Forms.TabPage
        Me.Panel_SER = New System.Windows.Forms.Panel
        Me.lblT3_SerialCount = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblT3_LastSerialNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.rbT3_Serial = New System.Windows.Forms.RadioButton
        Me.btnT3_PickSerial = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT3_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Panel_SKU = New System.Windows.Forms.Panel
        Me.lblT3_LastSKUNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblT3_SKUCount = New WMS_RF3_ControlLibrary.CSLabel
        Me.rbT3_SKU = New System.Windows.Forms.RadioButton
        Me.btnT3_PickSKU = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT3_SKUNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tabDetail.SuspendLayout()
        Me.tabTrxLoc.SuspendLayout()
        Me.tabTrx1.SuspendLayout()
        Me.Panel_ITM.SuspendLayout()
        Me.tabUndo.SuspendLayout()
        Me.tabTrx3.SuspendLayout()
        Me.Panel_SER.SuspendLayout()
        Me.Panel_SKU.SuspendLayout()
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
        Me.TabControl1.Controls.Add(Me.tabDetail)
        Me.TabControl1.Controls.Add(Me.tabTrxLoc)
        Me.TabControl1.Controls.Add(Me.tabTrx1)
        Me.TabControl1.Controls.Add(Me.tabUndo)
        Me.TabControl1.Controls.Add(Me.tabTrx3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.btnH_CreateSOHeader)
        Me.tabHeader.Controls.Add(Me.txtH_Customer)
        Me.tabHeader.Controls.Add(Me.btnH_Customer)
        Me.tabHeader.Controls.Add(Me.btnH_NewSONo)
        Me.tabHeader.Controls.Add(Me.btnH_SONo)
        Me.tabHeader.Controls.Add(Me.txtH_SONo)
        Me.tabHeader.Controls.Add(Me.txtH_MobileLocationStatus)
        Me.tabHeader.Controls.Add(Me.lblH_Status)
        Me.tabHeader.Controls.Add(Me.btnH_CreateSODetails)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Controls.Add(Me.btnH_NewDestPalletNo)
        Me.tabHeader.Controls.Add(Me.btnH_MobileLocation)
        Me.tabHeader.Controls.Add(Me.txtH_MobileLocation)
        Me.tabHeader.Controls.Add(Me.txtH_Client)
        Me.tabHeader.Controls.Add(Me.btnH_Client)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(240, 245)
        Me.tabHeader.Text = "Header"
        '
        'btnH_CreateSOHeader
        '
        Me.btnH_CreateSOHeader.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_CreateSOHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_CreateSOHeader.HelpCaption = Nothing
        Me.btnH_CreateSOHeader.HelpURL = Nothing
        Me.btnH_CreateSOHeader.Location = New System.Drawing.Point(60, 138)
        Me.btnH_CreateSOHeader.Name = "btnH_CreateSOHeader"
        Me.btnH_CreateSOHeader.Size = New System.Drawing.Size(149, 24)
        Me.btnH_CreateSOHeader.TabIndex = 144
        Me.btnH_CreateSOHeader.Text = "Create SO Header"
        '
        'txtH_Customer
        '
        Me.txtH_Customer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Customer.EscCodeEnabled = False
        Me.txtH_Customer.HelpCaption = Nothing
        Me.txtH_Customer.HelpURL = Nothing
        Me.txtH_Customer.Location = New System.Drawing.Point(60, 84)
        Me.txtH_Customer.Name = "txtH_Customer"
        Me.txtH_Customer.Size = New System.Drawing.Size(173, 21)
        Me.txtH_Customer.TabIndex = 139
        Me.txtH_Customer.Tag_Validating = ""
        '
        'btnH_Customer
        '
        Me.btnH_Customer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Customer.HelpCaption = Nothing
        Me.btnH_Customer.HelpURL = Nothing
        Me.btnH_Customer.Location = New System.Drawing.Point(7, 84)
        Me.btnH_Customer.Name = "btnH_Customer"
        Me.btnH_Customer.Size = New System.Drawing.Size(47, 21)
        Me.btnH_Customer.TabIndex = 140
        Me.btnH_Customer.Text = "Cust"
        '
        'btnH_NewSONo
        '
        Me.btnH_NewSONo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_NewSONo.HelpCaption = Nothing
        Me.btnH_NewSONo.HelpURL = Nothing
        Me.btnH_NewSONo.Location = New System.Drawing.Point(215, 112)
        Me.btnH_NewSONo.Name = "btnH_NewSONo"
        Me.btnH_NewSONo.Size = New System.Drawing.Size(18, 20)
        Me.btnH_NewSONo.TabIndex = 135
        Me.btnH_NewSONo.Text = "N"
        '
        'btnH_SONo
        '
        Me.btnH_SONo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_SONo.HelpCaption = Nothing
        Me.btnH_SONo.HelpURL = Nothing
        Me.btnH_SONo.Location = New System.Drawing.Point(7, 111)
        Me.btnH_SONo.Name = "btnH_SONo"
        Me.btnH_SONo.Size = New System.Drawing.Size(47, 21)
        Me.btnH_SONo.TabIndex = 134
        Me.btnH_SONo.Text = "SO #"
        '
        'txtH_SONo
        '
        Me.txtH_SONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_SONo.EscCodeEnabled = False
        Me.txtH_SONo.HelpCaption = Nothing
        Me.txtH_SONo.HelpURL = Nothing
        Me.txtH_SONo.Location = New System.Drawing.Point(60, 111)
        Me.txtH_SONo.Name = "txtH_SONo"
        Me.txtH_SONo.Size = New System.Drawing.Size(149, 21)
        Me.txtH_SONo.TabIndex = 133
        Me.txtH_SONo.Tag_Validating = ""
        '
        'txtH_MobileLocationStatus
        '
        Me.txtH_MobileLocationStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_MobileLocationStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_MobileLocationStatus.EscCodeEnabled = False
        Me.txtH_MobileLocationStatus.HelpCaption = Nothing
        Me.txtH_MobileLocationStatus.HelpURL = Nothing
        Me.txtH_MobileLocationStatus.Location = New System.Drawing.Point(109, 57)
        Me.txtH_MobileLocationStatus.Name = "txtH_MobileLocationStatus"
        Me.txtH_MobileLocationStatus.ReadOnly = True
        Me.txtH_MobileLocationStatus.Size = New System.Drawing.Size(124, 21)
        Me.txtH_MobileLocationStatus.TabIndex = 131
        Me.txtH_MobileLocationStatus.Tag_Validating = ""
        '
        'lblH_Status
        '
        Me.lblH_Status.HelpCaption = Nothing
        Me.lblH_Status.HelpURL = Nothing
        Me.lblH_Status.Location = New System.Drawing.Point(6, 57)
        Me.lblH_Status.Name = "lblH_Status"
        Me.lblH_Status.Size = New System.Drawing.Size(97, 19)
        Me.lblH_Status.Text = "Mob Loc Status"
        '
        'btnH_CreateSODetails
        '
        Me.btnH_CreateSODetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_CreateSODetails.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_CreateSODetails.HelpCaption = Nothing
        Me.btnH_CreateSODetails.HelpURL = Nothing
        Me.btnH_CreateSODetails.Location = New System.Drawing.Point(60, 185)
        Me.btnH_CreateSODetails.Name = "btnH_CreateSODetails"
        Me.btnH_CreateSODetails.Size = New System.Drawing.Size(149, 24)
        Me.btnH_CreateSODetails.TabIndex = 129
        Me.btnH_CreateSODetails.Text = "Create SO Details"
        '
        'PanelB
        '
        Me.PanelB.Controls.Add(Me.btnH_Get)
        Me.PanelB.Location = New System.Drawing.Point(172, 215)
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
        Me.PanelA.Location = New System.Drawing.Point(11, 215)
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
        'btnH_NewDestPalletNo
        '
        Me.btnH_NewDestPalletNo.BackColor = System.Drawing.Color.Red
        Me.btnH_NewDestPalletNo.Enabled = False
        Me.btnH_NewDestPalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_NewDestPalletNo.HelpCaption = Nothing
        Me.btnH_NewDestPalletNo.HelpURL = Nothing
        Me.btnH_NewDestPalletNo.Location = New System.Drawing.Point(7, 185)
        Me.btnH_NewDestPalletNo.Name = "btnH_NewDestPalletNo"
        Me.btnH_NewDestPalletNo.Size = New System.Drawing.Size(18, 20)
        Me.btnH_NewDestPalletNo.TabIndex = 124
        Me.btnH_NewDestPalletNo.Text = "N"
        Me.btnH_NewDestPalletNo.Visible = False
        '
        'btnH_MobileLocation
        '
        Me.btnH_MobileLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_MobileLocation.HelpCaption = Nothing
        Me.btnH_MobileLocation.HelpURL = Nothing
        Me.btnH_MobileLocation.Location = New System.Drawing.Point(7, 30)
        Me.btnH_MobileLocation.Name = "btnH_MobileLocation"
        Me.btnH_MobileLocation.Size = New System.Drawing.Size(96, 21)
        Me.btnH_MobileLocation.TabIndex = 123
        Me.btnH_MobileLocation.Text = "Mobile Location"
        '
        'txtH_MobileLocation
        '
        Me.txtH_MobileLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_MobileLocation.EscCodeEnabled = False
        Me.txtH_MobileLocation.HelpCaption = Nothing
        Me.txtH_MobileLocation.HelpURL = Nothing
        Me.txtH_MobileLocation.Location = New System.Drawing.Point(109, 30)
        Me.txtH_MobileLocation.Name = "txtH_MobileLocation"
        Me.txtH_MobileLocation.Size = New System.Drawing.Size(124, 21)
        Me.txtH_MobileLocation.TabIndex = 122
        Me.txtH_MobileLocation.Tag_Validating = ""
        '
        'txtH_Client
        '
        Me.txtH_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Client.EscCodeEnabled = False
        Me.txtH_Client.HelpCaption = Nothing
        Me.txtH_Client.HelpURL = Nothing
        Me.txtH_Client.Location = New System.Drawing.Point(60, 3)
        Me.txtH_Client.Name = "txtH_Client"
        Me.txtH_Client.Size = New System.Drawing.Size(173, 21)
        Me.txtH_Client.TabIndex = 31
        Me.txtH_Client.Tag_Validating = ""
        '
        'btnH_Client
        '
        Me.btnH_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Client.HelpCaption = Nothing
        Me.btnH_Client.HelpURL = Nothing
        Me.btnH_Client.Location = New System.Drawing.Point(7, 3)
        Me.btnH_Client.Name = "btnH_Client"
        Me.btnH_Client.Size = New System.Drawing.Size(47, 21)
        Me.btnH_Client.TabIndex = 32
        Me.btnH_Client.Text = "Client"
        '
        'tabDetail
        '
        Me.tabDetail.Controls.Add(Me.btnD_Undo)
        Me.tabDetail.Controls.Add(Me.CsLabel10)
        Me.tabDetail.Controls.Add(Me.lvwD_MobilePalletContents)
        Me.tabDetail.Location = New System.Drawing.Point(0, 0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(240, 245)
        Me.tabDetail.Text = "Details"
        '
        'btnD_Undo
        '
        Me.btnD_Undo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Undo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Undo.HelpCaption = Nothing
        Me.btnD_Undo.HelpURL = Nothing
        Me.btnD_Undo.Location = New System.Drawing.Point(135, 221)
        Me.btnD_Undo.Name = "btnD_Undo"
        Me.btnD_Undo.Size = New System.Drawing.Size(98, 20)
        Me.btnD_Undo.TabIndex = 188
        Me.btnD_Undo.Text = "Undo"
        '
        'CsLabel10
        '
        Me.CsLabel10.HelpCaption = Nothing
        Me.CsLabel10.HelpURL = Nothing
        Me.CsLabel10.Location = New System.Drawing.Point(7, 4)
        Me.CsLabel10.Name = "CsLabel10"
        Me.CsLabel10.Size = New System.Drawing.Size(226, 19)
        Me.CsLabel10.Text = "Mobile Pallet Contents"
        '
        'lvwD_MobilePalletContents
        '
        Me.lvwD_MobilePalletContents.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwD_MobilePalletContents.Location = New System.Drawing.Point(5, 30)
        Me.lvwD_MobilePalletContents.Name = "lvwD_MobilePalletContents"
        Me.lvwD_MobilePalletContents.Size = New System.Drawing.Size(230, 189)
        Me.lvwD_MobilePalletContents.TabIndex = 187
        Me.lvwD_MobilePalletContents.View = System.Windows.Forms.View.Details
        '
        'tabTrxLoc
        '
        Me.tabTrxLoc.Controls.Add(Me.btnTL_PickCarton)
        Me.tabTrxLoc.Controls.Add(Me.lblTL_CartonNo)
        Me.tabTrxLoc.Controls.Add(Me.txtTL_CartonNo)
        Me.tabTrxLoc.Controls.Add(Me.btnTL_PickPallet)
        Me.tabTrxLoc.Controls.Add(Me.btnTL_PickItem)
        Me.tabTrxLoc.Controls.Add(Me.lvwTL_SourcePalletContents)
        Me.tabTrxLoc.Controls.Add(Me.btnTL_SourcePalletNo)
        Me.tabTrxLoc.Controls.Add(Me.txtTL_SourcePalletNo)
        Me.tabTrxLoc.Controls.Add(Me.btnTL_SourceLocation)
        Me.tabTrxLoc.Controls.Add(Me.txtTL_SourceLocation)
        Me.tabTrxLoc.Controls.Add(Me.chkTL_AutoPickCarton)
        Me.tabTrxLoc.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxLoc.Name = "tabTrxLoc"
        Me.tabTrxLoc.Size = New System.Drawing.Size(240, 245)
        Me.tabTrxLoc.Text = "Trx - Loc"
        '
        'btnTL_PickCarton
        '
        Me.btnTL_PickCarton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTL_PickCarton.HelpCaption = Nothing
        Me.btnTL_PickCarton.HelpURL = Nothing
        Me.btnTL_PickCarton.Location = New System.Drawing.Point(83, 221)
        Me.btnTL_PickCarton.Name = "btnTL_PickCarton"
        Me.btnTL_PickCarton.Size = New System.Drawing.Size(75, 20)
        Me.btnTL_PickCarton.TabIndex = 193
        Me.btnTL_PickCarton.Text = "Pick Carton"
        '
        'lblTL_CartonNo
        '
        Me.lblTL_CartonNo.HelpCaption = Nothing
        Me.lblTL_CartonNo.HelpURL = Nothing
        Me.lblTL_CartonNo.Location = New System.Drawing.Point(7, 195)
        Me.lblTL_CartonNo.Name = "lblTL_CartonNo"
        Me.lblTL_CartonNo.Size = New System.Drawing.Size(45, 14)
        Me.lblTL_CartonNo.Text = "Ctn #"
        '
        'txtTL_CartonNo
        '
        Me.txtTL_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTL_CartonNo.BackColor = System.Drawing.Color.White
        Me.txtTL_CartonNo.EscCodeEnabled = False
        Me.txtTL_CartonNo.HelpCaption = Nothing
        Me.txtTL_CartonNo.HelpURL = Nothing
        Me.txtTL_CartonNo.Location = New System.Drawing.Point(82, 195)
        Me.txtTL_CartonNo.Name = "txtTL_CartonNo"
        Me.txtTL_CartonNo.Size = New System.Drawing.Size(153, 21)
        Me.txtTL_CartonNo.TabIndex = 190
        Me.txtTL_CartonNo.Tag_Validating = ""
        '
        'btnTL_PickPallet
        '
        Me.btnTL_PickPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTL_PickPallet.HelpCaption = Nothing
        Me.btnTL_PickPallet.HelpURL = Nothing
        Me.btnTL_PickPallet.Location = New System.Drawing.Point(7, 221)
        Me.btnTL_PickPallet.Name = "btnTL_PickPallet"
        Me.btnTL_PickPallet.Size = New System.Drawing.Size(70, 20)
        Me.btnTL_PickPallet.TabIndex = 188
        Me.btnTL_PickPallet.Text = "Pick Pallet"
        '
        'btnTL_PickItem
        '
        Me.btnTL_PickItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTL_PickItem.HelpCaption = Nothing
        Me.btnTL_PickItem.HelpURL = Nothing
        Me.btnTL_PickItem.Location = New System.Drawing.Point(164, 221)
        Me.btnTL_PickItem.Name = "btnTL_PickItem"
        Me.btnTL_PickItem.Size = New System.Drawing.Size(71, 20)
        Me.btnTL_PickItem.TabIndex = 187
        Me.btnTL_PickItem.Text = "Pick Item"
        '
        'lvwTL_SourcePalletContents
        '
        Me.lvwTL_SourcePalletContents.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwTL_SourcePalletContents.Location = New System.Drawing.Point(5, 50)
        Me.lvwTL_SourcePalletContents.Name = "lvwTL_SourcePalletContents"
        Me.lvwTL_SourcePalletContents.Size = New System.Drawing.Size(230, 142)
        Me.lvwTL_SourcePalletContents.TabIndex = 186
        Me.lvwTL_SourcePalletContents.View = System.Windows.Forms.View.Details
        '
        'btnTL_SourcePalletNo
        '
        Me.btnTL_SourcePalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTL_SourcePalletNo.HelpCaption = Nothing
        Me.btnTL_SourcePalletNo.HelpURL = Nothing
        Me.btnTL_SourcePalletNo.Location = New System.Drawing.Point(3, 25)
        Me.btnTL_SourcePalletNo.Name = "btnTL_SourcePalletNo"
        Me.btnTL_SourcePalletNo.Size = New System.Drawing.Size(73, 20)
        Me.btnTL_SourcePalletNo.TabIndex = 86
        Me.btnTL_SourcePalletNo.Text = "Source Plt"
        '
        'txtTL_SourcePalletNo
        '
        Me.txtTL_SourcePalletNo.BackColor = System.Drawing.Color.White
        Me.txtTL_SourcePalletNo.EscCodeEnabled = False
        Me.txtTL_SourcePalletNo.HelpCaption = Nothing
        Me.txtTL_SourcePalletNo.HelpURL = Nothing
        Me.txtTL_SourcePalletNo.Location = New System.Drawing.Point(82, 25)
        Me.txtTL_SourcePalletNo.Name = "txtTL_SourcePalletNo"
        Me.txtTL_SourcePalletNo.Size = New System.Drawing.Size(153, 21)
        Me.txtTL_SourcePalletNo.TabIndex = 85
        Me.txtTL_SourcePalletNo.Tag_Validating = ""
        Me.txtTL_SourcePalletNo.Text = "123456789012345678"
        '
        'btnTL_SourceLocation
        '
        Me.btnTL_SourceLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTL_SourceLocation.HelpCaption = Nothing
        Me.btnTL_SourceLocation.HelpURL = Nothing
        Me.btnTL_SourceLocation.Location = New System.Drawing.Point(3, 3)
        Me.btnTL_SourceLocation.Name = "btnTL_SourceLocation"
        Me.btnTL_SourceLocation.Size = New System.Drawing.Size(74, 20)
        Me.btnTL_SourceLocation.TabIndex = 31
        Me.btnTL_SourceLocation.Text = "Source Loc"
        '
        'txtTL_SourceLocation
        '
        Me.txtTL_SourceLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTL_SourceLocation.BackColor = System.Drawing.Color.White
        Me.txtTL_SourceLocation.EscCodeEnabled = False
        Me.txtTL_SourceLocation.HelpCaption = Nothing
        Me.txtTL_SourceLocation.HelpURL = Nothing
        Me.txtTL_SourceLocation.Location = New System.Drawing.Point(82, 3)
        Me.txtTL_SourceLocation.Name = "txtTL_SourceLocation"
        Me.txtTL_SourceLocation.Size = New System.Drawing.Size(153, 21)
        Me.txtTL_SourceLocation.TabIndex = 30
        Me.txtTL_SourceLocation.Tag_Validating = ""
        '
        'chkTL_AutoPickCarton
        '
        Me.chkTL_AutoPickCarton.Location = New System.Drawing.Point(55, 195)
        Me.chkTL_AutoPickCarton.Name = "chkTL_AutoPickCarton"
        Me.chkTL_AutoPickCarton.Size = New System.Drawing.Size(27, 20)
        Me.chkTL_AutoPickCarton.TabIndex = 195
        '
        'tabTrx1
        '
        Me.tabTrx1.Controls.Add(Me.Panel_ITM)
        Me.tabTrx1.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx1.Name = "tabTrx1"
        Me.tabTrx1.Size = New System.Drawing.Size(240, 245)
        Me.tabTrx1.Text = "Trx 1"
        '
        'Panel_ITM
        '
        Me.Panel_ITM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_ITM.Controls.Add(Me.CsLabel18)
        Me.Panel_ITM.Controls.Add(Me.txtT_CartonNo)
        Me.Panel_ITM.Controls.Add(Me.txtT_Ptr)
        Me.Panel_ITM.Controls.Add(Me.CsLabel16)
        Me.Panel_ITM.Controls.Add(Me.CsLabel15)
        Me.Panel_ITM.Controls.Add(Me.CsLabel14)
        Me.Panel_ITM.Controls.Add(Me.CsLabel13)
        Me.Panel_ITM.Controls.Add(Me.CsLabel12)
        Me.Panel_ITM.Controls.Add(Me.CsLabel11)
        Me.Panel_ITM.Controls.Add(Me.txtT_ItemClass)
        Me.Panel_ITM.Controls.Add(Me.txtT_ItemColor)
        Me.Panel_ITM.Controls.Add(Me.txtT_ItemSize)
        Me.Panel_ITM.Controls.Add(Me.txtT_BatchNo)
        Me.Panel_ITM.Controls.Add(Me.txtT_LotNo)
        Me.Panel_ITM.Controls.Add(Me.txtT_Grade)
        Me.Panel_ITM.Controls.Add(Me.rbT_Qty)
        Me.Panel_ITM.Controls.Add(Me.btnT_PickQty)
        Me.Panel_ITM.Controls.Add(Me.CsLabel5)
        Me.Panel_ITM.Controls.Add(Me.CsLabel3)
        Me.Panel_ITM.Controls.Add(Me.txtT_Qty)
        Me.Panel_ITM.Controls.Add(Me.txtT_ItemNo)
        Me.Panel_ITM.Controls.Add(Me.CsLabel1)
        Me.Panel_ITM.Location = New System.Drawing.Point(4, 3)
        Me.Panel_ITM.Name = "Panel_ITM"
        Me.Panel_ITM.Size = New System.Drawing.Size(229, 239)
        '
        'CsLabel18
        '
        Me.CsLabel18.HelpCaption = Nothing
        Me.CsLabel18.HelpURL = Nothing
        Me.CsLabel18.Location = New System.Drawing.Point(3, 30)
        Me.CsLabel18.Name = "CsLabel18"
        Me.CsLabel18.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel18.Text = "Carton #"
        '
        'txtT_CartonNo
        '
        Me.txtT_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_CartonNo.BackColor = System.Drawing.Color.White
        Me.txtT_CartonNo.EscCodeEnabled = False
        Me.txtT_CartonNo.HelpCaption = Nothing
        Me.txtT_CartonNo.HelpURL = Nothing
        Me.txtT_CartonNo.Location = New System.Drawing.Point(73, 27)
        Me.txtT_CartonNo.Name = "txtT_CartonNo"
        Me.txtT_CartonNo.Size = New System.Drawing.Size(153, 21)
        Me.txtT_CartonNo.TabIndex = 230
        Me.txtT_CartonNo.Tag_Validating = ""
        '
        'txtT_Ptr
        '
        Me.txtT_Ptr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Ptr.BackColor = System.Drawing.Color.Red
        Me.txtT_Ptr.EscCodeEnabled = False
        Me.txtT_Ptr.HelpCaption = Nothing
        Me.txtT_Ptr.HelpURL = Nothing
        Me.txtT_Ptr.Location = New System.Drawing.Point(142, 5)
        Me.txtT_Ptr.Name = "txtT_Ptr"
        Me.txtT_Ptr.ReadOnly = True
        Me.txtT_Ptr.Size = New System.Drawing.Size(84, 21)
        Me.txtT_Ptr.TabIndex = 220
        Me.txtT_Ptr.Tag_Validating = ""
        Me.txtT_Ptr.Visible = False
        '
        'CsLabel16
        '
        Me.CsLabel16.HelpCaption = Nothing
        Me.CsLabel16.HelpURL = Nothing
        Me.CsLabel16.Location = New System.Drawing.Point(3, 219)
        Me.CsLabel16.Name = "CsLabel16"
        Me.CsLabel16.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel16.Text = "Class"
        '
        'CsLabel15
        '
        Me.CsLabel15.HelpCaption = Nothing
        Me.CsLabel15.HelpURL = Nothing
        Me.CsLabel15.Location = New System.Drawing.Point(3, 195)
        Me.CsLabel15.Name = "CsLabel15"
        Me.CsLabel15.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel15.Text = "Color"
        '
        'CsLabel14
        '
        Me.CsLabel14.HelpCaption = Nothing
        Me.CsLabel14.HelpURL = Nothing
        Me.CsLabel14.Location = New System.Drawing.Point(3, 171)
        Me.CsLabel14.Name = "CsLabel14"
        Me.CsLabel14.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel14.Text = "Size"
        '
        'CsLabel13
        '
        Me.CsLabel13.HelpCaption = Nothing
        Me.CsLabel13.HelpURL = Nothing
        Me.CsLabel13.Location = New System.Drawing.Point(3, 147)
        Me.CsLabel13.Name = "CsLabel13"
        Me.CsLabel13.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel13.Text = "Batch #"
        '
        'CsLabel12
        '
        Me.CsLabel12.HelpCaption = Nothing
        Me.CsLabel12.HelpURL = Nothing
        Me.CsLabel12.Location = New System.Drawing.Point(3, 123)
        Me.CsLabel12.Name = "CsLabel12"
        Me.CsLabel12.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel12.Text = "Lot #"
        '
        'CsLabel11
        '
        Me.CsLabel11.HelpCaption = Nothing
        Me.CsLabel11.HelpURL = Nothing
        Me.CsLabel11.Location = New System.Drawing.Point(3, 99)
        Me.CsLabel11.Name = "CsLabel11"
        Me.CsLabel11.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel11.Text = "Grade"
        '
        'txtT_ItemClass
        '
        Me.txtT_ItemClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ItemClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_ItemClass.EscCodeEnabled = False
        Me.txtT_ItemClass.HelpCaption = Nothing
        Me.txtT_ItemClass.HelpURL = Nothing
        Me.txtT_ItemClass.Location = New System.Drawing.Point(73, 216)
        Me.txtT_ItemClass.Name = "txtT_ItemClass"
        Me.txtT_ItemClass.ReadOnly = True
        Me.txtT_ItemClass.Size = New System.Drawing.Size(153, 21)
        Me.txtT_ItemClass.TabIndex = 207
        Me.txtT_ItemClass.Tag_Validating = ""
        '
        'txtT_ItemColor
        '
        Me.txtT_ItemColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ItemColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_ItemColor.EscCodeEnabled = False
        Me.txtT_ItemColor.HelpCaption = Nothing
        Me.txtT_ItemColor.HelpURL = Nothing
        Me.txtT_ItemColor.Location = New System.Drawing.Point(73, 192)
        Me.txtT_ItemColor.Name = "txtT_ItemColor"
        Me.txtT_ItemColor.ReadOnly = True
        Me.txtT_ItemColor.Size = New System.Drawing.Size(153, 21)
        Me.txtT_ItemColor.TabIndex = 206
        Me.txtT_ItemColor.Tag_Validating = ""
        '
        'txtT_ItemSize
        '
        Me.txtT_ItemSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ItemSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_ItemSize.EscCodeEnabled = False
        Me.txtT_ItemSize.HelpCaption = Nothing
        Me.txtT_ItemSize.HelpURL = Nothing
        Me.txtT_ItemSize.Location = New System.Drawing.Point(73, 168)
        Me.txtT_ItemSize.Name = "txtT_ItemSize"
        Me.txtT_ItemSize.ReadOnly = True
        Me.txtT_ItemSize.Size = New System.Drawing.Size(153, 21)
        Me.txtT_ItemSize.TabIndex = 205
        Me.txtT_ItemSize.Tag_Validating = ""
        '
        'txtT_BatchNo
        '
        Me.txtT_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_BatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_BatchNo.EscCodeEnabled = False
        Me.txtT_BatchNo.HelpCaption = Nothing
        Me.txtT_BatchNo.HelpURL = Nothing
        Me.txtT_BatchNo.Location = New System.Drawing.Point(73, 144)
        Me.txtT_BatchNo.Name = "txtT_BatchNo"
        Me.txtT_BatchNo.ReadOnly = True
        Me.txtT_BatchNo.Size = New System.Drawing.Size(153, 21)
        Me.txtT_BatchNo.TabIndex = 204
        Me.txtT_BatchNo.Tag_Validating = ""
        '
        'txtT_LotNo
        '
        Me.txtT_LotNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_LotNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_LotNo.EscCodeEnabled = False
        Me.txtT_LotNo.HelpCaption = Nothing
        Me.txtT_LotNo.HelpURL = Nothing
        Me.txtT_LotNo.Location = New System.Drawing.Point(73, 120)
        Me.txtT_LotNo.Name = "txtT_LotNo"
        Me.txtT_LotNo.ReadOnly = True
        Me.txtT_LotNo.Size = New System.Drawing.Size(153, 21)
        Me.txtT_LotNo.TabIndex = 203
        Me.txtT_LotNo.Tag_Validating = ""
        '
        'txtT_Grade
        '
        Me.txtT_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Grade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_Grade.EscCodeEnabled = False
        Me.txtT_Grade.HelpCaption = Nothing
        Me.txtT_Grade.HelpURL = Nothing
        Me.txtT_Grade.Location = New System.Drawing.Point(73, 96)
        Me.txtT_Grade.Name = "txtT_Grade"
        Me.txtT_Grade.ReadOnly = True
        Me.txtT_Grade.Size = New System.Drawing.Size(153, 21)
        Me.txtT_Grade.TabIndex = 202
        Me.txtT_Grade.Tag_Validating = ""
        '
        'rbT_Qty
        '
        Me.rbT_Qty.Location = New System.Drawing.Point(9, 5)
        Me.rbT_Qty.Name = "rbT_Qty"
        Me.rbT_Qty.Size = New System.Drawing.Size(15, 15)
        Me.rbT_Qty.TabIndex = 198
        '
        'btnT_PickQty
        '
        Me.btnT_PickQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_PickQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_PickQty.HelpCaption = Nothing
        Me.btnT_PickQty.HelpURL = Nothing
        Me.btnT_PickQty.Location = New System.Drawing.Point(174, 50)
        Me.btnT_PickQty.Name = "btnT_PickQty"
        Me.btnT_PickQty.Size = New System.Drawing.Size(52, 20)
        Me.btnT_PickQty.TabIndex = 194
        Me.btnT_PickQty.Text = "Pick"
        '
        'CsLabel5
        '
        Me.CsLabel5.HelpCaption = Nothing
        Me.CsLabel5.HelpURL = Nothing
        Me.CsLabel5.Location = New System.Drawing.Point(3, 52)
        Me.CsLabel5.Name = "CsLabel5"
        Me.CsLabel5.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel5.Text = "Qty"
        '
        'CsLabel3
        '
        Me.CsLabel3.HelpCaption = Nothing
        Me.CsLabel3.HelpURL = Nothing
        Me.CsLabel3.Location = New System.Drawing.Point(3, 75)
        Me.CsLabel3.Name = "CsLabel3"
        Me.CsLabel3.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel3.Text = "Item #"
        '
        'txtT_Qty
        '
        Me.txtT_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Qty.EscCodeEnabled = False
        Me.txtT_Qty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtT_Qty.HelpCaption = Nothing
        Me.txtT_Qty.HelpURL = Nothing
        Me.txtT_Qty.Location = New System.Drawing.Point(73, 50)
        Me.txtT_Qty.Name = "txtT_Qty"
        Me.txtT_Qty.Size = New System.Drawing.Size(71, 19)
        Me.txtT_Qty.TabIndex = 189
        Me.txtT_Qty.Tag_Validating = ""
        '
        'txtT_ItemNo
        '
        Me.txtT_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ItemNo.BackColor = System.Drawing.Color.White
        Me.txtT_ItemNo.EscCodeEnabled = False
        Me.txtT_ItemNo.HelpCaption = Nothing
        Me.txtT_ItemNo.HelpURL = Nothing
        Me.txtT_ItemNo.Location = New System.Drawing.Point(73, 72)
        Me.txtT_ItemNo.Name = "txtT_ItemNo"
        Me.txtT_ItemNo.Size = New System.Drawing.Size(153, 21)
        Me.txtT_ItemNo.TabIndex = 188
        Me.txtT_ItemNo.Tag_Validating = ""
        '
        'CsLabel1
        '
        Me.CsLabel1.HelpCaption = Nothing
        Me.CsLabel1.HelpURL = Nothing
        Me.CsLabel1.Location = New System.Drawing.Point(77, 2)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel1.Text = "Trx (Qty)"
        '
        'tabUndo
        '
        Me.tabUndo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tabUndo.Controls.Add(Me.btnU_UndoCarton)
        Me.tabUndo.Controls.Add(Me.btnU_NewDestPalletNo)
        Me.tabUndo.Controls.Add(Me.txtU_Ptr)
        Me.tabUndo.Controls.Add(Me.btnU_UndoItem)
        Me.tabUndo.Controls.Add(Me.CsLabel6)
        Me.tabUndo.Controls.Add(Me.txtU_CartonNo)
        Me.tabUndo.Controls.Add(Me.CsLabel7)
        Me.tabUndo.Controls.Add(Me.CsLabel19)
        Me.tabUndo.Controls.Add(Me.CsLabel20)
        Me.tabUndo.Controls.Add(Me.CsLabel21)
        Me.tabUndo.Controls.Add(Me.CsLabel22)
        Me.tabUndo.Controls.Add(Me.CsLabel23)
        Me.tabUndo.Controls.Add(Me.txtU_ItemClass)
        Me.tabUndo.Controls.Add(Me.txtU_ItemColor)
        Me.tabUndo.Controls.Add(Me.txtU_ItemSize)
        Me.tabUndo.Controls.Add(Me.txtU_BatchNo)
        Me.tabUndo.Controls.Add(Me.txtU_LotNo)
        Me.tabUndo.Controls.Add(Me.txtU_Grade)
        Me.tabUndo.Controls.Add(Me.CsLabel24)
        Me.tabUndo.Controls.Add(Me.CsLabel25)
        Me.tabUndo.Controls.Add(Me.txtU_Qty)
        Me.tabUndo.Controls.Add(Me.txtU_ItemNo)
        Me.tabUndo.Controls.Add(Me.btnU_DestPalletNo)
        Me.tabUndo.Controls.Add(Me.txtU_DestPalletNo)
        Me.tabUndo.Controls.Add(Me.btnU_DestLocation)
        Me.tabUndo.Controls.Add(Me.txtU_DestLocation)
        Me.tabUndo.Location = New System.Drawing.Point(0, 0)
        Me.tabUndo.Name = "tabUndo"
        Me.tabUndo.Size = New System.Drawing.Size(240, 245)
        Me.tabUndo.Text = "Undo"
        '
        'btnU_UndoCarton
        '
        Me.btnU_UndoCarton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnU_UndoCarton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnU_UndoCarton.HelpCaption = Nothing
        Me.btnU_UndoCarton.HelpURL = Nothing
        Me.btnU_UndoCarton.Location = New System.Drawing.Point(83, 221)
        Me.btnU_UndoCarton.Name = "btnU_UndoCarton"
        Me.btnU_UndoCarton.Size = New System.Drawing.Size(75, 20)
        Me.btnU_UndoCarton.TabIndex = 287
        Me.btnU_UndoCarton.Text = "Undo Carton"
        '
        'btnU_NewDestPalletNo
        '
        Me.btnU_NewDestPalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnU_NewDestPalletNo.HelpCaption = Nothing
        Me.btnU_NewDestPalletNo.HelpURL = Nothing
        Me.btnU_NewDestPalletNo.Location = New System.Drawing.Point(215, 26)
        Me.btnU_NewDestPalletNo.Name = "btnU_NewDestPalletNo"
        Me.btnU_NewDestPalletNo.Size = New System.Drawing.Size(18, 20)
        Me.btnU_NewDestPalletNo.TabIndex = 277
        Me.btnU_NewDestPalletNo.Text = "N"
        '
        'txtU_Ptr
        '
        Me.txtU_Ptr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_Ptr.BackColor = System.Drawing.Color.Red
        Me.txtU_Ptr.EscCodeEnabled = False
        Me.txtU_Ptr.HelpCaption = Nothing
        Me.txtU_Ptr.HelpURL = Nothing
        Me.txtU_Ptr.Location = New System.Drawing.Point(10, 220)
        Me.txtU_Ptr.Name = "txtU_Ptr"
        Me.txtU_Ptr.ReadOnly = True
        Me.txtU_Ptr.Size = New System.Drawing.Size(36, 21)
        Me.txtU_Ptr.TabIndex = 267
        Me.txtU_Ptr.Tag_Validating = ""
        Me.txtU_Ptr.Visible = False
        '
        'btnU_UndoItem
        '
        Me.btnU_UndoItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnU_UndoItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnU_UndoItem.HelpCaption = Nothing
        Me.btnU_UndoItem.HelpURL = Nothing
        Me.btnU_UndoItem.Location = New System.Drawing.Point(164, 221)
        Me.btnU_UndoItem.Name = "btnU_UndoItem"
        Me.btnU_UndoItem.Size = New System.Drawing.Size(71, 20)
        Me.btnU_UndoItem.TabIndex = 257
        Me.btnU_UndoItem.Text = "Undo Item"
        '
        'CsLabel6
        '
        Me.CsLabel6.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel6.HelpCaption = Nothing
        Me.CsLabel6.HelpURL = Nothing
        Me.CsLabel6.Location = New System.Drawing.Point(10, 52)
        Me.CsLabel6.Name = "CsLabel6"
        Me.CsLabel6.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel6.Text = "Carton #"
        '
        'txtU_CartonNo
        '
        Me.txtU_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_CartonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_CartonNo.EscCodeEnabled = False
        Me.txtU_CartonNo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtU_CartonNo.HelpCaption = Nothing
        Me.txtU_CartonNo.HelpURL = Nothing
        Me.txtU_CartonNo.Location = New System.Drawing.Point(74, 50)
        Me.txtU_CartonNo.Name = "txtU_CartonNo"
        Me.txtU_CartonNo.ReadOnly = True
        Me.txtU_CartonNo.Size = New System.Drawing.Size(161, 18)
        Me.txtU_CartonNo.TabIndex = 248
        Me.txtU_CartonNo.Tag_Validating = ""
        '
        'CsLabel7
        '
        Me.CsLabel7.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel7.HelpCaption = Nothing
        Me.CsLabel7.HelpURL = Nothing
        Me.CsLabel7.Location = New System.Drawing.Point(10, 197)
        Me.CsLabel7.Name = "CsLabel7"
        Me.CsLabel7.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel7.Text = "Class"
        '
        'CsLabel19
        '
        Me.CsLabel19.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel19.HelpCaption = Nothing
        Me.CsLabel19.HelpURL = Nothing
        Me.CsLabel19.Location = New System.Drawing.Point(10, 179)
        Me.CsLabel19.Name = "CsLabel19"
        Me.CsLabel19.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel19.Text = "Color"
        '
        'CsLabel20
        '
        Me.CsLabel20.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel20.HelpCaption = Nothing
        Me.CsLabel20.HelpURL = Nothing
        Me.CsLabel20.Location = New System.Drawing.Point(10, 161)
        Me.CsLabel20.Name = "CsLabel20"
        Me.CsLabel20.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel20.Text = "Size"
        '
        'CsLabel21
        '
        Me.CsLabel21.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel21.HelpCaption = Nothing
        Me.CsLabel21.HelpURL = Nothing
        Me.CsLabel21.Location = New System.Drawing.Point(10, 143)
        Me.CsLabel21.Name = "CsLabel21"
        Me.CsLabel21.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel21.Text = "Batch #"
        '
        'CsLabel22
        '
        Me.CsLabel22.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel22.HelpCaption = Nothing
        Me.CsLabel22.HelpURL = Nothing
        Me.CsLabel22.Location = New System.Drawing.Point(10, 125)
        Me.CsLabel22.Name = "CsLabel22"
        Me.CsLabel22.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel22.Text = "Lot #"
        '
        'CsLabel23
        '
        Me.CsLabel23.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel23.HelpCaption = Nothing
        Me.CsLabel23.HelpURL = Nothing
        Me.CsLabel23.Location = New System.Drawing.Point(10, 107)
        Me.CsLabel23.Name = "CsLabel23"
        Me.CsLabel23.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel23.Text = "Grade"
        '
        'txtU_ItemClass
        '
        Me.txtU_ItemClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_ItemClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_ItemClass.EscCodeEnabled = False
        Me.txtU_ItemClass.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtU_ItemClass.HelpCaption = Nothing
        Me.txtU_ItemClass.HelpURL = Nothing
        Me.txtU_ItemClass.Location = New System.Drawing.Point(74, 195)
        Me.txtU_ItemClass.Name = "txtU_ItemClass"
        Me.txtU_ItemClass.ReadOnly = True
        Me.txtU_ItemClass.Size = New System.Drawing.Size(161, 18)
        Me.txtU_ItemClass.TabIndex = 247
        Me.txtU_ItemClass.Tag_Validating = ""
        '
        'txtU_ItemColor
        '
        Me.txtU_ItemColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_ItemColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_ItemColor.EscCodeEnabled = False
        Me.txtU_ItemColor.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtU_ItemColor.HelpCaption = Nothing
        Me.txtU_ItemColor.HelpURL = Nothing
        Me.txtU_ItemColor.Location = New System.Drawing.Point(74, 177)
        Me.txtU_ItemColor.Name = "txtU_ItemColor"
        Me.txtU_ItemColor.ReadOnly = True
        Me.txtU_ItemColor.Size = New System.Drawing.Size(161, 18)
        Me.txtU_ItemColor.TabIndex = 246
        Me.txtU_ItemColor.Tag_Validating = ""
        '
        'txtU_ItemSize
        '
        Me.txtU_ItemSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_ItemSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_ItemSize.EscCodeEnabled = False
        Me.txtU_ItemSize.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtU_ItemSize.HelpCaption = Nothing
        Me.txtU_ItemSize.HelpURL = Nothing
        Me.txtU_ItemSize.Location = New System.Drawing.Point(74, 159)
        Me.txtU_ItemSize.Name = "txtU_ItemSize"
        Me.txtU_ItemSize.ReadOnly = True
        Me.txtU_ItemSize.Size = New System.Drawing.Size(161, 18)
        Me.txtU_ItemSize.TabIndex = 245
        Me.txtU_ItemSize.Tag_Validating = ""
        '
        'txtU_BatchNo
        '
        Me.txtU_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_BatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_BatchNo.EscCodeEnabled = False
        Me.txtU_BatchNo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtU_BatchNo.HelpCaption = Nothing
        Me.txtU_BatchNo.HelpURL = Nothing
        Me.txtU_BatchNo.Location = New System.Drawing.Point(74, 141)
        Me.txtU_BatchNo.Name = "txtU_BatchNo"
        Me.txtU_BatchNo.ReadOnly = True
        Me.txtU_BatchNo.Size = New System.Drawing.Size(161, 18)
        Me.txtU_BatchNo.TabIndex = 244
        Me.txtU_BatchNo.Tag_Validating = ""
        '
        'txtU_LotNo
        '
        Me.txtU_LotNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_LotNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_LotNo.EscCodeEnabled = False
        Me.txtU_LotNo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtU_LotNo.HelpCaption = Nothing
        Me.txtU_LotNo.HelpURL = Nothing
        Me.txtU_LotNo.Location = New System.Drawing.Point(74, 123)
        Me.txtU_LotNo.Name = "txtU_LotNo"
        Me.txtU_LotNo.ReadOnly = True
        Me.txtU_LotNo.Size = New System.Drawing.Size(161, 18)
        Me.txtU_LotNo.TabIndex = 243
        Me.txtU_LotNo.Tag_Validating = ""
        '
        'txtU_Grade
        '
        Me.txtU_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_Grade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_Grade.EscCodeEnabled = False
        Me.txtU_Grade.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtU_Grade.HelpCaption = Nothing
        Me.txtU_Grade.HelpURL = Nothing
        Me.txtU_Grade.Location = New System.Drawing.Point(74, 105)
        Me.txtU_Grade.Name = "txtU_Grade"
        Me.txtU_Grade.ReadOnly = True
        Me.txtU_Grade.Size = New System.Drawing.Size(161, 18)
        Me.txtU_Grade.TabIndex = 242
        Me.txtU_Grade.Tag_Validating = ""
        '
        'CsLabel24
        '
        Me.CsLabel24.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel24.HelpCaption = Nothing
        Me.CsLabel24.HelpURL = Nothing
        Me.CsLabel24.Location = New System.Drawing.Point(10, 70)
        Me.CsLabel24.Name = "CsLabel24"
        Me.CsLabel24.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel24.Text = "Qty"
        '
        'CsLabel25
        '
        Me.CsLabel25.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel25.HelpCaption = Nothing
        Me.CsLabel25.HelpURL = Nothing
        Me.CsLabel25.Location = New System.Drawing.Point(10, 89)
        Me.CsLabel25.Name = "CsLabel25"
        Me.CsLabel25.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel25.Text = "Item #"
        '
        'txtU_Qty
        '
        Me.txtU_Qty.AllowNegative = False
        Me.txtU_Qty.AllowSpace = False
        Me.txtU_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_Qty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_Qty.ClearIfInvalid = True
        Me.txtU_Qty.EscCodeEnabled = False
        Me.txtU_Qty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtU_Qty.HelpCaption = Nothing
        Me.txtU_Qty.HelpURL = Nothing
        Me.txtU_Qty.Location = New System.Drawing.Point(74, 68)
        Me.txtU_Qty.Name = "txtU_Qty"
        Me.txtU_Qty.ReadOnly = True
        Me.txtU_Qty.ShowInvalidNumbersInRed = True
        Me.txtU_Qty.ShowInvalidNumericErrorMessage = True
        Me.txtU_Qty.ShowNegativeNumbersInRead = True
        Me.txtU_Qty.Size = New System.Drawing.Size(83, 19)
        Me.txtU_Qty.TabIndex = 241
        Me.txtU_Qty.Tag_Validating = ""
        '
        'txtU_ItemNo
        '
        Me.txtU_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_ItemNo.EscCodeEnabled = False
        Me.txtU_ItemNo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtU_ItemNo.HelpCaption = Nothing
        Me.txtU_ItemNo.HelpURL = Nothing
        Me.txtU_ItemNo.Location = New System.Drawing.Point(74, 87)
        Me.txtU_ItemNo.Name = "txtU_ItemNo"
        Me.txtU_ItemNo.ReadOnly = True
        Me.txtU_ItemNo.Size = New System.Drawing.Size(161, 18)
        Me.txtU_ItemNo.TabIndex = 240
        Me.txtU_ItemNo.Tag_Validating = ""
        '
        'btnU_DestPalletNo
        '
        Me.btnU_DestPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnU_DestPalletNo.HelpCaption = Nothing
        Me.btnU_DestPalletNo.HelpURL = Nothing
        Me.btnU_DestPalletNo.Location = New System.Drawing.Point(3, 25)
        Me.btnU_DestPalletNo.Name = "btnU_DestPalletNo"
        Me.btnU_DestPalletNo.Size = New System.Drawing.Size(65, 20)
        Me.btnU_DestPalletNo.TabIndex = 94
        Me.btnU_DestPalletNo.Text = "Dest Plt"
        '
        'txtU_DestPalletNo
        '
        Me.txtU_DestPalletNo.BackColor = System.Drawing.Color.White
        Me.txtU_DestPalletNo.EscCodeEnabled = False
        Me.txtU_DestPalletNo.HelpCaption = Nothing
        Me.txtU_DestPalletNo.HelpURL = Nothing
        Me.txtU_DestPalletNo.Location = New System.Drawing.Point(75, 25)
        Me.txtU_DestPalletNo.Name = "txtU_DestPalletNo"
        Me.txtU_DestPalletNo.Size = New System.Drawing.Size(136, 21)
        Me.txtU_DestPalletNo.TabIndex = 93
        Me.txtU_DestPalletNo.Tag_Validating = ""
        Me.txtU_DestPalletNo.Text = "123456789012345678"
        '
        'btnU_DestLocation
        '
        Me.btnU_DestLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnU_DestLocation.HelpCaption = Nothing
        Me.btnU_DestLocation.HelpURL = Nothing
        Me.btnU_DestLocation.Location = New System.Drawing.Point(3, 3)
        Me.btnU_DestLocation.Name = "btnU_DestLocation"
        Me.btnU_DestLocation.Size = New System.Drawing.Size(66, 20)
        Me.btnU_DestLocation.TabIndex = 92
        Me.btnU_DestLocation.Text = "Dest Loc"
        '
        'txtU_DestLocation
        '
        Me.txtU_DestLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_DestLocation.BackColor = System.Drawing.Color.White
        Me.txtU_DestLocation.EscCodeEnabled = False
        Me.txtU_DestLocation.HelpCaption = Nothing
        Me.txtU_DestLocation.HelpURL = Nothing
        Me.txtU_DestLocation.Location = New System.Drawing.Point(75, 3)
        Me.txtU_DestLocation.Name = "txtU_DestLocation"
        Me.txtU_DestLocation.Size = New System.Drawing.Size(158, 21)
        Me.txtU_DestLocation.TabIndex = 91
        Me.txtU_DestLocation.Tag_Validating = ""
        '
        'tabTrx3
        '
        Me.tabTrx3.Controls.Add(Me.Panel_SER)
        Me.tabTrx3.Controls.Add(Me.Panel_SKU)
        Me.tabTrx3.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx3.Name = "tabTrx3"
        Me.tabTrx3.Size = New System.Drawing.Size(240, 245)
        Me.tabTrx3.Text = "Trx 3"
        '
        'Panel_SER
        '
        Me.Panel_SER.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel_SER.Controls.Add(Me.lblT3_SerialCount)
        Me.Panel_SER.Controls.Add(Me.lblT3_LastSerialNo)
        Me.Panel_SER.Controls.Add(Me.rbT3_Serial)
        Me.Panel_SER.Controls.Add(Me.btnT3_PickSerial)
        Me.Panel_SER.Controls.Add(Me.CsLabel8)
        Me.Panel_SER.Controls.Add(Me.txtT3_SerialNo)
        Me.Panel_SER.Controls.Add(Me.CsLabel9)
        Me.Panel_SER.Location = New System.Drawing.Point(8, 131)
        Me.Panel_SER.Name = "Panel_SER"
        Me.Panel_SER.Size = New System.Drawing.Size(229, 110)
        '
        'lblT3_SerialCount
        '
        Me.lblT3_SerialCount.ForeColor = System.Drawing.Color.Green
        Me.lblT3_SerialCount.HelpCaption = Nothing
        Me.lblT3_SerialCount.HelpURL = Nothing
        Me.lblT3_SerialCount.Location = New System.Drawing.Point(3, 55)
        Me.lblT3_SerialCount.Name = "lblT3_SerialCount"
        Me.lblT3_SerialCount.Size = New System.Drawing.Size(35, 14)
        Me.lblT3_SerialCount.Text = "#"
        '
        'lblT3_LastSerialNo
        '
        Me.lblT3_LastSerialNo.ForeColor = System.Drawing.Color.Green
        Me.lblT3_LastSerialNo.HelpCaption = Nothing
        Me.lblT3_LastSerialNo.HelpURL = Nothing
        Me.lblT3_LastSerialNo.Location = New System.Drawing.Point(44, 55)
        Me.lblT3_LastSerialNo.Name = "lblT3_LastSerialNo"
        Me.lblT3_LastSerialNo.Size = New System.Drawing.Size(124, 14)
        Me.lblT3_LastSerialNo.Text = "#"
        '
        'rbT3_Serial
        '
        Me.rbT3_Serial.Location = New System.Drawing.Point(8, 3)
        Me.rbT3_Serial.Name = "rbT3_Serial"
        Me.rbT3_Serial.Size = New System.Drawing.Size(15, 15)
        Me.rbT3_Serial.TabIndex = 199
        '
        'btnT3_PickSerial
        '
        Me.btnT3_PickSerial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT3_PickSerial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT3_PickSerial.HelpCaption = Nothing
        Me.btnT3_PickSerial.HelpURL = Nothing
        Me.btnT3_PickSerial.Location = New System.Drawing.Point(171, 49)
        Me.btnT3_PickSerial.Name = "btnT3_PickSerial"
        Me.btnT3_PickSerial.Size = New System.Drawing.Size(52, 20)
        Me.btnT3_PickSerial.TabIndex = 192
        Me.btnT3_PickSerial.Text = "Pick"
        '
        'CsLabel8
        '
        Me.CsLabel8.HelpCaption = Nothing
        Me.CsLabel8.HelpURL = Nothing
        Me.CsLabel8.Location = New System.Drawing.Point(5, 26)
        Me.CsLabel8.Name = "CsLabel8"
        Me.CsLabel8.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel8.Text = "Serial #"
        '
        'txtT3_SerialNo
        '
        Me.txtT3_SerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT3_SerialNo.BackColor = System.Drawing.Color.White
        Me.txtT3_SerialNo.EscCodeEnabled = False
        Me.txtT3_SerialNo.HelpCaption = Nothing
        Me.txtT3_SerialNo.HelpURL = Nothing
        Me.txtT3_SerialNo.Location = New System.Drawing.Point(70, 26)
        Me.txtT3_SerialNo.Name = "txtT3_SerialNo"
        Me.txtT3_SerialNo.Size = New System.Drawing.Size(153, 21)
        Me.txtT3_SerialNo.TabIndex = 189
        Me.txtT3_SerialNo.Tag_Validating = ""
        '
        'CsLabel9
        '
        Me.CsLabel9.HelpCaption = Nothing
        Me.CsLabel9.HelpURL = Nothing
        Me.CsLabel9.Location = New System.Drawing.Point(77, 2)
        Me.CsLabel9.Name = "CsLabel9"
        Me.CsLabel9.Size = New System.Drawing.Size(79, 14)
        Me.CsLabel9.Text = "Trx (Serial)"
        '
        'Panel_SKU
        '
        Me.Panel_SKU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_SKU.Controls.Add(Me.lblT3_LastSKUNo)
        Me.Panel_SKU.Controls.Add(Me.lblT3_SKUCount)
        Me.Panel_SKU.Controls.Add(Me.rbT3_SKU)
        Me.Panel_SKU.Controls.Add(Me.btnT3_PickSKU)
        Me.Panel_SKU.Controls.Add(Me.CsLabel4)
        Me.Panel_SKU.Controls.Add(Me.txtT3_SKUNo)
        Me.Panel_SKU.Controls.Add(Me.CsLabel2)
        Me.Panel_SKU.Location = New System.Drawing.Point(8, 7)
        Me.Panel_SKU.Name = "Panel_SKU"
        Me.Panel_SKU.Size = New System.Drawing.Size(229, 110)
        '
        'lblT3_LastSKUNo
        '
        Me.lblT3_LastSKUNo.ForeColor = System.Drawing.Color.Green
        Me.lblT3_LastSKUNo.HelpCaption = Nothing
        Me.lblT3_LastSKUNo.HelpURL = Nothing
        Me.lblT3_LastSKUNo.Location = New System.Drawing.Point(44, 55)
        Me.lblT3_LastSKUNo.Name = "lblT3_LastSKUNo"
        Me.lblT3_LastSKUNo.Size = New System.Drawing.Size(124, 14)
        Me.lblT3_LastSKUNo.Text = "#"
        '
        'lblT3_SKUCount
        '
        Me.lblT3_SKUCount.ForeColor = System.Drawing.Color.Green
        Me.lblT3_SKUCount.HelpCaption = Nothing
        Me.lblT3_SKUCount.HelpURL = Nothing
        Me.lblT3_SKUCount.Location = New System.Drawing.Point(3, 55)
        Me.lblT3_SKUCount.Name = "lblT3_SKUCount"
        Me.lblT3_SKUCount.Size = New System.Drawing.Size(35, 14)
        Me.lblT3_SKUCount.Text = "#"
        '
        'rbT3_SKU
        '
        Me.rbT3_SKU.Location = New System.Drawing.Point(8, 3)
        Me.rbT3_SKU.Name = "rbT3_SKU"
        Me.rbT3_SKU.Size = New System.Drawing.Size(15, 15)
        Me.rbT3_SKU.TabIndex = 199
        '
        'btnT3_PickSKU
        '
        Me.btnT3_PickSKU.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT3_PickSKU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT3_PickSKU.HelpCaption = Nothing
        Me.btnT3_PickSKU.HelpURL = Nothing
        Me.btnT3_PickSKU.Location = New System.Drawing.Point(171, 49)
        Me.btnT3_PickSKU.Name = "btnT3_PickSKU"
        Me.btnT3_PickSKU.Size = New System.Drawing.Size(52, 20)
        Me.btnT3_PickSKU.TabIndex = 192
        Me.btnT3_PickSKU.Text = "Pick"
        '
        'CsLabel4
        '
        Me.CsLabel4.HelpCaption = Nothing
        Me.CsLabel4.HelpURL = Nothing
        Me.CsLabel4.Location = New System.Drawing.Point(5, 26)
        Me.CsLabel4.Name = "CsLabel4"
        Me.CsLabel4.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel4.Text = "SKU #"
        '
        'txtT3_SKUNo
        '
        Me.txtT3_SKUNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT3_SKUNo.BackColor = System.Drawing.Color.White
        Me.txtT3_SKUNo.EscCodeEnabled = False
        Me.txtT3_SKUNo.HelpCaption = Nothing
        Me.txtT3_SKUNo.HelpURL = Nothing
        Me.txtT3_SKUNo.Location = New System.Drawing.Point(70, 26)
        Me.txtT3_SKUNo.Name = "txtT3_SKUNo"
        Me.txtT3_SKUNo.Size = New System.Drawing.Size(153, 21)
        Me.txtT3_SKUNo.TabIndex = 189
        Me.txtT3_SKUNo.Tag_Validating = ""
        '
        'CsLabel2
        '
        Me.CsLabel2.HelpCaption = Nothing
        Me.CsLabel2.HelpURL = Nothing
        Me.CsLabel2.Location = New System.Drawing.Point(77, 2)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(59, 14)
        Me.CsLabel2.Text = "Trx (SKU)"
        '
        'frmPickingAdhoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPickingAdhoc"
        Me.Text = "Picking - Adhoc"
        Me.TabControl1.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tabDetail.ResumeLayout(False)
        Me.tabTrxLoc.ResumeLayout(False)
        Me.tabTrx1.ResumeLayout(False)
        Me.Panel_ITM.ResumeLayout(False)
        Me.tabUndo.ResumeLayout(False)
        Me.tabTrx3.ResumeLayout(False)
        Me.Panel_SER.ResumeLayout(False)
        Me.Panel_SKU.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
