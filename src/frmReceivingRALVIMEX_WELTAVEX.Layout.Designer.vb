Partial Public Class frmReceivingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim tabUnused As System.Windows.Forms.TabPage
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim ListViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Dim ListViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem
        Me.txtZ_KeyboardSink = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label17 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTH_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label26 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_Qty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtU_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label29 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label28 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label21 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_CartonRcvdWeight = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtT_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnH_NewReceiptNo = New WMS_RF3_ControlLibrary.CSButton
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.Label35 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_ReceiptType = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_SaveReceiptHeader = New WMS_RF3_ControlLibrary.CSButton
        Me.dtpH_ExpReceiptDate = New System.Windows.Forms.DateTimePicker
        Me.Label25 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_PONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_PONo = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_DocRefNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnH_ReceiptNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_ReceiptNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabDetail = New System.Windows.Forms.TabPage
        Me.txtD_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.Label31 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnD_Select = New WMS_RF3_ControlLibrary.CSButton
        Me.Label24 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyBal = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblD_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyRcvd = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label23 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyReq = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtD_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.cboD_ItemDisplayMode = New System.Windows.Forms.ComboBox
        Me.btnD_Refresh = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwD_Listview = New System.Windows.Forms.ListView
        Me.ColumnLineNo = New System.Windows.Forms.ColumnHeader
        Me.ColumnItemNo = New System.Windows.Forms.ColumnHeader
        Me.ColumnQtyReq = New System.Windows.Forms.ColumnHeader
        Me.ColumnQtyRcv = New System.Windows.Forms.ColumnHeader
        Me.ColumnUOM = New System.Windows.Forms.ColumnHeader
        Me.ColumnBatch = New System.Windows.Forms.ColumnHeader
        Me.tabTrx = New System.Windows.Forms.TabPage
        Me.btnT_PopupPickface = New WMS_RF3_ControlLibrary.CSButton
        Me.btnT_FindPutawayLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.Label9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnT_ClosePallet = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnT_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.txtT_LastCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_PalletCartonCount = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboT_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnT_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtT_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnT_Grade = New WMS_RF3_ControlLibrary.CSButton
        Me.Label32 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.txtT_ASNQtyRcvd = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_ASNQtyReq = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnT_Add = New WMS_RF3_ControlLibrary.CSButton
        Me.Label11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_Qty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.Label1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblT_ASNQtyRcvd = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblT_UnclosePallets = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabHistory = New System.Windows.Forms.TabPage
        Me.lblTH_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label18 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTH_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label15 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTH_Qty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtTH_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTH_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwTH_Listview = New System.Windows.Forms.ListView
        Me.tabUndo = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label34 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtU_PalletStatus = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnU_ReopenPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.Label2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboU_PalletNo = New System.Windows.Forms.ComboBox
        Me.Label30 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtU_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtU_LastCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnU_Remove = New WMS_RF3_ControlLibrary.CSButton
        Me.Label27 = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabSerials = New System.Windows.Forms.TabPage
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        tabUnused = New System.Windows.Forms.TabPage
        tabUnused.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tabDetail.SuspendLayout()
        Me.tabTrx.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabHistory.SuspendLayout()
        Me.tabUndo.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabUnused
        '
        tabUnused.Controls.Add(Me.txtZ_KeyboardSink)
        tabUnused.Controls.Add(Me.Label17)
        tabUnused.Controls.Add(Me.txtTH_BatchNo)
        tabUnused.Controls.Add(Me.Label26)
        tabUnused.Controls.Add(Me.txtU_Qty)
        tabUnused.Controls.Add(Me.txtU_ItemNo)
        tabUnused.Controls.Add(Me.Label29)
        tabUnused.Controls.Add(Me.txtU_BatchNo)
        tabUnused.Controls.Add(Me.Label28)
        tabUnused.Controls.Add(Me.Label21)
        tabUnused.Controls.Add(Me.txtD_BatchNo)
        tabUnused.Controls.Add(Me.Label12)
        tabUnused.Controls.Add(Me.txtT_CartonRcvdWeight)
        tabUnused.Controls.Add(Me.txtT_BatchNo)
        tabUnused.Controls.Add(Me.Label10)
        tabUnused.Controls.Add(Me.btnH_NewReceiptNo)
        tabUnused.Location = New System.Drawing.Point(0, 0)
        tabUnused.Name = "tabUnused"
        tabUnused.Size = New System.Drawing.Size(232, 242)
        '
        'txtZ_KeyboardSink
        '
        Me.txtZ_KeyboardSink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZ_KeyboardSink.EscCodeEnabled = False
        Me.txtZ_KeyboardSink.HelpCaption = Nothing
        Me.txtZ_KeyboardSink.HelpURL = Nothing
        Me.txtZ_KeyboardSink.Location = New System.Drawing.Point(90, 7)
        Me.txtZ_KeyboardSink.Name = "txtZ_KeyboardSink"
        Me.txtZ_KeyboardSink.Size = New System.Drawing.Size(63, 21)
        Me.txtZ_KeyboardSink.TabIndex = 76
        Me.txtZ_KeyboardSink.Tag_Validating = ""
        '
        'Label17
        '
        Me.Label17.HelpCaption = Nothing
        Me.Label17.HelpURL = Nothing
        Me.Label17.Location = New System.Drawing.Point(12, 209)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 21)
        Me.Label17.Text = "Batch"
        '
        'txtTH_BatchNo
        '
        Me.txtTH_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_BatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_BatchNo.EscCodeEnabled = False
        Me.txtTH_BatchNo.HelpCaption = Nothing
        Me.txtTH_BatchNo.HelpURL = Nothing
        Me.txtTH_BatchNo.Location = New System.Drawing.Point(70, 209)
        Me.txtTH_BatchNo.Name = "txtTH_BatchNo"
        Me.txtTH_BatchNo.Size = New System.Drawing.Size(155, 21)
        Me.txtTH_BatchNo.TabIndex = 69
        Me.txtTH_BatchNo.Tag_Validating = Nothing
        '
        'Label26
        '
        Me.Label26.HelpCaption = Nothing
        Me.Label26.HelpURL = Nothing
        Me.Label26.Location = New System.Drawing.Point(19, 180)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(46, 19)
        Me.Label26.Text = "Qty"
        '
        'txtU_Qty
        '
        Me.txtU_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_Qty.EscCodeEnabled = False
        Me.txtU_Qty.HelpCaption = Nothing
        Me.txtU_Qty.HelpURL = Nothing
        Me.txtU_Qty.Location = New System.Drawing.Point(68, 178)
        Me.txtU_Qty.Name = "txtU_Qty"
        Me.txtU_Qty.Size = New System.Drawing.Size(63, 21)
        Me.txtU_Qty.TabIndex = 66
        Me.txtU_Qty.Tag_Validating = ""
        '
        'txtU_ItemNo
        '
        Me.txtU_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_ItemNo.EscCodeEnabled = False
        Me.txtU_ItemNo.HelpCaption = Nothing
        Me.txtU_ItemNo.HelpURL = Nothing
        Me.txtU_ItemNo.Location = New System.Drawing.Point(68, 151)
        Me.txtU_ItemNo.Name = "txtU_ItemNo"
        Me.txtU_ItemNo.Size = New System.Drawing.Size(157, 21)
        Me.txtU_ItemNo.TabIndex = 63
        Me.txtU_ItemNo.Tag_Validating = Nothing
        '
        'Label29
        '
        Me.Label29.HelpCaption = Nothing
        Me.Label29.HelpURL = Nothing
        Me.Label29.Location = New System.Drawing.Point(19, 151)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 19)
        Me.Label29.Text = "Item"
        '
        'txtU_BatchNo
        '
        Me.txtU_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_BatchNo.EscCodeEnabled = False
        Me.txtU_BatchNo.HelpCaption = Nothing
        Me.txtU_BatchNo.HelpURL = Nothing
        Me.txtU_BatchNo.Location = New System.Drawing.Point(70, 124)
        Me.txtU_BatchNo.Name = "txtU_BatchNo"
        Me.txtU_BatchNo.Size = New System.Drawing.Size(157, 21)
        Me.txtU_BatchNo.TabIndex = 60
        Me.txtU_BatchNo.Tag_Validating = Nothing
        '
        'Label28
        '
        Me.Label28.HelpCaption = Nothing
        Me.Label28.HelpURL = Nothing
        Me.Label28.Location = New System.Drawing.Point(15, 126)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(50, 19)
        Me.Label28.Text = "Batch"
        '
        'Label21
        '
        Me.Label21.HelpCaption = Nothing
        Me.Label21.HelpURL = Nothing
        Me.Label21.Location = New System.Drawing.Point(15, 97)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 21)
        Me.Label21.Text = "Batch"
        '
        'txtD_BatchNo
        '
        Me.txtD_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_BatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_BatchNo.EscCodeEnabled = False
        Me.txtD_BatchNo.HelpCaption = Nothing
        Me.txtD_BatchNo.HelpURL = Nothing
        Me.txtD_BatchNo.Location = New System.Drawing.Point(69, 97)
        Me.txtD_BatchNo.Name = "txtD_BatchNo"
        Me.txtD_BatchNo.Size = New System.Drawing.Size(156, 21)
        Me.txtD_BatchNo.TabIndex = 56
        Me.txtD_BatchNo.Tag_Validating = Nothing
        '
        'Label12
        '
        Me.Label12.HelpCaption = Nothing
        Me.Label12.HelpURL = Nothing
        Me.Label12.Location = New System.Drawing.Point(17, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 19)
        Me.Label12.Text = "Weight"
        '
        'txtT_CartonRcvdWeight
        '
        Me.txtT_CartonRcvdWeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_CartonRcvdWeight.EscCodeEnabled = False
        Me.txtT_CartonRcvdWeight.HelpCaption = Nothing
        Me.txtT_CartonRcvdWeight.HelpURL = Nothing
        Me.txtT_CartonRcvdWeight.Location = New System.Drawing.Point(69, 70)
        Me.txtT_CartonRcvdWeight.Name = "txtT_CartonRcvdWeight"
        Me.txtT_CartonRcvdWeight.Size = New System.Drawing.Size(63, 21)
        Me.txtT_CartonRcvdWeight.TabIndex = 53
        Me.txtT_CartonRcvdWeight.Tag_Validating = ""
        '
        'txtT_BatchNo
        '
        Me.txtT_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_BatchNo.EscCodeEnabled = False
        Me.txtT_BatchNo.HelpCaption = Nothing
        Me.txtT_BatchNo.HelpURL = Nothing
        Me.txtT_BatchNo.Location = New System.Drawing.Point(68, 40)
        Me.txtT_BatchNo.Name = "txtT_BatchNo"
        Me.txtT_BatchNo.Size = New System.Drawing.Size(157, 21)
        Me.txtT_BatchNo.TabIndex = 50
        Me.txtT_BatchNo.Tag_Validating = Nothing
        '
        'Label10
        '
        Me.Label10.HelpCaption = Nothing
        Me.Label10.HelpURL = Nothing
        Me.Label10.Location = New System.Drawing.Point(19, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 19)
        Me.Label10.Text = "Batch"
        '
        'btnH_NewReceiptNo
        '
        Me.btnH_NewReceiptNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_NewReceiptNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_NewReceiptNo.HelpCaption = Nothing
        Me.btnH_NewReceiptNo.HelpURL = Nothing
        Me.btnH_NewReceiptNo.Location = New System.Drawing.Point(11, 3)
        Me.btnH_NewReceiptNo.Name = "btnH_NewReceiptNo"
        Me.btnH_NewReceiptNo.Size = New System.Drawing.Size(23, 20)
        Me.btnH_NewReceiptNo.TabIndex = 48
        Me.btnH_NewReceiptNo.Text = "N"
        Me.btnH_NewReceiptNo.Visible = False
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
        Me.TabControl1.Controls.Add(Me.tabHistory)
        Me.TabControl1.Controls.Add(Me.tabUndo)
        Me.TabControl1.Controls.Add(Me.tabSerials)
        Me.TabControl1.Controls.Add(tabUnused)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 19
        '
        'tabHeader
        '
        Me.tabHeader.AutoScroll = True
        Me.tabHeader.Controls.Add(Me.Label35)
        Me.tabHeader.Controls.Add(Me.txtH_ReceiptType)
        Me.tabHeader.Controls.Add(Me.btnH_SaveReceiptHeader)
        Me.tabHeader.Controls.Add(Me.dtpH_ExpReceiptDate)
        Me.tabHeader.Controls.Add(Me.Label25)
        Me.tabHeader.Controls.Add(Me.txtH_PONo)
        Me.tabHeader.Controls.Add(Me.btnH_PONo)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Controls.Add(Me.txtH_DocRefNo)
        Me.tabHeader.Controls.Add(Me.Label7)
        Me.tabHeader.Controls.Add(Me.txtH_Supplier)
        Me.tabHeader.Controls.Add(Me.Label6)
        Me.tabHeader.Controls.Add(Me.txtH_Status)
        Me.tabHeader.Controls.Add(Me.Label5)
        Me.tabHeader.Controls.Add(Me.btnH_ReceiptNo)
        Me.tabHeader.Controls.Add(Me.txtH_ReceiptNo)
        Me.tabHeader.Controls.Add(Me.btnH_Client)
        Me.tabHeader.Controls.Add(Me.txtH_Client)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(240, 245)
        Me.tabHeader.Text = "Header"
        '
        'Label35
        '
        Me.Label35.HelpCaption = Nothing
        Me.Label35.HelpURL = Nothing
        Me.Label35.Location = New System.Drawing.Point(7, 155)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(62, 19)
        Me.Label35.Text = "Rcpt Type"
        '
        'txtH_ReceiptType
        '
        Me.txtH_ReceiptType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_ReceiptType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_ReceiptType.EscCodeEnabled = False
        Me.txtH_ReceiptType.HelpCaption = Nothing
        Me.txtH_ReceiptType.HelpURL = Nothing
        Me.txtH_ReceiptType.Location = New System.Drawing.Point(79, 155)
        Me.txtH_ReceiptType.Name = "txtH_ReceiptType"
        Me.txtH_ReceiptType.ReadOnly = True
        Me.txtH_ReceiptType.Size = New System.Drawing.Size(158, 21)
        Me.txtH_ReceiptType.TabIndex = 67
        Me.txtH_ReceiptType.Tag_Validating = Nothing
        '
        'btnH_SaveReceiptHeader
        '
        Me.btnH_SaveReceiptHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_SaveReceiptHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_SaveReceiptHeader.HelpCaption = Nothing
        Me.btnH_SaveReceiptHeader.HelpURL = Nothing
        Me.btnH_SaveReceiptHeader.Location = New System.Drawing.Point(78, 215)
        Me.btnH_SaveReceiptHeader.Name = "btnH_SaveReceiptHeader"
        Me.btnH_SaveReceiptHeader.Size = New System.Drawing.Size(90, 21)
        Me.btnH_SaveReceiptHeader.TabIndex = 60
        Me.btnH_SaveReceiptHeader.Text = "Save Rcpt"
        Me.btnH_SaveReceiptHeader.Visible = False
        '
        'dtpH_ExpReceiptDate
        '
        Me.dtpH_ExpReceiptDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpH_ExpReceiptDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpH_ExpReceiptDate.Location = New System.Drawing.Point(96, 180)
        Me.dtpH_ExpReceiptDate.Name = "dtpH_ExpReceiptDate"
        Me.dtpH_ExpReceiptDate.Size = New System.Drawing.Size(140, 22)
        Me.dtpH_ExpReceiptDate.TabIndex = 53
        '
        'Label25
        '
        Me.Label25.HelpCaption = Nothing
        Me.Label25.HelpURL = Nothing
        Me.Label25.Location = New System.Drawing.Point(7, 81)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(67, 19)
        Me.Label25.Text = "Invoice #"
        '
        'txtH_PONo
        '
        Me.txtH_PONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_PONo.EscCodeEnabled = False
        Me.txtH_PONo.HelpCaption = Nothing
        Me.txtH_PONo.HelpURL = Nothing
        Me.txtH_PONo.Location = New System.Drawing.Point(78, 56)
        Me.txtH_PONo.Name = "txtH_PONo"
        Me.txtH_PONo.Size = New System.Drawing.Size(158, 21)
        Me.txtH_PONo.TabIndex = 46
        Me.txtH_PONo.Tag_Validating = Nothing
        '
        'btnH_PONo
        '
        Me.btnH_PONo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_PONo.HelpCaption = Nothing
        Me.btnH_PONo.HelpURL = Nothing
        Me.btnH_PONo.Location = New System.Drawing.Point(7, 56)
        Me.btnH_PONo.Name = "btnH_PONo"
        Me.btnH_PONo.Size = New System.Drawing.Size(67, 20)
        Me.btnH_PONo.TabIndex = 45
        Me.btnH_PONo.Text = "PO #"
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnH_Get)
        Me.PanelB.Location = New System.Drawing.Point(186, 215)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(51, 21)
        '
        'btnH_Get
        '
        Me.btnH_Get.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_Get.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Get.HelpCaption = Nothing
        Me.btnH_Get.HelpURL = Nothing
        Me.btnH_Get.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Get.Name = "btnH_Get"
        Me.btnH_Get.Size = New System.Drawing.Size(48, 21)
        Me.btnH_Get.TabIndex = 40
        Me.btnH_Get.Text = "Get"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnH_Clear)
        Me.PanelA.Location = New System.Drawing.Point(7, 215)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(49, 21)
        '
        'btnH_Clear
        '
        Me.btnH_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Clear.HelpCaption = Nothing
        Me.btnH_Clear.HelpURL = Nothing
        Me.btnH_Clear.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Clear.Name = "btnH_Clear"
        Me.btnH_Clear.Size = New System.Drawing.Size(48, 21)
        Me.btnH_Clear.TabIndex = 49
        Me.btnH_Clear.Text = "Clear"
        '
        'txtH_DocRefNo
        '
        Me.txtH_DocRefNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_DocRefNo.BackColor = System.Drawing.Color.White
        Me.txtH_DocRefNo.EscCodeEnabled = False
        Me.txtH_DocRefNo.HelpCaption = Nothing
        Me.txtH_DocRefNo.HelpURL = Nothing
        Me.txtH_DocRefNo.Location = New System.Drawing.Point(78, 81)
        Me.txtH_DocRefNo.Name = "txtH_DocRefNo"
        Me.txtH_DocRefNo.Size = New System.Drawing.Size(158, 21)
        Me.txtH_DocRefNo.TabIndex = 35
        Me.txtH_DocRefNo.Tag_Validating = Nothing
        '
        'Label7
        '
        Me.Label7.HelpCaption = Nothing
        Me.Label7.HelpURL = Nothing
        Me.Label7.Location = New System.Drawing.Point(7, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 19)
        Me.Label7.Text = "Exp Rcpt Date"
        '
        'txtH_Supplier
        '
        Me.txtH_Supplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Supplier.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Supplier.EscCodeEnabled = False
        Me.txtH_Supplier.HelpCaption = Nothing
        Me.txtH_Supplier.HelpURL = Nothing
        Me.txtH_Supplier.Location = New System.Drawing.Point(79, 130)
        Me.txtH_Supplier.Name = "txtH_Supplier"
        Me.txtH_Supplier.ReadOnly = True
        Me.txtH_Supplier.Size = New System.Drawing.Size(158, 21)
        Me.txtH_Supplier.TabIndex = 27
        Me.txtH_Supplier.Tag_Validating = Nothing
        '
        'Label6
        '
        Me.Label6.HelpCaption = Nothing
        Me.Label6.HelpURL = Nothing
        Me.Label6.Location = New System.Drawing.Point(7, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 19)
        Me.Label6.Text = "Supplier"
        '
        'txtH_Status
        '
        Me.txtH_Status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Status.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Status.EscCodeEnabled = False
        Me.txtH_Status.HelpCaption = Nothing
        Me.txtH_Status.HelpURL = Nothing
        Me.txtH_Status.Location = New System.Drawing.Point(79, 105)
        Me.txtH_Status.Name = "txtH_Status"
        Me.txtH_Status.ReadOnly = True
        Me.txtH_Status.Size = New System.Drawing.Size(158, 21)
        Me.txtH_Status.TabIndex = 24
        Me.txtH_Status.Tag_Validating = Nothing
        '
        'Label5
        '
        Me.Label5.HelpCaption = Nothing
        Me.Label5.HelpURL = Nothing
        Me.Label5.Location = New System.Drawing.Point(7, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 19)
        Me.Label5.Text = "Status"
        '
        'btnH_ReceiptNo
        '
        Me.btnH_ReceiptNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_ReceiptNo.HelpCaption = Nothing
        Me.btnH_ReceiptNo.HelpURL = Nothing
        Me.btnH_ReceiptNo.Location = New System.Drawing.Point(7, 32)
        Me.btnH_ReceiptNo.Name = "btnH_ReceiptNo"
        Me.btnH_ReceiptNo.Size = New System.Drawing.Size(67, 20)
        Me.btnH_ReceiptNo.TabIndex = 22
        Me.btnH_ReceiptNo.Text = "Rcpt #"
        '
        'txtH_ReceiptNo
        '
        Me.txtH_ReceiptNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_ReceiptNo.EscCodeEnabled = False
        Me.txtH_ReceiptNo.HelpCaption = Nothing
        Me.txtH_ReceiptNo.HelpURL = Nothing
        Me.txtH_ReceiptNo.Location = New System.Drawing.Point(78, 32)
        Me.txtH_ReceiptNo.Name = "txtH_ReceiptNo"
        Me.txtH_ReceiptNo.Size = New System.Drawing.Size(158, 21)
        Me.txtH_ReceiptNo.TabIndex = 21
        Me.txtH_ReceiptNo.Tag_Validating = Nothing
        '
        'btnH_Client
        '
        Me.btnH_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Client.HelpCaption = Nothing
        Me.btnH_Client.HelpURL = Nothing
        Me.btnH_Client.Location = New System.Drawing.Point(7, 7)
        Me.btnH_Client.Name = "btnH_Client"
        Me.btnH_Client.Size = New System.Drawing.Size(67, 20)
        Me.btnH_Client.TabIndex = 19
        Me.btnH_Client.Text = "Client"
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
        Me.txtH_Client.Size = New System.Drawing.Size(158, 21)
        Me.txtH_Client.TabIndex = 18
        Me.txtH_Client.Tag_Validating = Nothing
        '
        'tabDetail
        '
        Me.tabDetail.Controls.Add(Me.txtD_ItemDescription)
        Me.tabDetail.Controls.Add(Me.Label31)
        Me.tabDetail.Controls.Add(Me.btnD_Select)
        Me.tabDetail.Controls.Add(Me.Label24)
        Me.tabDetail.Controls.Add(Me.txtD_QtyBal)
        Me.tabDetail.Controls.Add(Me.lblD_UOM)
        Me.tabDetail.Controls.Add(Me.Label20)
        Me.tabDetail.Controls.Add(Me.txtD_QtyRcvd)
        Me.tabDetail.Controls.Add(Me.Label22)
        Me.tabDetail.Controls.Add(Me.Label23)
        Me.tabDetail.Controls.Add(Me.txtD_QtyReq)
        Me.tabDetail.Controls.Add(Me.txtD_ItemNo)
        Me.tabDetail.Controls.Add(Me.cboD_ItemDisplayMode)
        Me.tabDetail.Controls.Add(Me.btnD_Refresh)
        Me.tabDetail.Controls.Add(Me.lvwD_Listview)
        Me.tabDetail.Location = New System.Drawing.Point(0, 0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(232, 242)
        Me.tabDetail.Text = "Details"
        '
        'txtD_ItemDescription
        '
        Me.txtD_ItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_ItemDescription.EscCodeEnabled = False
        Me.txtD_ItemDescription.HelpCaption = Nothing
        Me.txtD_ItemDescription.HelpURL = Nothing
        Me.txtD_ItemDescription.Location = New System.Drawing.Point(77, 154)
        Me.txtD_ItemDescription.Name = "txtD_ItemDescription"
        Me.txtD_ItemDescription.ReadOnly = True
        Me.txtD_ItemDescription.Size = New System.Drawing.Size(152, 21)
        Me.txtD_ItemDescription.TabIndex = 71
        Me.txtD_ItemDescription.Tag_Validating = ""
        Me.txtD_ItemDescription.WordWrap = False
        '
        'Label31
        '
        Me.Label31.HelpCaption = Nothing
        Me.Label31.HelpURL = Nothing
        Me.Label31.Location = New System.Drawing.Point(8, 154)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 21)
        Me.Label31.Text = "Desc"
        '
        'btnD_Select
        '
        Me.btnD_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Select.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Select.HelpCaption = Nothing
        Me.btnD_Select.HelpURL = Nothing
        Me.btnD_Select.Location = New System.Drawing.Point(173, 222)
        Me.btnD_Select.Name = "btnD_Select"
        Me.btnD_Select.Size = New System.Drawing.Size(52, 20)
        Me.btnD_Select.TabIndex = 61
        Me.btnD_Select.Text = "Select"
        '
        'Label24
        '
        Me.Label24.HelpCaption = Nothing
        Me.Label24.HelpURL = Nothing
        Me.Label24.Location = New System.Drawing.Point(8, 223)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 21)
        Me.Label24.Text = "Qty Bal"
        '
        'txtD_QtyBal
        '
        Me.txtD_QtyBal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyBal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyBal.EscCodeEnabled = False
        Me.txtD_QtyBal.HelpCaption = Nothing
        Me.txtD_QtyBal.HelpURL = Nothing
        Me.txtD_QtyBal.Location = New System.Drawing.Point(77, 223)
        Me.txtD_QtyBal.Name = "txtD_QtyBal"
        Me.txtD_QtyBal.ReadOnly = True
        Me.txtD_QtyBal.Size = New System.Drawing.Size(89, 21)
        Me.txtD_QtyBal.TabIndex = 55
        Me.txtD_QtyBal.Tag_Validating = ""
        '
        'lblD_UOM
        '
        Me.lblD_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblD_UOM.HelpCaption = Nothing
        Me.lblD_UOM.HelpURL = Nothing
        Me.lblD_UOM.Location = New System.Drawing.Point(172, 178)
        Me.lblD_UOM.Name = "lblD_UOM"
        Me.lblD_UOM.Size = New System.Drawing.Size(53, 21)
        Me.lblD_UOM.Text = "uom"
        '
        'Label20
        '
        Me.Label20.HelpCaption = Nothing
        Me.Label20.HelpURL = Nothing
        Me.Label20.Location = New System.Drawing.Point(8, 201)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 21)
        Me.Label20.Text = "Qty Rcvd"
        '
        'txtD_QtyRcvd
        '
        Me.txtD_QtyRcvd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyRcvd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyRcvd.EscCodeEnabled = False
        Me.txtD_QtyRcvd.HelpCaption = Nothing
        Me.txtD_QtyRcvd.HelpURL = Nothing
        Me.txtD_QtyRcvd.Location = New System.Drawing.Point(77, 201)
        Me.txtD_QtyRcvd.Name = "txtD_QtyRcvd"
        Me.txtD_QtyRcvd.ReadOnly = True
        Me.txtD_QtyRcvd.Size = New System.Drawing.Size(89, 21)
        Me.txtD_QtyRcvd.TabIndex = 51
        Me.txtD_QtyRcvd.Tag_Validating = ""
        '
        'Label22
        '
        Me.Label22.HelpCaption = Nothing
        Me.Label22.HelpURL = Nothing
        Me.Label22.Location = New System.Drawing.Point(8, 178)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 21)
        Me.Label22.Text = "Qty Req"
        '
        'Label23
        '
        Me.Label23.HelpCaption = Nothing
        Me.Label23.HelpURL = Nothing
        Me.Label23.Location = New System.Drawing.Point(8, 132)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 21)
        Me.Label23.Text = "Item"
        '
        'txtD_QtyReq
        '
        Me.txtD_QtyReq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyReq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyReq.EscCodeEnabled = False
        Me.txtD_QtyReq.HelpCaption = Nothing
        Me.txtD_QtyReq.HelpURL = Nothing
        Me.txtD_QtyReq.Location = New System.Drawing.Point(77, 178)
        Me.txtD_QtyReq.Name = "txtD_QtyReq"
        Me.txtD_QtyReq.ReadOnly = True
        Me.txtD_QtyReq.Size = New System.Drawing.Size(89, 21)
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
        Me.txtD_ItemNo.Location = New System.Drawing.Point(77, 132)
        Me.txtD_ItemNo.Name = "txtD_ItemNo"
        Me.txtD_ItemNo.ReadOnly = True
        Me.txtD_ItemNo.Size = New System.Drawing.Size(152, 21)
        Me.txtD_ItemNo.TabIndex = 48
        Me.txtD_ItemNo.Tag_Validating = Nothing
        '
        'cboD_ItemDisplayMode
        '
        Me.cboD_ItemDisplayMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboD_ItemDisplayMode.DisplayMember = "1"
        Me.cboD_ItemDisplayMode.Location = New System.Drawing.Point(7, 4)
        Me.cboD_ItemDisplayMode.Name = "cboD_ItemDisplayMode"
        Me.cboD_ItemDisplayMode.Size = New System.Drawing.Size(145, 22)
        Me.cboD_ItemDisplayMode.TabIndex = 40
        '
        'btnD_Refresh
        '
        Me.btnD_Refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Refresh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Refresh.HelpCaption = Nothing
        Me.btnD_Refresh.HelpURL = Nothing
        Me.btnD_Refresh.Location = New System.Drawing.Point(166, 4)
        Me.btnD_Refresh.Name = "btnD_Refresh"
        Me.btnD_Refresh.Size = New System.Drawing.Size(63, 20)
        Me.btnD_Refresh.TabIndex = 37
        Me.btnD_Refresh.Text = "Refresh"
        '
        'lvwD_Listview
        '
        Me.lvwD_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwD_Listview.Columns.Add(Me.ColumnLineNo)
        Me.lvwD_Listview.Columns.Add(Me.ColumnItemNo)
        Me.lvwD_Listview.Columns.Add(Me.ColumnQtyReq)
        Me.lvwD_Listview.Columns.Add(Me.ColumnQtyRcv)
        Me.lvwD_Listview.Columns.Add(Me.ColumnUOM)
        Me.lvwD_Listview.Columns.Add(Me.ColumnBatch)
        Me.lvwD_Listview.FullRowSelect = True
        Me.lvwD_Listview.Location = New System.Drawing.Point(7, 30)
        Me.lvwD_Listview.Name = "lvwD_Listview"
        Me.lvwD_Listview.Size = New System.Drawing.Size(222, 99)
        Me.lvwD_Listview.TabIndex = 32
        Me.lvwD_Listview.View = System.Windows.Forms.View.Details
        '
        'ColumnLineNo
        '
        Me.ColumnLineNo.Text = "#"
        Me.ColumnLineNo.Width = 20
        '
        'ColumnItemNo
        '
        Me.ColumnItemNo.Text = "Item No"
        Me.ColumnItemNo.Width = 100
        '
        'ColumnQtyReq
        '
        Me.ColumnQtyReq.Text = "Req"
        Me.ColumnQtyReq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnQtyReq.Width = 50
        '
        'ColumnQtyRcv
        '
        Me.ColumnQtyRcv.Text = "Rcvd"
        Me.ColumnQtyRcv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnQtyRcv.Width = 50
        '
        'ColumnUOM
        '
        Me.ColumnUOM.Text = "UOM"
        Me.ColumnUOM.Width = 40
        '
        'ColumnBatch
        '
        Me.ColumnBatch.Text = "Batch #"
        Me.ColumnBatch.Width = 60
        '
        'tabTrx
        '
        Me.tabTrx.Controls.Add(Me.btnT_PopupPickface)
        Me.tabTrx.Controls.Add(Me.btnT_FindPutawayLocation)
        Me.tabTrx.Controls.Add(Me.Label9)
        Me.tabTrx.Controls.Add(Me.btnT_ClosePallet)
        Me.tabTrx.Controls.Add(Me.Panel2)
        Me.tabTrx.Controls.Add(Me.cboT_PalletNo)
        Me.tabTrx.Controls.Add(Me.btnT_NewPallet)
        Me.tabTrx.Controls.Add(Me.Panel1)
        Me.tabTrx.Controls.Add(Me.txtT_Location)
        Me.tabTrx.Controls.Add(Me.lblT_UnclosePallets)
        Me.tabTrx.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx.Name = "tabTrx"
        Me.tabTrx.Size = New System.Drawing.Size(240, 245)
        Me.tabTrx.Text = "Trx"
        '
        'btnT_PopupPickface
        '
        Me.btnT_PopupPickface.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_PopupPickface.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_PopupPickface.HelpCaption = Nothing
        Me.btnT_PopupPickface.HelpURL = Nothing
        Me.btnT_PopupPickface.Location = New System.Drawing.Point(220, 220)
        Me.btnT_PopupPickface.Name = "btnT_PopupPickface"
        Me.btnT_PopupPickface.Size = New System.Drawing.Size(20, 21)
        Me.btnT_PopupPickface.TabIndex = 93
        Me.btnT_PopupPickface.Text = "PF"
        '
        'btnT_FindPutawayLocation
        '
        Me.btnT_FindPutawayLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_FindPutawayLocation.HelpCaption = Nothing
        Me.btnT_FindPutawayLocation.HelpURL = Nothing
        Me.btnT_FindPutawayLocation.Location = New System.Drawing.Point(88, 220)
        Me.btnT_FindPutawayLocation.Name = "btnT_FindPutawayLocation"
        Me.btnT_FindPutawayLocation.Size = New System.Drawing.Size(25, 20)
        Me.btnT_FindPutawayLocation.TabIndex = 89
        Me.btnT_FindPutawayLocation.Text = "Loc"
        '
        'Label9
        '
        Me.Label9.HelpCaption = Nothing
        Me.Label9.HelpURL = Nothing
        Me.Label9.Location = New System.Drawing.Point(2, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 19)
        Me.Label9.Text = "Plt#"
        '
        'btnT_ClosePallet
        '
        Me.btnT_ClosePallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_ClosePallet.HelpCaption = Nothing
        Me.btnT_ClosePallet.HelpURL = Nothing
        Me.btnT_ClosePallet.Location = New System.Drawing.Point(0, 220)
        Me.btnT_ClosePallet.Name = "btnT_ClosePallet"
        Me.btnT_ClosePallet.Size = New System.Drawing.Size(61, 21)
        Me.btnT_ClosePallet.TabIndex = 47
        Me.btnT_ClosePallet.Text = "Close Plt"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.btnT_ViewPallet)
        Me.Panel2.Controls.Add(Me.txtT_LastCartonNo)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtT_PalletCartonCount)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(0, 168)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 49)
        '
        'btnT_ViewPallet
        '
        Me.btnT_ViewPallet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_ViewPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_ViewPallet.HelpCaption = Nothing
        Me.btnT_ViewPallet.HelpURL = Nothing
        Me.btnT_ViewPallet.Location = New System.Drawing.Point(215, 2)
        Me.btnT_ViewPallet.Name = "btnT_ViewPallet"
        Me.btnT_ViewPallet.Size = New System.Drawing.Size(18, 23)
        Me.btnT_ViewPallet.TabIndex = 52
        Me.btnT_ViewPallet.Text = "?"
        '
        'txtT_LastCartonNo
        '
        Me.txtT_LastCartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_LastCartonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_LastCartonNo.EscCodeEnabled = False
        Me.txtT_LastCartonNo.HelpCaption = Nothing
        Me.txtT_LastCartonNo.HelpURL = Nothing
        Me.txtT_LastCartonNo.Location = New System.Drawing.Point(88, 26)
        Me.txtT_LastCartonNo.Name = "txtT_LastCartonNo"
        Me.txtT_LastCartonNo.ReadOnly = True
        Me.txtT_LastCartonNo.Size = New System.Drawing.Size(145, 21)
        Me.txtT_LastCartonNo.TabIndex = 39
        Me.txtT_LastCartonNo.Tag_Validating = Nothing
        '
        'Label13
        '
        Me.Label13.HelpCaption = Nothing
        Me.Label13.HelpURL = Nothing
        Me.Label13.Location = New System.Drawing.Point(9, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 19)
        Me.Label13.Text = "Last Carton"
        '
        'txtT_PalletCartonCount
        '
        Me.txtT_PalletCartonCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_PalletCartonCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_PalletCartonCount.EscCodeEnabled = False
        Me.txtT_PalletCartonCount.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtT_PalletCartonCount.HelpCaption = Nothing
        Me.txtT_PalletCartonCount.HelpURL = Nothing
        Me.txtT_PalletCartonCount.Location = New System.Drawing.Point(139, 2)
        Me.txtT_PalletCartonCount.Name = "txtT_PalletCartonCount"
        Me.txtT_PalletCartonCount.ReadOnly = True
        Me.txtT_PalletCartonCount.Size = New System.Drawing.Size(64, 23)
        Me.txtT_PalletCartonCount.TabIndex = 29
        Me.txtT_PalletCartonCount.Tag_Validating = Nothing
        '
        'Label3
        '
        Me.Label3.HelpCaption = Nothing
        Me.Label3.HelpURL = Nothing
        Me.Label3.Location = New System.Drawing.Point(9, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 19)
        Me.Label3.Text = "# Cartons on Pallet"
        '
        'cboT_PalletNo
        '
        Me.cboT_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboT_PalletNo.EscCodeEnabled = False
        Me.cboT_PalletNo.HelpCaption = Nothing
        Me.cboT_PalletNo.HelpURL = Nothing
        Me.cboT_PalletNo.Location = New System.Drawing.Point(38, 3)
        Me.cboT_PalletNo.Name = "cboT_PalletNo"
        Me.cboT_PalletNo.Size = New System.Drawing.Size(165, 22)
        Me.cboT_PalletNo.TabIndex = 45
        Me.cboT_PalletNo.Tag_Validating = ""
        '
        'btnT_NewPallet
        '
        Me.btnT_NewPallet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_NewPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_NewPallet.HelpCaption = Nothing
        Me.btnT_NewPallet.HelpURL = Nothing
        Me.btnT_NewPallet.Location = New System.Drawing.Point(214, 4)
        Me.btnT_NewPallet.Name = "btnT_NewPallet"
        Me.btnT_NewPallet.Size = New System.Drawing.Size(19, 20)
        Me.btnT_NewPallet.TabIndex = 44
        Me.btnT_NewPallet.Text = "N"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.txtT_Grade)
        Me.Panel1.Controls.Add(Me.btnT_Grade)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.txtT_ItemDescription)
        Me.Panel1.Controls.Add(Me.txtT_ASNQtyRcvd)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txtT_ASNQtyReq)
        Me.Panel1.Controls.Add(Me.btnT_Add)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtT_Qty)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtT_CartonNo)
        Me.Panel1.Controls.Add(Me.txtT_ItemNo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblT_ASNQtyRcvd)
        Me.Panel1.Location = New System.Drawing.Point(0, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 138)
        '
        'txtT_Grade
        '
        Me.txtT_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Grade.EscCodeEnabled = False
        Me.txtT_Grade.HelpCaption = Nothing
        Me.txtT_Grade.HelpURL = Nothing
        Me.txtT_Grade.Location = New System.Drawing.Point(55, 114)
        Me.txtT_Grade.Name = "txtT_Grade"
        Me.txtT_Grade.Size = New System.Drawing.Size(78, 21)
        Me.txtT_Grade.TabIndex = 89
        Me.txtT_Grade.Tag_Validating = Nothing
        '
        'btnT_Grade
        '
        Me.btnT_Grade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Grade.HelpCaption = Nothing
        Me.btnT_Grade.HelpURL = Nothing
        Me.btnT_Grade.Location = New System.Drawing.Point(4, 114)
        Me.btnT_Grade.Name = "btnT_Grade"
        Me.btnT_Grade.Size = New System.Drawing.Size(45, 20)
        Me.btnT_Grade.TabIndex = 88
        Me.btnT_Grade.Text = "Grade"
        '
        'Label32
        '
        Me.Label32.HelpCaption = Nothing
        Me.Label32.HelpURL = Nothing
        Me.Label32.Location = New System.Drawing.Point(2, 27)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(50, 19)
        Me.Label32.Text = "Desc"
        '
        'txtT_ItemDescription
        '
        Me.txtT_ItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_ItemDescription.EscCodeEnabled = False
        Me.txtT_ItemDescription.HelpCaption = Nothing
        Me.txtT_ItemDescription.HelpURL = Nothing
        Me.txtT_ItemDescription.Location = New System.Drawing.Point(56, 25)
        Me.txtT_ItemDescription.Name = "txtT_ItemDescription"
        Me.txtT_ItemDescription.ReadOnly = True
        Me.txtT_ItemDescription.Size = New System.Drawing.Size(177, 21)
        Me.txtT_ItemDescription.TabIndex = 60
        Me.txtT_ItemDescription.Tag_Validating = ""
        Me.txtT_ItemDescription.WordWrap = False
        '
        'txtT_ASNQtyRcvd
        '
        Me.txtT_ASNQtyRcvd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ASNQtyRcvd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_ASNQtyRcvd.EscCodeEnabled = False
        Me.txtT_ASNQtyRcvd.HelpCaption = Nothing
        Me.txtT_ASNQtyRcvd.HelpURL = Nothing
        Me.txtT_ASNQtyRcvd.Location = New System.Drawing.Point(175, 48)
        Me.txtT_ASNQtyRcvd.Name = "txtT_ASNQtyRcvd"
        Me.txtT_ASNQtyRcvd.ReadOnly = True
        Me.txtT_ASNQtyRcvd.Size = New System.Drawing.Size(58, 21)
        Me.txtT_ASNQtyRcvd.TabIndex = 55
        Me.txtT_ASNQtyRcvd.Tag_Validating = ""
        '
        'Label19
        '
        Me.Label19.HelpCaption = Nothing
        Me.Label19.HelpURL = Nothing
        Me.Label19.Location = New System.Drawing.Point(4, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 19)
        Me.Label19.Text = "ASN Qty"
        '
        'txtT_ASNQtyReq
        '
        Me.txtT_ASNQtyReq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ASNQtyReq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_ASNQtyReq.EscCodeEnabled = False
        Me.txtT_ASNQtyReq.HelpCaption = Nothing
        Me.txtT_ASNQtyReq.HelpURL = Nothing
        Me.txtT_ASNQtyReq.Location = New System.Drawing.Point(56, 48)
        Me.txtT_ASNQtyReq.Name = "txtT_ASNQtyReq"
        Me.txtT_ASNQtyReq.ReadOnly = True
        Me.txtT_ASNQtyReq.Size = New System.Drawing.Size(77, 21)
        Me.txtT_ASNQtyReq.TabIndex = 52
        Me.txtT_ASNQtyReq.Tag_Validating = ""
        '
        'btnT_Add
        '
        Me.btnT_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_Add.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Add.HelpCaption = Nothing
        Me.btnT_Add.HelpURL = Nothing
        Me.btnT_Add.Location = New System.Drawing.Point(175, 93)
        Me.btnT_Add.Name = "btnT_Add"
        Me.btnT_Add.Size = New System.Drawing.Size(58, 20)
        Me.btnT_Add.TabIndex = 43
        Me.btnT_Add.Text = "Add"
        '
        'Label11
        '
        Me.Label11.HelpCaption = Nothing
        Me.Label11.HelpURL = Nothing
        Me.Label11.Location = New System.Drawing.Point(4, 92)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 19)
        Me.Label11.Text = "Qty"
        '
        'txtT_Qty
        '
        Me.txtT_Qty.AllowNegative = False
        Me.txtT_Qty.AllowSpace = False
        Me.txtT_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Qty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_Qty.ClearIfInvalid = True
        Me.txtT_Qty.EscCodeEnabled = False
        Me.txtT_Qty.HelpCaption = Nothing
        Me.txtT_Qty.HelpURL = Nothing
        Me.txtT_Qty.Location = New System.Drawing.Point(56, 92)
        Me.txtT_Qty.Name = "txtT_Qty"
        Me.txtT_Qty.ReadOnly = True
        Me.txtT_Qty.ShowInvalidNumbersInRed = True
        Me.txtT_Qty.ShowInvalidNumericErrorMessage = True
        Me.txtT_Qty.ShowNegativeNumbersInRead = True
        Me.txtT_Qty.Size = New System.Drawing.Size(77, 21)
        Me.txtT_Qty.TabIndex = 41
        Me.txtT_Qty.Tag_Validating = ""
        '
        'Label1
        '
        Me.Label1.HelpCaption = Nothing
        Me.Label1.HelpURL = Nothing
        Me.Label1.Location = New System.Drawing.Point(4, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 19)
        Me.Label1.Text = "Carton"
        '
        'txtT_CartonNo
        '
        Me.txtT_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_CartonNo.EscCodeEnabled = False
        Me.txtT_CartonNo.HelpCaption = Nothing
        Me.txtT_CartonNo.HelpURL = Nothing
        Me.txtT_CartonNo.Location = New System.Drawing.Point(56, 70)
        Me.txtT_CartonNo.Name = "txtT_CartonNo"
        Me.txtT_CartonNo.Size = New System.Drawing.Size(177, 21)
        Me.txtT_CartonNo.TabIndex = 38
        Me.txtT_CartonNo.Tag_Validating = Nothing
        '
        'txtT_ItemNo
        '
        Me.txtT_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ItemNo.BackColor = System.Drawing.Color.White
        Me.txtT_ItemNo.EscCodeEnabled = False
        Me.txtT_ItemNo.HelpCaption = Nothing
        Me.txtT_ItemNo.HelpURL = Nothing
        Me.txtT_ItemNo.Location = New System.Drawing.Point(56, 3)
        Me.txtT_ItemNo.Name = "txtT_ItemNo"
        Me.txtT_ItemNo.Size = New System.Drawing.Size(177, 21)
        Me.txtT_ItemNo.TabIndex = 27
        Me.txtT_ItemNo.Tag_Validating = ""
        '
        'Label4
        '
        Me.Label4.HelpCaption = Nothing
        Me.Label4.HelpURL = Nothing
        Me.Label4.Location = New System.Drawing.Point(4, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 19)
        Me.Label4.Text = "Item"
        '
        'lblT_ASNQtyRcvd
        '
        Me.lblT_ASNQtyRcvd.HelpCaption = Nothing
        Me.lblT_ASNQtyRcvd.HelpURL = Nothing
        Me.lblT_ASNQtyRcvd.Location = New System.Drawing.Point(139, 50)
        Me.lblT_ASNQtyRcvd.Name = "lblT_ASNQtyRcvd"
        Me.lblT_ASNQtyRcvd.Size = New System.Drawing.Size(46, 19)
        Me.lblT_ASNQtyRcvd.Text = "Rcvd"
        '
        'txtT_Location
        '
        Me.txtT_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Location.BackColor = System.Drawing.Color.White
        Me.txtT_Location.EscCodeEnabled = False
        Me.txtT_Location.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtT_Location.HelpCaption = Nothing
        Me.txtT_Location.HelpURL = Nothing
        Me.txtT_Location.Location = New System.Drawing.Point(113, 220)
        Me.txtT_Location.Name = "txtT_Location"
        Me.txtT_Location.Size = New System.Drawing.Size(107, 21)
        Me.txtT_Location.TabIndex = 28
        Me.txtT_Location.Tag_Validating = Nothing
        '
        'lblT_UnclosePallets
        '
        Me.lblT_UnclosePallets.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblT_UnclosePallets.ForeColor = System.Drawing.Color.Red
        Me.lblT_UnclosePallets.HelpCaption = Nothing
        Me.lblT_UnclosePallets.HelpURL = Nothing
        Me.lblT_UnclosePallets.Location = New System.Drawing.Point(63, 220)
        Me.lblT_UnclosePallets.Name = "lblT_UnclosePallets"
        Me.lblT_UnclosePallets.Size = New System.Drawing.Size(25, 19)
        Me.lblT_UnclosePallets.Text = "0"
        '
        'tabHistory
        '
        Me.tabHistory.Controls.Add(Me.lblTH_UOM)
        Me.tabHistory.Controls.Add(Me.Label18)
        Me.tabHistory.Controls.Add(Me.txtTH_PalletNo)
        Me.tabHistory.Controls.Add(Me.Label16)
        Me.tabHistory.Controls.Add(Me.Label15)
        Me.tabHistory.Controls.Add(Me.txtTH_Qty)
        Me.tabHistory.Controls.Add(Me.txtTH_ItemNo)
        Me.tabHistory.Controls.Add(Me.txtTH_CartonNo)
        Me.tabHistory.Controls.Add(Me.Label14)
        Me.tabHistory.Controls.Add(Me.lvwTH_Listview)
        Me.tabHistory.Location = New System.Drawing.Point(0, 0)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.Size = New System.Drawing.Size(232, 242)
        Me.tabHistory.Text = "History"
        '
        'lblTH_UOM
        '
        Me.lblTH_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTH_UOM.HelpCaption = Nothing
        Me.lblTH_UOM.HelpURL = Nothing
        Me.lblTH_UOM.Location = New System.Drawing.Point(161, 168)
        Me.lblTH_UOM.Name = "lblTH_UOM"
        Me.lblTH_UOM.Size = New System.Drawing.Size(64, 21)
        Me.lblTH_UOM.Text = "PCS"
        '
        'Label18
        '
        Me.Label18.HelpCaption = Nothing
        Me.Label18.HelpURL = Nothing
        Me.Label18.Location = New System.Drawing.Point(8, 218)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 21)
        Me.Label18.Text = "Pallet"
        '
        'txtTH_PalletNo
        '
        Me.txtTH_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_PalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_PalletNo.EscCodeEnabled = False
        Me.txtTH_PalletNo.HelpCaption = Nothing
        Me.txtTH_PalletNo.HelpURL = Nothing
        Me.txtTH_PalletNo.Location = New System.Drawing.Point(66, 218)
        Me.txtTH_PalletNo.Name = "txtTH_PalletNo"
        Me.txtTH_PalletNo.ReadOnly = True
        Me.txtTH_PalletNo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_PalletNo.TabIndex = 24
        Me.txtTH_PalletNo.Tag_Validating = Nothing
        '
        'Label16
        '
        Me.Label16.HelpCaption = Nothing
        Me.Label16.HelpURL = Nothing
        Me.Label16.Location = New System.Drawing.Point(8, 168)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 21)
        Me.Label16.Text = "Qty"
        '
        'Label15
        '
        Me.Label15.HelpCaption = Nothing
        Me.Label15.HelpURL = Nothing
        Me.Label15.Location = New System.Drawing.Point(7, 144)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 21)
        Me.Label15.Text = "Item"
        '
        'txtTH_Qty
        '
        Me.txtTH_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_Qty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_Qty.EscCodeEnabled = False
        Me.txtTH_Qty.HelpCaption = Nothing
        Me.txtTH_Qty.HelpURL = Nothing
        Me.txtTH_Qty.Location = New System.Drawing.Point(66, 168)
        Me.txtTH_Qty.Name = "txtTH_Qty"
        Me.txtTH_Qty.ReadOnly = True
        Me.txtTH_Qty.Size = New System.Drawing.Size(89, 21)
        Me.txtTH_Qty.TabIndex = 16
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
        Me.txtTH_ItemNo.Location = New System.Drawing.Point(66, 144)
        Me.txtTH_ItemNo.Name = "txtTH_ItemNo"
        Me.txtTH_ItemNo.ReadOnly = True
        Me.txtTH_ItemNo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_ItemNo.TabIndex = 15
        Me.txtTH_ItemNo.Tag_Validating = Nothing
        '
        'txtTH_CartonNo
        '
        Me.txtTH_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_CartonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_CartonNo.EscCodeEnabled = False
        Me.txtTH_CartonNo.HelpCaption = Nothing
        Me.txtTH_CartonNo.HelpURL = Nothing
        Me.txtTH_CartonNo.Location = New System.Drawing.Point(66, 120)
        Me.txtTH_CartonNo.Name = "txtTH_CartonNo"
        Me.txtTH_CartonNo.ReadOnly = True
        Me.txtTH_CartonNo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_CartonNo.TabIndex = 14
        Me.txtTH_CartonNo.Tag_Validating = Nothing
        '
        'Label14
        '
        Me.Label14.HelpCaption = Nothing
        Me.Label14.HelpURL = Nothing
        Me.Label14.Location = New System.Drawing.Point(7, 120)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 21)
        Me.Label14.Text = "Carton"
        '
        'lvwTH_Listview
        '
        Me.lvwTH_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwTH_Listview.FullRowSelect = True
        ListViewItem14.Text = "10"
        ListViewItem14.SubItems.Add("CARTON10")
        ListViewItem14.SubItems.Add("ITEM-1")
        ListViewItem14.SubItems.Add("50")
        ListViewItem14.SubItems.Add("PCS")
        ListViewItem14.SubItems.Add("BATCH-1")
        ListViewItem14.SubItems.Add("PALLET-1")
        ListViewItem14.SubItems.Add("2007-08-21 15:10")
        ListViewItem15.Text = "9"
        ListViewItem15.SubItems.Add("CARTON09")
        ListViewItem15.SubItems.Add("ITEM-1")
        ListViewItem15.SubItems.Add("50")
        ListViewItem15.SubItems.Add("PCS")
        ListViewItem15.SubItems.Add("BATCH-1")
        ListViewItem15.SubItems.Add("PALLET-1")
        ListViewItem15.SubItems.Add("2007-08-21 15:09")
        ListViewItem16.Text = "8"
        ListViewItem16.SubItems.Add("CARTON08")
        ListViewItem16.SubItems.Add("ITEM-1")
        ListViewItem16.SubItems.Add("50")
        ListViewItem16.SubItems.Add("PCS")
        ListViewItem16.SubItems.Add("BATCH-1")
        ListViewItem16.SubItems.Add("PALLET-1")
        ListViewItem16.SubItems.Add("2007-08-21 15:08")
        ListViewItem17.Text = "7"
        ListViewItem17.SubItems.Add("CARTON07")
        ListViewItem17.SubItems.Add("ITEM-1")
        ListViewItem17.SubItems.Add("50")
        ListViewItem17.SubItems.Add("PCS")
        ListViewItem17.SubItems.Add("BATCH-1")
        ListViewItem17.SubItems.Add("PALLET-1")
        ListViewItem17.SubItems.Add("2007-08-21 15:07")
        ListViewItem18.Text = "6"
        ListViewItem18.SubItems.Add("CARTON06")
        ListViewItem18.SubItems.Add("ITEM-1")
        ListViewItem18.SubItems.Add("50")
        ListViewItem18.SubItems.Add("PCS")
        ListViewItem18.SubItems.Add("BATCH-1")
        ListViewItem18.SubItems.Add("PALLET-1")
        ListViewItem18.SubItems.Add("2007-08-21 15:06")
        ListViewItem19.Text = "5"
        Me.lvwTH_Listview.Items.Add(ListViewItem14)
        Me.lvwTH_Listview.Items.Add(ListViewItem15)
        Me.lvwTH_Listview.Items.Add(ListViewItem16)
        Me.lvwTH_Listview.Items.Add(ListViewItem17)
        Me.lvwTH_Listview.Items.Add(ListViewItem18)
        Me.lvwTH_Listview.Items.Add(ListViewItem19)
        Me.lvwTH_Listview.Location = New System.Drawing.Point(0, 7)
        Me.lvwTH_Listview.Name = "lvwTH_Listview"
        Me.lvwTH_Listview.Size = New System.Drawing.Size(232, 107)
        Me.lvwTH_Listview.TabIndex = 12
        Me.lvwTH_Listview.View = System.Windows.Forms.View.Details
        '
        'tabUndo
        '
        Me.tabUndo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tabUndo.Controls.Add(Me.Panel3)
        Me.tabUndo.Controls.Add(Me.cboU_PalletNo)
        Me.tabUndo.Controls.Add(Me.Label30)
        Me.tabUndo.Controls.Add(Me.Panel4)
        Me.tabUndo.Location = New System.Drawing.Point(0, 0)
        Me.tabUndo.Name = "tabUndo"
        Me.tabUndo.Size = New System.Drawing.Size(232, 242)
        Me.tabUndo.Text = "Undo"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.txtU_PalletStatus)
        Me.Panel3.Controls.Add(Me.btnU_ReopenPallet)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(8, 129)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(225, 113)
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.HelpCaption = Nothing
        Me.Label34.HelpURL = Nothing
        Me.Label34.Location = New System.Drawing.Point(9, 73)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(216, 27)
        Me.Label34.Text = "Only pallets with AFTER CHECK IN status can be re-opened."
        '
        'txtU_PalletStatus
        '
        Me.txtU_PalletStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_PalletStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_PalletStatus.EscCodeEnabled = False
        Me.txtU_PalletStatus.HelpCaption = Nothing
        Me.txtU_PalletStatus.HelpURL = Nothing
        Me.txtU_PalletStatus.Location = New System.Drawing.Point(9, 20)
        Me.txtU_PalletStatus.Name = "txtU_PalletStatus"
        Me.txtU_PalletStatus.ReadOnly = True
        Me.txtU_PalletStatus.Size = New System.Drawing.Size(209, 21)
        Me.txtU_PalletStatus.TabIndex = 47
        Me.txtU_PalletStatus.Tag_Validating = Nothing
        '
        'btnU_ReopenPallet
        '
        Me.btnU_ReopenPallet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnU_ReopenPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnU_ReopenPallet.HelpCaption = Nothing
        Me.btnU_ReopenPallet.HelpURL = Nothing
        Me.btnU_ReopenPallet.Location = New System.Drawing.Point(123, 47)
        Me.btnU_ReopenPallet.Name = "btnU_ReopenPallet"
        Me.btnU_ReopenPallet.Size = New System.Drawing.Size(95, 20)
        Me.btnU_ReopenPallet.TabIndex = 44
        Me.btnU_ReopenPallet.Text = "Reopen Pallet"
        '
        'Label2
        '
        Me.Label2.HelpCaption = Nothing
        Me.Label2.HelpURL = Nothing
        Me.Label2.Location = New System.Drawing.Point(8, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 19)
        Me.Label2.Text = "Pallet Status"
        '
        'cboU_PalletNo
        '
        Me.cboU_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboU_PalletNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboU_PalletNo.Items.Add("PALLET-1")
        Me.cboU_PalletNo.Items.Add("PALLET-2")
        Me.cboU_PalletNo.Items.Add("PALLET-3")
        Me.cboU_PalletNo.Items.Add("PALLET-99")
        Me.cboU_PalletNo.Location = New System.Drawing.Point(69, 6)
        Me.cboU_PalletNo.Name = "cboU_PalletNo"
        Me.cboU_PalletNo.Size = New System.Drawing.Size(157, 22)
        Me.cboU_PalletNo.TabIndex = 53
        '
        'Label30
        '
        Me.Label30.HelpCaption = Nothing
        Me.Label30.HelpURL = Nothing
        Me.Label30.Location = New System.Drawing.Point(17, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(50, 19)
        Me.Label30.Text = "Pallet"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel4.Controls.Add(Me.txtU_CartonNo)
        Me.Panel4.Controls.Add(Me.txtU_LastCartonNo)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.btnU_Remove)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Location = New System.Drawing.Point(8, 34)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(226, 89)
        '
        'txtU_CartonNo
        '
        Me.txtU_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_CartonNo.EscCodeEnabled = False
        Me.txtU_CartonNo.HelpCaption = Nothing
        Me.txtU_CartonNo.HelpURL = Nothing
        Me.txtU_CartonNo.Location = New System.Drawing.Point(88, 6)
        Me.txtU_CartonNo.Name = "txtU_CartonNo"
        Me.txtU_CartonNo.Size = New System.Drawing.Size(130, 21)
        Me.txtU_CartonNo.TabIndex = 38
        Me.txtU_CartonNo.Tag_Validating = Nothing
        '
        'txtU_LastCartonNo
        '
        Me.txtU_LastCartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_LastCartonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_LastCartonNo.EscCodeEnabled = False
        Me.txtU_LastCartonNo.HelpCaption = Nothing
        Me.txtU_LastCartonNo.HelpURL = Nothing
        Me.txtU_LastCartonNo.Location = New System.Drawing.Point(88, 59)
        Me.txtU_LastCartonNo.Name = "txtU_LastCartonNo"
        Me.txtU_LastCartonNo.ReadOnly = True
        Me.txtU_LastCartonNo.Size = New System.Drawing.Size(130, 21)
        Me.txtU_LastCartonNo.TabIndex = 46
        Me.txtU_LastCartonNo.Tag_Validating = Nothing
        '
        'Label8
        '
        Me.Label8.HelpCaption = Nothing
        Me.Label8.HelpURL = Nothing
        Me.Label8.Location = New System.Drawing.Point(9, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 19)
        Me.Label8.Text = "Last Carton"
        '
        'btnU_Remove
        '
        Me.btnU_Remove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnU_Remove.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnU_Remove.HelpCaption = Nothing
        Me.btnU_Remove.HelpURL = Nothing
        Me.btnU_Remove.Location = New System.Drawing.Point(122, 33)
        Me.btnU_Remove.Name = "btnU_Remove"
        Me.btnU_Remove.Size = New System.Drawing.Size(95, 20)
        Me.btnU_Remove.TabIndex = 43
        Me.btnU_Remove.Text = "Remove Carton"
        '
        'Label27
        '
        Me.Label27.HelpCaption = Nothing
        Me.Label27.HelpURL = Nothing
        Me.Label27.Location = New System.Drawing.Point(8, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 19)
        Me.Label27.Text = "Carton"
        '
        'tabSerials
        '
        Me.tabSerials.Location = New System.Drawing.Point(0, 0)
        Me.tabSerials.Name = "tabSerials"
        Me.tabSerials.Size = New System.Drawing.Size(232, 242)
        Me.tabSerials.Text = "Serials"
        '
        'frmReceivingRALVIMEX_WELTAVEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReceivingRALVIMEX_WELTAVEX"
        Me.Text = "Receiving (WELTAVEX)"
        tabUnused.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tabDetail.ResumeLayout(False)
        Me.tabTrx.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tabHistory.ResumeLayout(False)
        Me.tabUndo.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
