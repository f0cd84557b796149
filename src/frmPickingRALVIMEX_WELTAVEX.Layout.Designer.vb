Partial Public Class frmPickingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'This section cannot be modified in the code editor. The Forms designer maintains the code within this section.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.txtH_CustomerName = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.dtpH_DlvrDate = New System.Windows.Forms.DateTimePicker
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Customer = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_WONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_WONo = New WMS_RF3_ControlLibrary.CSButton
        Me.tabDetail = New System.Windows.Forms.TabPage
        Me.btnD_Select = New WMS_RF3_ControlLibrary.CSButton
        Me.chkD_Expand = New System.Windows.Forms.CheckBox
        Me.Label11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_Zone = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtD_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnD_Expand = New WMS_RF3_ControlLibrary.CSButton
        Me.Label25 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyBal = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblD_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label27 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyPicked = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label29 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label30 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyReq = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtD_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnD_Refresh = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwD_Listview = New System.Windows.Forms.ListView
        Me.tabTrx = New System.Windows.Forms.TabPage
        Me.btnT_CloseWO = New WMS_RF3_ControlLibrary.CSButton
        Me.btnT_Reprint = New WMS_RF3_ControlLibrary.CSButton
        Me.btnT_Pick = New WMS_RF3_ControlLibrary.CSButton
        Me.txtT_PackPalletQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnT_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboT_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkT_PalletAutoPick = New System.Windows.Forms.CheckBox
        Me.chkT_CartonAutoPick = New System.Windows.Forms.CheckBox
        Me.Label14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_PalletQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnPalletDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.txtT_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.rbT_PalletNo = New System.Windows.Forms.RadioButton
        Me.btnCartonDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.Label13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_CartonQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtT_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.rbT_CartonNo = New System.Windows.Forms.RadioButton
        Me.txtT_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.rbT_SerialNo = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblT_WOUOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_WOQtyOpen = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtT_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label32 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label31 = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabTrxHistory = New System.Windows.Forms.TabPage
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
        Me.tabUndo = New System.Windows.Forms.TabPage
        Me.txtU_PackPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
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
        Me.Label34 = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabUnused = New System.Windows.Forms.TabPage
        Me.Label1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_PickedCartonCount = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label17 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_LastCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_LastQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label18 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_LastItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label28 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_LastBatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label15 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.TextBox1 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.TextBox7 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.TextBox21 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.TextBox8 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.TextBox22 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Button1 = New WMS_RF3_ControlLibrary.CSButton
        Me.Button2 = New WMS_RF3_ControlLibrary.CSButton
        Me.Label24 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label21 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label23 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboReceiptItemDisplayMode = New System.Windows.Forms.ComboBox
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tabDetail.SuspendLayout()
        Me.tabTrx.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabTrxHistory.SuspendLayout()
        Me.tabUndo.SuspendLayout()
        Me.pnlU_Input.SuspendLayout()
        Me.tabUnused.SuspendLayout()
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
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabHeader)
        Me.TabControl1.Controls.Add(Me.tabDetail)
        Me.TabControl1.Controls.Add(Me.tabTrx)
        Me.TabControl1.Controls.Add(Me.tabTrxHistory)
        Me.TabControl1.Controls.Add(Me.tabUndo)
        Me.TabControl1.Controls.Add(Me.tabUnused)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 42
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.txtH_CustomerName)
        Me.tabHeader.Controls.Add(Me.dtpH_DlvrDate)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Controls.Add(Me.Label10)
        Me.tabHeader.Controls.Add(Me.txtH_Customer)
        Me.tabHeader.Controls.Add(Me.Label9)
        Me.tabHeader.Controls.Add(Me.txtH_Status)
        Me.tabHeader.Controls.Add(Me.Label8)
        Me.tabHeader.Controls.Add(Me.txtH_Client)
        Me.tabHeader.Controls.Add(Me.btnH_Client)
        Me.tabHeader.Controls.Add(Me.txtH_WONo)
        Me.tabHeader.Controls.Add(Me.btnH_WONo)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(240, 245)
        Me.tabHeader.Text = "Header"
        '
        'txtH_CustomerName
        '
        Me.txtH_CustomerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_CustomerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_CustomerName.EscCodeEnabled = False
        Me.txtH_CustomerName.HelpCaption = Nothing
        Me.txtH_CustomerName.HelpURL = Nothing
        Me.txtH_CustomerName.Location = New System.Drawing.Point(8, 112)
        Me.txtH_CustomerName.Name = "txtH_CustomerName"
        Me.txtH_CustomerName.ReadOnly = True
        Me.txtH_CustomerName.Size = New System.Drawing.Size(225, 21)
        Me.txtH_CustomerName.TabIndex = 67
        Me.txtH_CustomerName.Tag_Validating = ""
        Me.txtH_CustomerName.WordWrap = False
        '
        'dtpH_DlvrDate
        '
        Me.dtpH_DlvrDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpH_DlvrDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpH_DlvrDate.Location = New System.Drawing.Point(78, 139)
        Me.dtpH_DlvrDate.Name = "dtpH_DlvrDate"
        Me.dtpH_DlvrDate.Size = New System.Drawing.Size(155, 22)
        Me.dtpH_DlvrDate.TabIndex = 61
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnH_Get)
        Me.PanelB.Location = New System.Drawing.Point(175, 209)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(56, 24)
        '
        'btnH_Get
        '
        Me.btnH_Get.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_Get.HelpCaption = Nothing
        Me.btnH_Get.HelpURL = Nothing
        Me.btnH_Get.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Get.Name = "btnH_Get"
        Me.btnH_Get.Size = New System.Drawing.Size(54, 21)
        Me.btnH_Get.TabIndex = 68
        Me.btnH_Get.Text = "Get"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnH_Clear)
        Me.PanelA.Location = New System.Drawing.Point(7, 209)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(64, 21)
        '
        'btnH_Clear
        '
        Me.btnH_Clear.HelpCaption = Nothing
        Me.btnH_Clear.HelpURL = Nothing
        Me.btnH_Clear.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Clear.Name = "btnH_Clear"
        Me.btnH_Clear.Size = New System.Drawing.Size(60, 21)
        Me.btnH_Clear.TabIndex = 68
        Me.btnH_Clear.Text = "Clear"
        '
        'Label10
        '
        Me.Label10.HelpCaption = Nothing
        Me.Label10.HelpURL = Nothing
        Me.Label10.Location = New System.Drawing.Point(8, 141)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 19)
        Me.Label10.Text = "Dlvr Date"
        '
        'txtH_Customer
        '
        Me.txtH_Customer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Customer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Customer.EscCodeEnabled = False
        Me.txtH_Customer.HelpCaption = Nothing
        Me.txtH_Customer.HelpURL = Nothing
        Me.txtH_Customer.Location = New System.Drawing.Point(77, 85)
        Me.txtH_Customer.Name = "txtH_Customer"
        Me.txtH_Customer.ReadOnly = True
        Me.txtH_Customer.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Customer.TabIndex = 54
        Me.txtH_Customer.Tag_Validating = ""
        '
        'Label9
        '
        Me.Label9.HelpCaption = Nothing
        Me.Label9.HelpURL = Nothing
        Me.Label9.Location = New System.Drawing.Point(5, 87)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 19)
        Me.Label9.Text = "Customer"
        '
        'txtH_Status
        '
        Me.txtH_Status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Status.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Status.EscCodeEnabled = False
        Me.txtH_Status.HelpCaption = Nothing
        Me.txtH_Status.HelpURL = Nothing
        Me.txtH_Status.Location = New System.Drawing.Point(77, 58)
        Me.txtH_Status.Name = "txtH_Status"
        Me.txtH_Status.ReadOnly = True
        Me.txtH_Status.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Status.TabIndex = 51
        Me.txtH_Status.Tag_Validating = ""
        '
        'Label8
        '
        Me.Label8.HelpCaption = Nothing
        Me.Label8.HelpURL = Nothing
        Me.Label8.Location = New System.Drawing.Point(5, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 19)
        Me.Label8.Text = "Status"
        '
        'txtH_Client
        '
        Me.txtH_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Client.EscCodeEnabled = False
        Me.txtH_Client.HelpCaption = Nothing
        Me.txtH_Client.HelpURL = Nothing
        Me.txtH_Client.Location = New System.Drawing.Point(77, 4)
        Me.txtH_Client.Name = "txtH_Client"
        Me.txtH_Client.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Client.TabIndex = 49
        Me.txtH_Client.Tag_Validating = ""
        '
        'btnH_Client
        '
        Me.btnH_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Client.HelpCaption = Nothing
        Me.btnH_Client.HelpURL = Nothing
        Me.btnH_Client.Location = New System.Drawing.Point(6, 4)
        Me.btnH_Client.Name = "btnH_Client"
        Me.btnH_Client.Size = New System.Drawing.Size(65, 21)
        Me.btnH_Client.TabIndex = 29
        Me.btnH_Client.Text = "Client"
        '
        'txtH_WONo
        '
        Me.txtH_WONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_WONo.EscCodeEnabled = False
        Me.txtH_WONo.HelpCaption = Nothing
        Me.txtH_WONo.HelpURL = Nothing
        Me.txtH_WONo.Location = New System.Drawing.Point(77, 31)
        Me.txtH_WONo.Name = "txtH_WONo"
        Me.txtH_WONo.Size = New System.Drawing.Size(155, 21)
        Me.txtH_WONo.TabIndex = 28
        Me.txtH_WONo.Tag_Validating = ""
        '
        'btnH_WONo
        '
        Me.btnH_WONo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_WONo.HelpCaption = Nothing
        Me.btnH_WONo.HelpURL = Nothing
        Me.btnH_WONo.Location = New System.Drawing.Point(6, 31)
        Me.btnH_WONo.Name = "btnH_WONo"
        Me.btnH_WONo.Size = New System.Drawing.Size(65, 21)
        Me.btnH_WONo.TabIndex = 27
        Me.btnH_WONo.Text = "WO#"
        '
        'tabDetail
        '
        Me.tabDetail.Controls.Add(Me.btnD_Select)
        Me.tabDetail.Controls.Add(Me.chkD_Expand)
        Me.tabDetail.Controls.Add(Me.Label11)
        Me.tabDetail.Controls.Add(Me.txtD_Zone)
        Me.tabDetail.Controls.Add(Me.txtD_Location)
        Me.tabDetail.Controls.Add(Me.Label5)
        Me.tabDetail.Controls.Add(Me.txtD_PalletNo)
        Me.tabDetail.Controls.Add(Me.btnD_Expand)
        Me.tabDetail.Controls.Add(Me.Label25)
        Me.tabDetail.Controls.Add(Me.txtD_QtyBal)
        Me.tabDetail.Controls.Add(Me.lblD_UOM)
        Me.tabDetail.Controls.Add(Me.Label27)
        Me.tabDetail.Controls.Add(Me.txtD_QtyPicked)
        Me.tabDetail.Controls.Add(Me.Label29)
        Me.tabDetail.Controls.Add(Me.Label30)
        Me.tabDetail.Controls.Add(Me.txtD_QtyReq)
        Me.tabDetail.Controls.Add(Me.txtD_ItemNo)
        Me.tabDetail.Controls.Add(Me.btnD_Refresh)
        Me.tabDetail.Controls.Add(Me.lvwD_Listview)
        Me.tabDetail.Location = New System.Drawing.Point(0, 0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(232, 242)
        Me.tabDetail.Text = "Details"
        '
        'btnD_Select
        '
        Me.btnD_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Select.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Select.HelpCaption = Nothing
        Me.btnD_Select.HelpURL = Nothing
        Me.btnD_Select.Location = New System.Drawing.Point(160, 216)
        Me.btnD_Select.Name = "btnD_Select"
        Me.btnD_Select.Size = New System.Drawing.Size(61, 20)
        Me.btnD_Select.TabIndex = 92
        Me.btnD_Select.Text = "Select"
        '
        'chkD_Expand
        '
        Me.chkD_Expand.Location = New System.Drawing.Point(212, 170)
        Me.chkD_Expand.Name = "chkD_Expand"
        Me.chkD_Expand.Size = New System.Drawing.Size(25, 17)
        Me.chkD_Expand.TabIndex = 84
        '
        'Label11
        '
        Me.Label11.HelpCaption = Nothing
        Me.Label11.HelpURL = Nothing
        Me.Label11.Location = New System.Drawing.Point(0, 126)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 21)
        Me.Label11.Text = "Location"
        '
        'txtD_Zone
        '
        Me.txtD_Zone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_Zone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_Zone.EscCodeEnabled = False
        Me.txtD_Zone.HelpCaption = Nothing
        Me.txtD_Zone.HelpURL = Nothing
        Me.txtD_Zone.Location = New System.Drawing.Point(69, 123)
        Me.txtD_Zone.Name = "txtD_Zone"
        Me.txtD_Zone.ReadOnly = True
        Me.txtD_Zone.Size = New System.Drawing.Size(48, 21)
        Me.txtD_Zone.TabIndex = 77
        Me.txtD_Zone.Tag_Validating = ""
        '
        'txtD_Location
        '
        Me.txtD_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_Location.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_Location.EscCodeEnabled = False
        Me.txtD_Location.HelpCaption = Nothing
        Me.txtD_Location.HelpURL = Nothing
        Me.txtD_Location.Location = New System.Drawing.Point(131, 123)
        Me.txtD_Location.Name = "txtD_Location"
        Me.txtD_Location.ReadOnly = True
        Me.txtD_Location.Size = New System.Drawing.Size(94, 21)
        Me.txtD_Location.TabIndex = 76
        Me.txtD_Location.Tag_Validating = ""
        '
        'Label5
        '
        Me.Label5.HelpCaption = Nothing
        Me.Label5.HelpURL = Nothing
        Me.Label5.Location = New System.Drawing.Point(0, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 21)
        Me.Label5.Text = "Pallet"
        '
        'txtD_PalletNo
        '
        Me.txtD_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_PalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_PalletNo.EscCodeEnabled = False
        Me.txtD_PalletNo.HelpCaption = Nothing
        Me.txtD_PalletNo.HelpURL = Nothing
        Me.txtD_PalletNo.Location = New System.Drawing.Point(69, 100)
        Me.txtD_PalletNo.Name = "txtD_PalletNo"
        Me.txtD_PalletNo.ReadOnly = True
        Me.txtD_PalletNo.Size = New System.Drawing.Size(156, 21)
        Me.txtD_PalletNo.TabIndex = 69
        Me.txtD_PalletNo.Tag_Validating = ""
        '
        'btnD_Expand
        '
        Me.btnD_Expand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Expand.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Expand.HelpCaption = Nothing
        Me.btnD_Expand.HelpURL = Nothing
        Me.btnD_Expand.Location = New System.Drawing.Point(24, 146)
        Me.btnD_Expand.Name = "btnD_Expand"
        Me.btnD_Expand.Size = New System.Drawing.Size(31, 20)
        Me.btnD_Expand.TabIndex = 61
        Me.btnD_Expand.Text = "Exp"
        Me.btnD_Expand.Visible = False
        '
        'Label25
        '
        Me.Label25.HelpCaption = Nothing
        Me.Label25.HelpURL = Nothing
        Me.Label25.Location = New System.Drawing.Point(0, 216)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 21)
        Me.Label25.Text = "Qty Open"
        '
        'txtD_QtyBal
        '
        Me.txtD_QtyBal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyBal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyBal.EscCodeEnabled = False
        Me.txtD_QtyBal.HelpCaption = Nothing
        Me.txtD_QtyBal.HelpURL = Nothing
        Me.txtD_QtyBal.Location = New System.Drawing.Point(69, 214)
        Me.txtD_QtyBal.Name = "txtD_QtyBal"
        Me.txtD_QtyBal.ReadOnly = True
        Me.txtD_QtyBal.Size = New System.Drawing.Size(85, 21)
        Me.txtD_QtyBal.TabIndex = 55
        Me.txtD_QtyBal.Tag_Validating = ""
        '
        'lblD_UOM
        '
        Me.lblD_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblD_UOM.HelpCaption = Nothing
        Me.lblD_UOM.HelpURL = Nothing
        Me.lblD_UOM.Location = New System.Drawing.Point(160, 172)
        Me.lblD_UOM.Name = "lblD_UOM"
        Me.lblD_UOM.Size = New System.Drawing.Size(61, 21)
        Me.lblD_UOM.Text = "uom"
        '
        'Label27
        '
        Me.Label27.HelpCaption = Nothing
        Me.Label27.HelpURL = Nothing
        Me.Label27.Location = New System.Drawing.Point(0, 194)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 21)
        Me.Label27.Text = "Qty Picked"
        '
        'txtD_QtyPicked
        '
        Me.txtD_QtyPicked.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyPicked.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyPicked.EscCodeEnabled = False
        Me.txtD_QtyPicked.HelpCaption = Nothing
        Me.txtD_QtyPicked.HelpURL = Nothing
        Me.txtD_QtyPicked.Location = New System.Drawing.Point(69, 192)
        Me.txtD_QtyPicked.Name = "txtD_QtyPicked"
        Me.txtD_QtyPicked.ReadOnly = True
        Me.txtD_QtyPicked.Size = New System.Drawing.Size(85, 21)
        Me.txtD_QtyPicked.TabIndex = 51
        Me.txtD_QtyPicked.Tag_Validating = ""
        '
        'Label29
        '
        Me.Label29.HelpCaption = Nothing
        Me.Label29.HelpURL = Nothing
        Me.Label29.Location = New System.Drawing.Point(0, 171)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 21)
        Me.Label29.Text = "Qty Req"
        '
        'Label30
        '
        Me.Label30.HelpCaption = Nothing
        Me.Label30.HelpURL = Nothing
        Me.Label30.Location = New System.Drawing.Point(0, 146)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 21)
        Me.Label30.Text = "Item"
        '
        'txtD_QtyReq
        '
        Me.txtD_QtyReq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyReq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyReq.EscCodeEnabled = False
        Me.txtD_QtyReq.HelpCaption = Nothing
        Me.txtD_QtyReq.HelpURL = Nothing
        Me.txtD_QtyReq.Location = New System.Drawing.Point(69, 169)
        Me.txtD_QtyReq.Name = "txtD_QtyReq"
        Me.txtD_QtyReq.ReadOnly = True
        Me.txtD_QtyReq.Size = New System.Drawing.Size(85, 21)
        Me.txtD_QtyReq.TabIndex = 49
        Me.txtD_QtyReq.Tag_Validating = ""
        '
        'txtD_ItemNo
        '
        Me.txtD_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_ItemNo.EscCodeEnabled = False
        Me.txtD_ItemNo.HelpCaption = Nothing
        Me.txtD_ItemNo.HelpURL = Nothing
        Me.txtD_ItemNo.Location = New System.Drawing.Point(69, 146)
        Me.txtD_ItemNo.Name = "txtD_ItemNo"
        Me.txtD_ItemNo.ReadOnly = True
        Me.txtD_ItemNo.Size = New System.Drawing.Size(156, 21)
        Me.txtD_ItemNo.TabIndex = 48
        Me.txtD_ItemNo.Tag_Validating = ""
        '
        'btnD_Refresh
        '
        Me.btnD_Refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Refresh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Refresh.HelpCaption = Nothing
        Me.btnD_Refresh.HelpURL = Nothing
        Me.btnD_Refresh.Location = New System.Drawing.Point(160, 193)
        Me.btnD_Refresh.Name = "btnD_Refresh"
        Me.btnD_Refresh.Size = New System.Drawing.Size(61, 20)
        Me.btnD_Refresh.TabIndex = 37
        Me.btnD_Refresh.Text = "Refresh"
        '
        'lvwD_Listview
        '
        Me.lvwD_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwD_Listview.FullRowSelect = True
        Me.lvwD_Listview.Location = New System.Drawing.Point(0, 7)
        Me.lvwD_Listview.Name = "lvwD_Listview"
        Me.lvwD_Listview.Size = New System.Drawing.Size(232, 89)
        Me.lvwD_Listview.TabIndex = 68
        Me.lvwD_Listview.View = System.Windows.Forms.View.Details
        '
        'tabTrx
        '
        Me.tabTrx.Controls.Add(Me.btnT_CloseWO)
        Me.tabTrx.Controls.Add(Me.btnT_Reprint)
        Me.tabTrx.Controls.Add(Me.btnT_Pick)
        Me.tabTrx.Controls.Add(Me.txtT_PackPalletQty)
        Me.tabTrx.Controls.Add(Me.Label12)
        Me.tabTrx.Controls.Add(Me.btnT_NewPallet)
        Me.tabTrx.Controls.Add(Me.cboT_PackPalletNo)
        Me.tabTrx.Controls.Add(Me.Panel2)
        Me.tabTrx.Controls.Add(Me.Panel1)
        Me.tabTrx.Controls.Add(Me.Label31)
        Me.tabTrx.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx.Name = "tabTrx"
        Me.tabTrx.Size = New System.Drawing.Size(240, 245)
        Me.tabTrx.Text = "Trx"
        '
        'btnT_CloseWO
        '
        Me.btnT_CloseWO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_CloseWO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_CloseWO.HelpCaption = Nothing
        Me.btnT_CloseWO.HelpURL = Nothing
        Me.btnT_CloseWO.Location = New System.Drawing.Point(5, 200)
        Me.btnT_CloseWO.Name = "btnT_CloseWO"
        Me.btnT_CloseWO.Size = New System.Drawing.Size(71, 20)
        Me.btnT_CloseWO.TabIndex = 111
        Me.btnT_CloseWO.Text = "Close WO"
        '
        'btnT_Reprint
        '
        Me.btnT_Reprint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_Reprint.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Reprint.HelpCaption = Nothing
        Me.btnT_Reprint.HelpURL = Nothing
        Me.btnT_Reprint.Location = New System.Drawing.Point(103, 200)
        Me.btnT_Reprint.Name = "btnT_Reprint"
        Me.btnT_Reprint.Size = New System.Drawing.Size(58, 20)
        Me.btnT_Reprint.TabIndex = 106
        Me.btnT_Reprint.Text = "RePrint"
        '
        'btnT_Pick
        '
        Me.btnT_Pick.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_Pick.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Pick.HelpCaption = Nothing
        Me.btnT_Pick.HelpURL = Nothing
        Me.btnT_Pick.Location = New System.Drawing.Point(193, 200)
        Me.btnT_Pick.Name = "btnT_Pick"
        Me.btnT_Pick.Size = New System.Drawing.Size(44, 20)
        Me.btnT_Pick.TabIndex = 101
        Me.btnT_Pick.Text = "Pick"
        '
        'txtT_PackPalletQty
        '
        Me.txtT_PackPalletQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_PackPalletQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_PackPalletQty.EscCodeEnabled = False
        Me.txtT_PackPalletQty.HelpCaption = Nothing
        Me.txtT_PackPalletQty.HelpURL = Nothing
        Me.txtT_PackPalletQty.Location = New System.Drawing.Point(69, 222)
        Me.txtT_PackPalletQty.Name = "txtT_PackPalletQty"
        Me.txtT_PackPalletQty.ReadOnly = True
        Me.txtT_PackPalletQty.Size = New System.Drawing.Size(62, 21)
        Me.txtT_PackPalletQty.TabIndex = 96
        Me.txtT_PackPalletQty.Tag_Validating = ""
        '
        'Label12
        '
        Me.Label12.HelpCaption = Nothing
        Me.Label12.HelpURL = Nothing
        Me.Label12.Location = New System.Drawing.Point(0, 222)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 21)
        Me.Label12.Text = "Pack P Qty"
        '
        'btnT_NewPallet
        '
        Me.btnT_NewPallet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_NewPallet.HelpCaption = Nothing
        Me.btnT_NewPallet.HelpURL = Nothing
        Me.btnT_NewPallet.Location = New System.Drawing.Point(214, 4)
        Me.btnT_NewPallet.Name = "btnT_NewPallet"
        Me.btnT_NewPallet.Size = New System.Drawing.Size(19, 20)
        Me.btnT_NewPallet.TabIndex = 47
        Me.btnT_NewPallet.Text = "N"
        '
        'cboT_PackPalletNo
        '
        Me.cboT_PackPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboT_PackPalletNo.EscCodeEnabled = False
        Me.cboT_PackPalletNo.HelpCaption = Nothing
        Me.cboT_PackPalletNo.HelpURL = Nothing
        Me.cboT_PackPalletNo.Location = New System.Drawing.Point(47, 3)
        Me.cboT_PackPalletNo.Name = "cboT_PackPalletNo"
        Me.cboT_PackPalletNo.Size = New System.Drawing.Size(161, 22)
        Me.cboT_PackPalletNo.TabIndex = 46
        Me.cboT_PackPalletNo.Tag_Validating = ""
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.chkT_PalletAutoPick)
        Me.Panel2.Controls.Add(Me.chkT_CartonAutoPick)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtT_PalletQty)
        Me.Panel2.Controls.Add(Me.btnPalletDetails)
        Me.Panel2.Controls.Add(Me.txtT_PalletNo)
        Me.Panel2.Controls.Add(Me.rbT_PalletNo)
        Me.Panel2.Controls.Add(Me.btnCartonDetails)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtT_CartonQty)
        Me.Panel2.Controls.Add(Me.txtT_CartonNo)
        Me.Panel2.Controls.Add(Me.rbT_CartonNo)
        Me.Panel2.Controls.Add(Me.txtT_SerialNo)
        Me.Panel2.Controls.Add(Me.rbT_SerialNo)
        Me.Panel2.Location = New System.Drawing.Point(0, 80)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 117)
        '
        'chkT_PalletAutoPick
        '
        Me.chkT_PalletAutoPick.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkT_PalletAutoPick.Checked = True
        Me.chkT_PalletAutoPick.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkT_PalletAutoPick.Location = New System.Drawing.Point(178, 92)
        Me.chkT_PalletAutoPick.Name = "chkT_PalletAutoPick"
        Me.chkT_PalletAutoPick.Size = New System.Drawing.Size(55, 18)
        Me.chkT_PalletAutoPick.TabIndex = 107
        Me.chkT_PalletAutoPick.Text = "Auto"
        '
        'chkT_CartonAutoPick
        '
        Me.chkT_CartonAutoPick.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkT_CartonAutoPick.Checked = True
        Me.chkT_CartonAutoPick.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkT_CartonAutoPick.Location = New System.Drawing.Point(178, 47)
        Me.chkT_CartonAutoPick.Name = "chkT_CartonAutoPick"
        Me.chkT_CartonAutoPick.Size = New System.Drawing.Size(55, 18)
        Me.chkT_CartonAutoPick.TabIndex = 106
        Me.chkT_CartonAutoPick.Text = "Auto"
        '
        'Label14
        '
        Me.Label14.HelpCaption = Nothing
        Me.Label14.HelpURL = Nothing
        Me.Label14.Location = New System.Drawing.Point(4, 92)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 19)
        Me.Label14.Text = "Plt Qty"
        '
        'txtT_PalletQty
        '
        Me.txtT_PalletQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_PalletQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_PalletQty.EscCodeEnabled = False
        Me.txtT_PalletQty.HelpCaption = Nothing
        Me.txtT_PalletQty.HelpURL = Nothing
        Me.txtT_PalletQty.Location = New System.Drawing.Point(60, 92)
        Me.txtT_PalletQty.Name = "txtT_PalletQty"
        Me.txtT_PalletQty.ReadOnly = True
        Me.txtT_PalletQty.Size = New System.Drawing.Size(100, 21)
        Me.txtT_PalletQty.TabIndex = 104
        Me.txtT_PalletQty.Tag_Validating = ""
        '
        'btnPalletDetails
        '
        Me.btnPalletDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPalletDetails.HelpCaption = Nothing
        Me.btnPalletDetails.HelpURL = Nothing
        Me.btnPalletDetails.Location = New System.Drawing.Point(205, 70)
        Me.btnPalletDetails.Name = "btnPalletDetails"
        Me.btnPalletDetails.Size = New System.Drawing.Size(20, 20)
        Me.btnPalletDetails.TabIndex = 102
        Me.btnPalletDetails.Text = "?"
        '
        'txtT_PalletNo
        '
        Me.txtT_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_PalletNo.EscCodeEnabled = False
        Me.txtT_PalletNo.HelpCaption = Nothing
        Me.txtT_PalletNo.HelpURL = Nothing
        Me.txtT_PalletNo.Location = New System.Drawing.Point(60, 70)
        Me.txtT_PalletNo.Name = "txtT_PalletNo"
        Me.txtT_PalletNo.Size = New System.Drawing.Size(140, 21)
        Me.txtT_PalletNo.TabIndex = 101
        Me.txtT_PalletNo.Tag_Validating = ""
        '
        'rbT_PalletNo
        '
        Me.rbT_PalletNo.Location = New System.Drawing.Point(0, 70)
        Me.rbT_PalletNo.Name = "rbT_PalletNo"
        Me.rbT_PalletNo.Size = New System.Drawing.Size(66, 18)
        Me.rbT_PalletNo.TabIndex = 100
        Me.rbT_PalletNo.Text = "Pallet"
        '
        'btnCartonDetails
        '
        Me.btnCartonDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCartonDetails.HelpCaption = Nothing
        Me.btnCartonDetails.HelpURL = Nothing
        Me.btnCartonDetails.Location = New System.Drawing.Point(205, 25)
        Me.btnCartonDetails.Name = "btnCartonDetails"
        Me.btnCartonDetails.Size = New System.Drawing.Size(20, 20)
        Me.btnCartonDetails.TabIndex = 98
        Me.btnCartonDetails.Text = "?"
        '
        'Label13
        '
        Me.Label13.HelpCaption = Nothing
        Me.Label13.HelpURL = Nothing
        Me.Label13.Location = New System.Drawing.Point(4, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 19)
        Me.Label13.Text = "Ctn Qty"
        '
        'txtT_CartonQty
        '
        Me.txtT_CartonQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_CartonQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_CartonQty.EscCodeEnabled = False
        Me.txtT_CartonQty.HelpCaption = Nothing
        Me.txtT_CartonQty.HelpURL = Nothing
        Me.txtT_CartonQty.Location = New System.Drawing.Point(60, 47)
        Me.txtT_CartonQty.Name = "txtT_CartonQty"
        Me.txtT_CartonQty.ReadOnly = True
        Me.txtT_CartonQty.Size = New System.Drawing.Size(100, 21)
        Me.txtT_CartonQty.TabIndex = 95
        Me.txtT_CartonQty.Tag_Validating = ""
        '
        'txtT_CartonNo
        '
        Me.txtT_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_CartonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_CartonNo.EscCodeEnabled = False
        Me.txtT_CartonNo.HelpCaption = Nothing
        Me.txtT_CartonNo.HelpURL = Nothing
        Me.txtT_CartonNo.Location = New System.Drawing.Point(60, 25)
        Me.txtT_CartonNo.Name = "txtT_CartonNo"
        Me.txtT_CartonNo.ReadOnly = True
        Me.txtT_CartonNo.Size = New System.Drawing.Size(140, 21)
        Me.txtT_CartonNo.TabIndex = 94
        Me.txtT_CartonNo.Tag_Validating = ""
        '
        'rbT_CartonNo
        '
        Me.rbT_CartonNo.Location = New System.Drawing.Point(0, 25)
        Me.rbT_CartonNo.Name = "rbT_CartonNo"
        Me.rbT_CartonNo.Size = New System.Drawing.Size(66, 18)
        Me.rbT_CartonNo.TabIndex = 97
        Me.rbT_CartonNo.Text = "Carton"
        '
        'txtT_SerialNo
        '
        Me.txtT_SerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_SerialNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_SerialNo.EscCodeEnabled = False
        Me.txtT_SerialNo.HelpCaption = Nothing
        Me.txtT_SerialNo.HelpURL = Nothing
        Me.txtT_SerialNo.Location = New System.Drawing.Point(60, 3)
        Me.txtT_SerialNo.Name = "txtT_SerialNo"
        Me.txtT_SerialNo.ReadOnly = True
        Me.txtT_SerialNo.Size = New System.Drawing.Size(172, 21)
        Me.txtT_SerialNo.TabIndex = 92
        Me.txtT_SerialNo.Tag_Validating = ""
        '
        'rbT_SerialNo
        '
        Me.rbT_SerialNo.Location = New System.Drawing.Point(0, 3)
        Me.rbT_SerialNo.Name = "rbT_SerialNo"
        Me.rbT_SerialNo.Size = New System.Drawing.Size(66, 18)
        Me.rbT_SerialNo.TabIndex = 91
        Me.rbT_SerialNo.Text = "Serial"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblT_WOUOM)
        Me.Panel1.Controls.Add(Me.txtT_WOQtyOpen)
        Me.Panel1.Controls.Add(Me.txtT_ItemNo)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Location = New System.Drawing.Point(0, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 50)
        '
        'lblT_WOUOM
        '
        Me.lblT_WOUOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblT_WOUOM.HelpCaption = Nothing
        Me.lblT_WOUOM.HelpURL = Nothing
        Me.lblT_WOUOM.Location = New System.Drawing.Point(172, 28)
        Me.lblT_WOUOM.Name = "lblT_WOUOM"
        Me.lblT_WOUOM.Size = New System.Drawing.Size(61, 21)
        Me.lblT_WOUOM.Text = "uom"
        '
        'txtT_WOQtyOpen
        '
        Me.txtT_WOQtyOpen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_WOQtyOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_WOQtyOpen.EscCodeEnabled = False
        Me.txtT_WOQtyOpen.HelpCaption = Nothing
        Me.txtT_WOQtyOpen.HelpURL = Nothing
        Me.txtT_WOQtyOpen.Location = New System.Drawing.Point(60, 27)
        Me.txtT_WOQtyOpen.Name = "txtT_WOQtyOpen"
        Me.txtT_WOQtyOpen.ReadOnly = True
        Me.txtT_WOQtyOpen.Size = New System.Drawing.Size(99, 21)
        Me.txtT_WOQtyOpen.TabIndex = 87
        Me.txtT_WOQtyOpen.Tag_Validating = ""
        '
        'txtT_ItemNo
        '
        Me.txtT_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ItemNo.EscCodeEnabled = False
        Me.txtT_ItemNo.HelpCaption = Nothing
        Me.txtT_ItemNo.HelpURL = Nothing
        Me.txtT_ItemNo.Location = New System.Drawing.Point(60, 4)
        Me.txtT_ItemNo.Name = "txtT_ItemNo"
        Me.txtT_ItemNo.Size = New System.Drawing.Size(170, 21)
        Me.txtT_ItemNo.TabIndex = 27
        Me.txtT_ItemNo.Tag_Validating = ""
        '
        'Label16
        '
        Me.Label16.HelpCaption = Nothing
        Me.Label16.HelpURL = Nothing
        Me.Label16.Location = New System.Drawing.Point(1, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 19)
        Me.Label16.Text = "Item"
        '
        'Label32
        '
        Me.Label32.HelpCaption = Nothing
        Me.Label32.HelpURL = Nothing
        Me.Label32.Location = New System.Drawing.Point(-2, 27)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(68, 21)
        Me.Label32.Text = "Qty Open"
        '
        'Label31
        '
        Me.Label31.HelpCaption = Nothing
        Me.Label31.HelpURL = Nothing
        Me.Label31.Location = New System.Drawing.Point(0, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 19)
        Me.Label31.Text = "Pack P#"
        '
        'tabTrxHistory
        '
        Me.tabTrxHistory.Controls.Add(Me.lblTH_UOM)
        Me.tabTrxHistory.Controls.Add(Me.Label3)
        Me.tabTrxHistory.Controls.Add(Me.Label4)
        Me.tabTrxHistory.Controls.Add(Me.Label6)
        Me.tabTrxHistory.Controls.Add(Me.txtTH_WONo)
        Me.tabTrxHistory.Controls.Add(Me.txtTH_Qty)
        Me.tabTrxHistory.Controls.Add(Me.txtTH_ItemNo)
        Me.tabTrxHistory.Controls.Add(Me.txtTH_SCPNo)
        Me.tabTrxHistory.Controls.Add(Me.lblTH_SCPType)
        Me.tabTrxHistory.Controls.Add(Me.lvwTH_Listview)
        Me.tabTrxHistory.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxHistory.Name = "tabTrxHistory"
        Me.tabTrxHistory.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxHistory.Text = "History"
        '
        'lblTH_UOM
        '
        Me.lblTH_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTH_UOM.HelpCaption = Nothing
        Me.lblTH_UOM.HelpURL = Nothing
        Me.lblTH_UOM.Location = New System.Drawing.Point(161, 197)
        Me.lblTH_UOM.Name = "lblTH_UOM"
        Me.lblTH_UOM.Size = New System.Drawing.Size(64, 21)
        Me.lblTH_UOM.Text = "uom"
        '
        'Label3
        '
        Me.Label3.HelpCaption = Nothing
        Me.Label3.HelpURL = Nothing
        Me.Label3.Location = New System.Drawing.Point(8, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 21)
        Me.Label3.Text = "WO #"
        '
        'Label4
        '
        Me.Label4.HelpCaption = Nothing
        Me.Label4.HelpURL = Nothing
        Me.Label4.Location = New System.Drawing.Point(8, 197)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 21)
        Me.Label4.Text = "Qty"
        '
        'Label6
        '
        Me.Label6.HelpCaption = Nothing
        Me.Label6.HelpURL = Nothing
        Me.Label6.Location = New System.Drawing.Point(7, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 21)
        Me.Label6.Text = "Item"
        '
        'txtTH_WONo
        '
        Me.txtTH_WONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_WONo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_WONo.EscCodeEnabled = False
        Me.txtTH_WONo.HelpCaption = Nothing
        Me.txtTH_WONo.HelpURL = Nothing
        Me.txtTH_WONo.Location = New System.Drawing.Point(66, 148)
        Me.txtTH_WONo.Name = "txtTH_WONo"
        Me.txtTH_WONo.ReadOnly = True
        Me.txtTH_WONo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_WONo.TabIndex = 35
        Me.txtTH_WONo.Tag_Validating = ""
        '
        'txtTH_Qty
        '
        Me.txtTH_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_Qty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_Qty.EscCodeEnabled = False
        Me.txtTH_Qty.HelpCaption = Nothing
        Me.txtTH_Qty.HelpURL = Nothing
        Me.txtTH_Qty.Location = New System.Drawing.Point(66, 197)
        Me.txtTH_Qty.Name = "txtTH_Qty"
        Me.txtTH_Qty.ReadOnly = True
        Me.txtTH_Qty.Size = New System.Drawing.Size(89, 21)
        Me.txtTH_Qty.TabIndex = 34
        Me.txtTH_Qty.Tag_Validating = ""
        '
        'txtTH_ItemNo
        '
        Me.txtTH_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_ItemNo.EscCodeEnabled = False
        Me.txtTH_ItemNo.HelpCaption = Nothing
        Me.txtTH_ItemNo.HelpURL = Nothing
        Me.txtTH_ItemNo.Location = New System.Drawing.Point(66, 172)
        Me.txtTH_ItemNo.Name = "txtTH_ItemNo"
        Me.txtTH_ItemNo.ReadOnly = True
        Me.txtTH_ItemNo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_ItemNo.TabIndex = 33
        Me.txtTH_ItemNo.Tag_Validating = ""
        '
        'txtTH_SCPNo
        '
        Me.txtTH_SCPNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_SCPNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_SCPNo.EscCodeEnabled = False
        Me.txtTH_SCPNo.HelpCaption = Nothing
        Me.txtTH_SCPNo.HelpURL = Nothing
        Me.txtTH_SCPNo.Location = New System.Drawing.Point(66, 221)
        Me.txtTH_SCPNo.Name = "txtTH_SCPNo"
        Me.txtTH_SCPNo.ReadOnly = True
        Me.txtTH_SCPNo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_SCPNo.TabIndex = 32
        Me.txtTH_SCPNo.Tag_Validating = ""
        '
        'lblTH_SCPType
        '
        Me.lblTH_SCPType.HelpCaption = Nothing
        Me.lblTH_SCPType.HelpURL = Nothing
        Me.lblTH_SCPType.Location = New System.Drawing.Point(7, 221)
        Me.lblTH_SCPType.Name = "lblTH_SCPType"
        Me.lblTH_SCPType.Size = New System.Drawing.Size(53, 21)
        Me.lblTH_SCPType.Text = "S/C/P #"
        '
        'lvwTH_Listview
        '
        Me.lvwTH_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwTH_Listview.FullRowSelect = True
        Me.lvwTH_Listview.Location = New System.Drawing.Point(0, 4)
        Me.lvwTH_Listview.Name = "lvwTH_Listview"
        Me.lvwTH_Listview.Size = New System.Drawing.Size(232, 138)
        Me.lvwTH_Listview.TabIndex = 31
        Me.lvwTH_Listview.View = System.Windows.Forms.View.Details
        '
        'tabUndo
        '
        Me.tabUndo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tabUndo.Controls.Add(Me.txtU_PackPalletNo)
        Me.tabUndo.Controls.Add(Me.pnlU_Input)
        Me.tabUndo.Controls.Add(Me.btnU_UnPick)
        Me.tabUndo.Controls.Add(Me.Label34)
        Me.tabUndo.Location = New System.Drawing.Point(0, 0)
        Me.tabUndo.Name = "tabUndo"
        Me.tabUndo.Size = New System.Drawing.Size(232, 242)
        Me.tabUndo.Text = "Undo"
        '
        'txtU_PackPalletNo
        '
        Me.txtU_PackPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_PackPalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_PackPalletNo.EscCodeEnabled = False
        Me.txtU_PackPalletNo.HelpCaption = Nothing
        Me.txtU_PackPalletNo.HelpURL = Nothing
        Me.txtU_PackPalletNo.Location = New System.Drawing.Point(63, 7)
        Me.txtU_PackPalletNo.Name = "txtU_PackPalletNo"
        Me.txtU_PackPalletNo.ReadOnly = True
        Me.txtU_PackPalletNo.Size = New System.Drawing.Size(162, 21)
        Me.txtU_PackPalletNo.TabIndex = 118
        Me.txtU_PackPalletNo.Tag_Validating = ""
        '
        'pnlU_Input
        '
        Me.pnlU_Input.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlU_Input.Controls.Add(Me.lblU_SerialNo)
        Me.pnlU_Input.Controls.Add(Me.lblU_PalletNo)
        Me.pnlU_Input.Controls.Add(Me.txtU_PalletQty)
        Me.pnlU_Input.Controls.Add(Me.lblU_PalletQty)
        Me.pnlU_Input.Controls.Add(Me.txtU_SerialNo)
        Me.pnlU_Input.Controls.Add(Me.lblU_CartonNo)
        Me.pnlU_Input.Controls.Add(Me.txtU_PalletNo)
        Me.pnlU_Input.Controls.Add(Me.txtU_CartonNo)
        Me.pnlU_Input.Controls.Add(Me.lblU_CartonQty)
        Me.pnlU_Input.Controls.Add(Me.txtU_CartonQty)
        Me.pnlU_Input.Location = New System.Drawing.Point(3, 63)
        Me.pnlU_Input.Name = "pnlU_Input"
        Me.pnlU_Input.Size = New System.Drawing.Size(237, 143)
        '
        'lblU_SerialNo
        '
        Me.lblU_SerialNo.Enabled = False
        Me.lblU_SerialNo.HelpCaption = Nothing
        Me.lblU_SerialNo.HelpURL = Nothing
        Me.lblU_SerialNo.Location = New System.Drawing.Point(3, 5)
        Me.lblU_SerialNo.Name = "lblU_SerialNo"
        Me.lblU_SerialNo.Size = New System.Drawing.Size(46, 19)
        Me.lblU_SerialNo.Text = "Serial"
        Me.lblU_SerialNo.Visible = False
        '
        'lblU_PalletNo
        '
        Me.lblU_PalletNo.Enabled = False
        Me.lblU_PalletNo.HelpCaption = Nothing
        Me.lblU_PalletNo.HelpURL = Nothing
        Me.lblU_PalletNo.Location = New System.Drawing.Point(4, 86)
        Me.lblU_PalletNo.Name = "lblU_PalletNo"
        Me.lblU_PalletNo.Size = New System.Drawing.Size(46, 19)
        Me.lblU_PalletNo.Text = "Pallet"
        Me.lblU_PalletNo.Visible = False
        '
        'txtU_PalletQty
        '
        Me.txtU_PalletQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_PalletQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_PalletQty.Enabled = False
        Me.txtU_PalletQty.EscCodeEnabled = False
        Me.txtU_PalletQty.HelpCaption = Nothing
        Me.txtU_PalletQty.HelpURL = Nothing
        Me.txtU_PalletQty.Location = New System.Drawing.Point(60, 113)
        Me.txtU_PalletQty.Name = "txtU_PalletQty"
        Me.txtU_PalletQty.ReadOnly = True
        Me.txtU_PalletQty.Size = New System.Drawing.Size(111, 21)
        Me.txtU_PalletQty.TabIndex = 114
        Me.txtU_PalletQty.Tag_Validating = ""
        Me.txtU_PalletQty.Visible = False
        '
        'lblU_PalletQty
        '
        Me.lblU_PalletQty.Enabled = False
        Me.lblU_PalletQty.HelpCaption = Nothing
        Me.lblU_PalletQty.HelpURL = Nothing
        Me.lblU_PalletQty.Location = New System.Drawing.Point(4, 115)
        Me.lblU_PalletQty.Name = "lblU_PalletQty"
        Me.lblU_PalletQty.Size = New System.Drawing.Size(46, 19)
        Me.lblU_PalletQty.Text = "Plt Qty"
        Me.lblU_PalletQty.Visible = False
        '
        'txtU_SerialNo
        '
        Me.txtU_SerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_SerialNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_SerialNo.Enabled = False
        Me.txtU_SerialNo.EscCodeEnabled = False
        Me.txtU_SerialNo.HelpCaption = Nothing
        Me.txtU_SerialNo.HelpURL = Nothing
        Me.txtU_SerialNo.Location = New System.Drawing.Point(60, 5)
        Me.txtU_SerialNo.Name = "txtU_SerialNo"
        Me.txtU_SerialNo.ReadOnly = True
        Me.txtU_SerialNo.Size = New System.Drawing.Size(170, 21)
        Me.txtU_SerialNo.TabIndex = 108
        Me.txtU_SerialNo.Tag_Validating = ""
        Me.txtU_SerialNo.Visible = False
        '
        'lblU_CartonNo
        '
        Me.lblU_CartonNo.HelpCaption = Nothing
        Me.lblU_CartonNo.HelpURL = Nothing
        Me.lblU_CartonNo.Location = New System.Drawing.Point(3, 32)
        Me.lblU_CartonNo.Name = "lblU_CartonNo"
        Me.lblU_CartonNo.Size = New System.Drawing.Size(46, 19)
        Me.lblU_CartonNo.Text = "Carton"
        '
        'txtU_PalletNo
        '
        Me.txtU_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_PalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_PalletNo.Enabled = False
        Me.txtU_PalletNo.EscCodeEnabled = False
        Me.txtU_PalletNo.HelpCaption = Nothing
        Me.txtU_PalletNo.HelpURL = Nothing
        Me.txtU_PalletNo.Location = New System.Drawing.Point(60, 86)
        Me.txtU_PalletNo.Name = "txtU_PalletNo"
        Me.txtU_PalletNo.Size = New System.Drawing.Size(170, 21)
        Me.txtU_PalletNo.TabIndex = 113
        Me.txtU_PalletNo.Tag_Validating = ""
        Me.txtU_PalletNo.Visible = False
        '
        'txtU_CartonNo
        '
        Me.txtU_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_CartonNo.BackColor = System.Drawing.Color.White
        Me.txtU_CartonNo.EscCodeEnabled = False
        Me.txtU_CartonNo.HelpCaption = Nothing
        Me.txtU_CartonNo.HelpURL = Nothing
        Me.txtU_CartonNo.Location = New System.Drawing.Point(60, 32)
        Me.txtU_CartonNo.Name = "txtU_CartonNo"
        Me.txtU_CartonNo.ReadOnly = True
        Me.txtU_CartonNo.Size = New System.Drawing.Size(170, 21)
        Me.txtU_CartonNo.TabIndex = 109
        Me.txtU_CartonNo.Tag_Validating = ""
        '
        'lblU_CartonQty
        '
        Me.lblU_CartonQty.HelpCaption = Nothing
        Me.lblU_CartonQty.HelpURL = Nothing
        Me.lblU_CartonQty.Location = New System.Drawing.Point(4, 59)
        Me.lblU_CartonQty.Name = "lblU_CartonQty"
        Me.lblU_CartonQty.Size = New System.Drawing.Size(46, 19)
        Me.lblU_CartonQty.Text = "Ctn Qty"
        '
        'txtU_CartonQty
        '
        Me.txtU_CartonQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_CartonQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_CartonQty.EscCodeEnabled = False
        Me.txtU_CartonQty.HelpCaption = Nothing
        Me.txtU_CartonQty.HelpURL = Nothing
        Me.txtU_CartonQty.Location = New System.Drawing.Point(60, 59)
        Me.txtU_CartonQty.Name = "txtU_CartonQty"
        Me.txtU_CartonQty.ReadOnly = True
        Me.txtU_CartonQty.Size = New System.Drawing.Size(111, 21)
        Me.txtU_CartonQty.TabIndex = 110
        Me.txtU_CartonQty.Tag_Validating = ""
        '
        'btnU_UnPick
        '
        Me.btnU_UnPick.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnU_UnPick.HelpCaption = Nothing
        Me.btnU_UnPick.HelpURL = Nothing
        Me.btnU_UnPick.Location = New System.Drawing.Point(159, 212)
        Me.btnU_UnPick.Name = "btnU_UnPick"
        Me.btnU_UnPick.Size = New System.Drawing.Size(66, 20)
        Me.btnU_UnPick.TabIndex = 116
        Me.btnU_UnPick.Text = "UnPick"
        '
        'Label34
        '
        Me.Label34.HelpCaption = Nothing
        Me.Label34.HelpURL = Nothing
        Me.Label34.Location = New System.Drawing.Point(3, 9)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(71, 19)
        Me.Label34.Text = "Pack Plt #"
        '
        'tabUnused
        '
        Me.tabUnused.Controls.Add(Me.Label1)
        Me.tabUnused.Controls.Add(Me.txtT_PickedCartonCount)
        Me.tabUnused.Controls.Add(Me.Label17)
        Me.tabUnused.Controls.Add(Me.txtT_LastCartonNo)
        Me.tabUnused.Controls.Add(Me.txtT_LastQty)
        Me.tabUnused.Controls.Add(Me.Label18)
        Me.tabUnused.Controls.Add(Me.txtT_LastItemNo)
        Me.tabUnused.Controls.Add(Me.Label19)
        Me.tabUnused.Controls.Add(Me.Label28)
        Me.tabUnused.Controls.Add(Me.txtD_BatchNo)
        Me.tabUnused.Controls.Add(Me.txtT_LastBatchNo)
        Me.tabUnused.Controls.Add(Me.Label20)
        Me.tabUnused.Controls.Add(Me.Label15)
        Me.tabUnused.Controls.Add(Me.txtT_BatchNo)
        Me.tabUnused.Location = New System.Drawing.Point(0, 0)
        Me.tabUnused.Name = "tabUnused"
        Me.tabUnused.Size = New System.Drawing.Size(232, 242)
        '
        'Label1
        '
        Me.Label1.HelpCaption = Nothing
        Me.Label1.HelpURL = Nothing
        Me.Label1.Location = New System.Drawing.Point(7, 164)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 19)
        Me.Label1.Text = "# Cartons Picked"
        '
        'txtT_PickedCartonCount
        '
        Me.txtT_PickedCartonCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_PickedCartonCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_PickedCartonCount.EscCodeEnabled = False
        Me.txtT_PickedCartonCount.HelpCaption = Nothing
        Me.txtT_PickedCartonCount.HelpURL = Nothing
        Me.txtT_PickedCartonCount.Location = New System.Drawing.Point(166, 164)
        Me.txtT_PickedCartonCount.Name = "txtT_PickedCartonCount"
        Me.txtT_PickedCartonCount.Size = New System.Drawing.Size(49, 21)
        Me.txtT_PickedCartonCount.TabIndex = 63
        Me.txtT_PickedCartonCount.Tag_Validating = ""
        '
        'Label17
        '
        Me.Label17.HelpCaption = Nothing
        Me.Label17.HelpURL = Nothing
        Me.Label17.Location = New System.Drawing.Point(13, 116)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 19)
        Me.Label17.Text = "Last Carton"
        '
        'txtT_LastCartonNo
        '
        Me.txtT_LastCartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_LastCartonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_LastCartonNo.EscCodeEnabled = False
        Me.txtT_LastCartonNo.HelpCaption = Nothing
        Me.txtT_LastCartonNo.HelpURL = Nothing
        Me.txtT_LastCartonNo.Location = New System.Drawing.Point(91, 114)
        Me.txtT_LastCartonNo.Name = "txtT_LastCartonNo"
        Me.txtT_LastCartonNo.Size = New System.Drawing.Size(130, 21)
        Me.txtT_LastCartonNo.TabIndex = 58
        Me.txtT_LastCartonNo.Tag_Validating = ""
        '
        'txtT_LastQty
        '
        Me.txtT_LastQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_LastQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_LastQty.EscCodeEnabled = False
        Me.txtT_LastQty.HelpCaption = Nothing
        Me.txtT_LastQty.HelpURL = Nothing
        Me.txtT_LastQty.Location = New System.Drawing.Point(91, 137)
        Me.txtT_LastQty.Name = "txtT_LastQty"
        Me.txtT_LastQty.Size = New System.Drawing.Size(89, 21)
        Me.txtT_LastQty.TabIndex = 57
        Me.txtT_LastQty.Tag_Validating = ""
        '
        'Label18
        '
        Me.Label18.HelpCaption = Nothing
        Me.Label18.HelpURL = Nothing
        Me.Label18.Location = New System.Drawing.Point(12, 139)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 19)
        Me.Label18.Text = "Last Qty"
        '
        'txtT_LastItemNo
        '
        Me.txtT_LastItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_LastItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_LastItemNo.EscCodeEnabled = False
        Me.txtT_LastItemNo.HelpCaption = Nothing
        Me.txtT_LastItemNo.HelpURL = Nothing
        Me.txtT_LastItemNo.Location = New System.Drawing.Point(91, 87)
        Me.txtT_LastItemNo.Name = "txtT_LastItemNo"
        Me.txtT_LastItemNo.Size = New System.Drawing.Size(130, 21)
        Me.txtT_LastItemNo.TabIndex = 56
        Me.txtT_LastItemNo.Tag_Validating = ""
        '
        'Label19
        '
        Me.Label19.HelpCaption = Nothing
        Me.Label19.HelpURL = Nothing
        Me.Label19.Location = New System.Drawing.Point(13, 87)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 19)
        Me.Label19.Text = "Last Item"
        '
        'Label28
        '
        Me.Label28.HelpCaption = Nothing
        Me.Label28.HelpURL = Nothing
        Me.Label28.Location = New System.Drawing.Point(8, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 21)
        Me.Label28.Text = "Batch"
        '
        'txtD_BatchNo
        '
        Me.txtD_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_BatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_BatchNo.EscCodeEnabled = False
        Me.txtD_BatchNo.HelpCaption = Nothing
        Me.txtD_BatchNo.HelpURL = Nothing
        Me.txtD_BatchNo.Location = New System.Drawing.Point(77, 61)
        Me.txtD_BatchNo.Name = "txtD_BatchNo"
        Me.txtD_BatchNo.Size = New System.Drawing.Size(148, 21)
        Me.txtD_BatchNo.TabIndex = 52
        Me.txtD_BatchNo.Tag_Validating = ""
        '
        'txtT_LastBatchNo
        '
        Me.txtT_LastBatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_LastBatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_LastBatchNo.EscCodeEnabled = False
        Me.txtT_LastBatchNo.HelpCaption = Nothing
        Me.txtT_LastBatchNo.HelpURL = Nothing
        Me.txtT_LastBatchNo.Location = New System.Drawing.Point(85, 34)
        Me.txtT_LastBatchNo.Name = "txtT_LastBatchNo"
        Me.txtT_LastBatchNo.Size = New System.Drawing.Size(130, 21)
        Me.txtT_LastBatchNo.TabIndex = 45
        Me.txtT_LastBatchNo.Tag_Validating = ""
        '
        'Label20
        '
        Me.Label20.HelpCaption = Nothing
        Me.Label20.HelpURL = Nothing
        Me.Label20.Location = New System.Drawing.Point(6, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 19)
        Me.Label20.Text = "Last Batch"
        '
        'Label15
        '
        Me.Label15.HelpCaption = Nothing
        Me.Label15.HelpURL = Nothing
        Me.Label15.Location = New System.Drawing.Point(7, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 19)
        Me.Label15.Text = "Batch"
        '
        'txtT_BatchNo
        '
        Me.txtT_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_BatchNo.EscCodeEnabled = False
        Me.txtT_BatchNo.HelpCaption = Nothing
        Me.txtT_BatchNo.HelpURL = Nothing
        Me.txtT_BatchNo.Location = New System.Drawing.Point(68, 7)
        Me.txtT_BatchNo.Name = "txtT_BatchNo"
        Me.txtT_BatchNo.Size = New System.Drawing.Size(157, 21)
        Me.txtT_BatchNo.TabIndex = 36
        Me.txtT_BatchNo.Tag_Validating = ""
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox1.EscCodeEnabled = False
        Me.TextBox1.HelpCaption = Nothing
        Me.TextBox1.HelpURL = Nothing
        Me.TextBox1.Location = New System.Drawing.Point(77, 217)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(89, 21)
        Me.TextBox1.TabIndex = 75
        Me.TextBox1.Tag_Validating = ""
        Me.TextBox1.Text = "200"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox7.EscCodeEnabled = False
        Me.TextBox7.HelpCaption = Nothing
        Me.TextBox7.HelpURL = Nothing
        Me.TextBox7.Location = New System.Drawing.Point(77, 195)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(89, 21)
        Me.TextBox7.TabIndex = 74
        Me.TextBox7.Tag_Validating = ""
        Me.TextBox7.Text = "300"
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox21.EscCodeEnabled = False
        Me.TextBox21.HelpCaption = Nothing
        Me.TextBox21.HelpURL = Nothing
        Me.TextBox21.Location = New System.Drawing.Point(77, 172)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(89, 21)
        Me.TextBox21.TabIndex = 72
        Me.TextBox21.Tag_Validating = ""
        Me.TextBox21.Text = "500"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox8.EscCodeEnabled = False
        Me.TextBox8.HelpCaption = Nothing
        Me.TextBox8.HelpURL = Nothing
        Me.TextBox8.Location = New System.Drawing.Point(77, 149)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(156, 21)
        Me.TextBox8.TabIndex = 73
        Me.TextBox8.Tag_Validating = ""
        Me.TextBox8.Text = "BATCH-1"
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox22.EscCodeEnabled = False
        Me.TextBox22.HelpCaption = Nothing
        Me.TextBox22.HelpURL = Nothing
        Me.TextBox22.Location = New System.Drawing.Point(77, 126)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(156, 21)
        Me.TextBox22.TabIndex = 71
        Me.TextBox22.Tag_Validating = ""
        Me.TextBox22.Text = "ITEM-1"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button1.HelpCaption = Nothing
        Me.Button1.HelpURL = Nothing
        Me.Button1.Location = New System.Drawing.Point(173, 217)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 20)
        Me.Button1.TabIndex = 76
        Me.Button1.Text = "Expand"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button2.HelpCaption = Nothing
        Me.Button2.HelpURL = Nothing
        Me.Button2.Location = New System.Drawing.Point(166, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 20)
        Me.Button2.TabIndex = 69
        Me.Button2.Text = "Refresh"
        '
        'Label24
        '
        Me.Label24.HelpCaption = Nothing
        Me.Label24.HelpURL = Nothing
        Me.Label24.Location = New System.Drawing.Point(8, 214)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 21)
        Me.Label24.Text = "Qty Bal"
        '
        'Label2
        '
        Me.Label2.HelpCaption = Nothing
        Me.Label2.HelpURL = Nothing
        Me.Label2.Location = New System.Drawing.Point(8, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 21)
        Me.Label2.Text = "Qty Rcvd"
        '
        'Label21
        '
        Me.Label21.HelpCaption = Nothing
        Me.Label21.HelpURL = Nothing
        Me.Label21.Location = New System.Drawing.Point(8, 146)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 21)
        Me.Label21.Text = "Batch"
        '
        'Label22
        '
        Me.Label22.HelpCaption = Nothing
        Me.Label22.HelpURL = Nothing
        Me.Label22.Location = New System.Drawing.Point(8, 169)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 21)
        Me.Label22.Text = "Qty Req"
        '
        'Label23
        '
        Me.Label23.HelpCaption = Nothing
        Me.Label23.HelpURL = Nothing
        Me.Label23.Location = New System.Drawing.Point(8, 123)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 21)
        Me.Label23.Text = "Item"
        '
        'cboReceiptItemDisplayMode
        '
        Me.cboReceiptItemDisplayMode.DisplayMember = "1"
        Me.cboReceiptItemDisplayMode.Items.Add("Open Items")
        Me.cboReceiptItemDisplayMode.Items.Add("Received Items")
        Me.cboReceiptItemDisplayMode.Items.Add("All Items")
        Me.cboReceiptItemDisplayMode.Location = New System.Drawing.Point(7, 4)
        Me.cboReceiptItemDisplayMode.Name = "cboReceiptItemDisplayMode"
        Me.cboReceiptItemDisplayMode.Size = New System.Drawing.Size(145, 22)
        Me.cboReceiptItemDisplayMode.TabIndex = 40
        '
        'frmPickingRALVIMEX_WELTAVEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPickingRALVIMEX_WELTAVEX"
        Me.Text = "Picking (WELTAVEX)"
        Me.TabControl1.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tabDetail.ResumeLayout(False)
        Me.tabTrx.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tabTrxHistory.ResumeLayout(False)
        Me.tabUndo.ResumeLayout(False)
        Me.pnlU_Input.ResumeLayout(False)
        Me.tabUnused.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
