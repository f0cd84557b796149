Imports WMS_RF3_ClassLibrary.clsUtilities
Imports WMS_RF3_ClassLibrary.clsTransactions
Imports WMS_RF3_ControlLibrary.ControlUtilities
Imports WMS_RF3_ClassLibrary.clsItems
Imports WMS_RF3_ClassLibrary

Partial Public Class frmStockCountQtyRecording

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtT_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnT_StopRecording = New WMS_RF3_ControlLibrary.CSButton
        Me.txtT_SerialCount = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtT_CartonCount = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.PanelT_Add = New System.Windows.Forms.Panel
        Me.btnT_Remove = New WMS_RF3_ControlLibrary.CSButton
        Me.txtT_LastSerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.cboT_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.CsLabel3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_LastCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnT_Add = New WMS_RF3_ControlLibrary.CSButton
        Me.btnT_CartonDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.Label13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_CartonQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.cboT_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.Label14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label31 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnC_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwC_Listview = New System.Windows.Forms.ListView
        Me.btnS_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.Label3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtS_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtS_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblTH_SCPType = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwS_Listview = New System.Windows.Forms.ListView
        Me.Label4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwP_Listview = New System.Windows.Forms.ListView
        Me.btnP_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.Label1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_PickedCartonCount = New WMS_RF3_ControlLibrary.CSTextBox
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabStkTakeRef = New System.Windows.Forms.TabPage
        Me.btnN_Go = New WMS_RF3_ControlLibrary.CSButton
        Me.lblStkTakeNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtN_StockTakeNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnN_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtN_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.btnH_ViewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_Location = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_Pallet = New WMS_RF3_ControlLibrary.CSButton
        Me.cboH_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnH_NewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_StopRecording = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnH_StartRecording = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrx = New System.Windows.Forms.TabPage
        Me.chkTQ_BondedStatus = New System.Windows.Forms.CheckBox
        Me.lvwTQ_Listview = New System.Windows.Forms.ListView
        Me.btnTQ_Remove = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Add = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.btnTQ_ItemNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.btnTQ_Grade = New WMS_RF3_ControlLibrary.CSButton
        Me.txtTQ_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_UOM = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtTQ_Qty = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtTQ_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabAttr1 = New System.Windows.Forms.TabPage
        Me.CsLabel15 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_CustomLotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_CountryOrigin = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemSize = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemColor = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ItemClass = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_MfgDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.CsLabel11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_ExpiryDate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.CsLabel12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_LotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabAttr2 = New System.Windows.Forms.TabPage
        Me.CsLabel38 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_Owner = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel14 = New WMS_RF3_ControlLibrary.CSLabel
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
        Me.tabAttr3 = New System.Windows.Forms.TabPage
        Me.chkA3_KeepValues = New System.Windows.Forms.CheckBox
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
        Me.lblA3_UDF1_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF2_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF3_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF4_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblA3_UDF5_Description = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabAttr4 = New System.Windows.Forms.TabPage
        Me.chkA4_KeepValues = New System.Windows.Forms.CheckBox
        Me.txtA4_LineRemark = New System.Windows.Forms.TextBox
        Me.lblA4_LineRemark = New WMS_RF3_ControlLibrary.CSLabel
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
        Dim TabPage11 As System.Windows.Forms.TabPage
        Dim TabPage12 As System.Windows.Forms.TabPage
        Dim TabPage13 As System.Windows.Forms.TabPage
        Dim TabPage15 As System.Windows.Forms.TabPage = New System.Windows.Forms.TabPage
        TabPage11 = New System.Windows.Forms.TabPage
        TabPage12 = New System.Windows.Forms.TabPage
        TabPage13 = New System.Windows.Forms.TabPage
        Dim TabPage14 As System.Windows.Forms.TabPage = New System.Windows.Forms.TabPage
        TabPage15.SuspendLayout()
        Me.PanelT_Add.SuspendLayout()
        TabPage11.SuspendLayout()
        TabPage12.SuspendLayout()
        TabPage13.SuspendLayout()
        TabPage14.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabStkTakeRef.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tabTrx.SuspendLayout()
        Me.tabAttr1.SuspendLayout()
        Me.tabAttr2.SuspendLayout()
        Me.tabAttr3.SuspendLayout()
        Me.tabAttr4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage15
        '
        TabPage15.BackColor = System.Drawing.Color.LightGray
        TabPage15.Controls.Add(Me.txtT_Location)
        TabPage15.Controls.Add(Me.btnT_StopRecording)
        TabPage15.Controls.Add(Me.txtT_SerialCount)
        TabPage15.Controls.Add(Me.txtT_CartonCount)
        TabPage15.Controls.Add(Me.Label12)
        TabPage15.Controls.Add(Me.PanelT_Add)
        TabPage15.Controls.Add(Me.Label31)
        TabPage15.Controls.Add(Me.Label7)
        TabPage15.Location = New System.Drawing.Point(0, 0)
        TabPage15.Name = "tabTrxObsolete"
        TabPage15.Size = New System.Drawing.Size(232, 242)
        '
        'txtT_Location
        '
        Me.txtT_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Location.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_Location.EscCodeEnabled = False
        Me.txtT_Location.HelpCaption = Nothing
        Me.txtT_Location.HelpURL = Nothing
        Me.txtT_Location.Location = New System.Drawing.Point(60, 4)
        Me.txtT_Location.Name = "txtT_Location"
        Me.txtT_Location.ReadOnly = True
        Me.txtT_Location.Size = New System.Drawing.Size(164, 21)
        Me.txtT_Location.TabIndex = 122
        Me.txtT_Location.Tag_Validating = ""
        '
        'btnT_StopRecording
        '
        Me.btnT_StopRecording.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnT_StopRecording.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_StopRecording.HelpCaption = Nothing
        Me.btnT_StopRecording.HelpURL = Nothing
        Me.btnT_StopRecording.Location = New System.Drawing.Point(60, 191)
        Me.btnT_StopRecording.Name = "btnT_StopRecording"
        Me.btnT_StopRecording.Size = New System.Drawing.Size(95, 24)
        Me.btnT_StopRecording.TabIndex = 117
        Me.btnT_StopRecording.Text = "Stop Recording"
        '
        'txtT_SerialCount
        '
        Me.txtT_SerialCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_SerialCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_SerialCount.EscCodeEnabled = False
        Me.txtT_SerialCount.HelpCaption = Nothing
        Me.txtT_SerialCount.HelpURL = Nothing
        Me.txtT_SerialCount.Location = New System.Drawing.Point(175, 221)
        Me.txtT_SerialCount.Name = "txtT_SerialCount"
        Me.txtT_SerialCount.ReadOnly = True
        Me.txtT_SerialCount.Size = New System.Drawing.Size(54, 21)
        Me.txtT_SerialCount.TabIndex = 111
        Me.txtT_SerialCount.Tag_Validating = ""
        '
        'txtT_CartonCount
        '
        Me.txtT_CartonCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_CartonCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_CartonCount.EscCodeEnabled = False
        Me.txtT_CartonCount.HelpCaption = Nothing
        Me.txtT_CartonCount.HelpURL = Nothing
        Me.txtT_CartonCount.Location = New System.Drawing.Point(46, 221)
        Me.txtT_CartonCount.Name = "txtT_CartonCount"
        Me.txtT_CartonCount.ReadOnly = True
        Me.txtT_CartonCount.Size = New System.Drawing.Size(54, 21)
        Me.txtT_CartonCount.TabIndex = 96
        Me.txtT_CartonCount.Tag_Validating = ""
        '
        'Label12
        '
        Me.Label12.HelpCaption = Nothing
        Me.Label12.HelpURL = Nothing
        Me.Label12.Location = New System.Drawing.Point(0, 221)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 21)
        Me.Label12.Text = "# Ctns"
        '
        'PanelT_Add
        '
        Me.PanelT_Add.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelT_Add.BackColor = System.Drawing.Color.Tan
        Me.PanelT_Add.Controls.Add(Me.btnT_Remove)
        Me.PanelT_Add.Controls.Add(Me.txtT_LastSerialNo)
        Me.PanelT_Add.Controls.Add(Me.cboT_SerialNo)
        Me.PanelT_Add.Controls.Add(Me.CsLabel3)
        Me.PanelT_Add.Controls.Add(Me.txtT_LastCartonNo)
        Me.PanelT_Add.Controls.Add(Me.btnT_Add)
        Me.PanelT_Add.Controls.Add(Me.btnT_CartonDetails)
        Me.PanelT_Add.Controls.Add(Me.Label13)
        Me.PanelT_Add.Controls.Add(Me.txtT_CartonQty)
        Me.PanelT_Add.Controls.Add(Me.cboT_CartonNo)
        Me.PanelT_Add.Controls.Add(Me.Label14)
        Me.PanelT_Add.Controls.Add(Me.CsLabel4)
        Me.PanelT_Add.Controls.Add(Me.CsLabel5)
        Me.PanelT_Add.Location = New System.Drawing.Point(0, 31)
        Me.PanelT_Add.Name = "PanelT_Add"
        Me.PanelT_Add.Size = New System.Drawing.Size(232, 154)
        '
        'btnT_Remove
        '
        Me.btnT_Remove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_Remove.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Remove.HelpCaption = Nothing
        Me.btnT_Remove.HelpURL = Nothing
        Me.btnT_Remove.Location = New System.Drawing.Point(52, 79)
        Me.btnT_Remove.Name = "btnT_Remove"
        Me.btnT_Remove.Size = New System.Drawing.Size(57, 20)
        Me.btnT_Remove.TabIndex = 121
        Me.btnT_Remove.Text = "Remove"
        '
        'txtT_LastSerialNo
        '
        Me.txtT_LastSerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_LastSerialNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_LastSerialNo.EscCodeEnabled = False
        Me.txtT_LastSerialNo.HelpCaption = Nothing
        Me.txtT_LastSerialNo.HelpURL = Nothing
        Me.txtT_LastSerialNo.Location = New System.Drawing.Point(60, 129)
        Me.txtT_LastSerialNo.Name = "txtT_LastSerialNo"
        Me.txtT_LastSerialNo.ReadOnly = True
        Me.txtT_LastSerialNo.Size = New System.Drawing.Size(138, 21)
        Me.txtT_LastSerialNo.TabIndex = 118
        Me.txtT_LastSerialNo.Tag_Validating = ""
        '
        'cboT_SerialNo
        '
        Me.cboT_SerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboT_SerialNo.BackColor = System.Drawing.Color.White
        Me.cboT_SerialNo.EscCodeEnabled = False
        Me.cboT_SerialNo.HelpCaption = Nothing
        Me.cboT_SerialNo.HelpURL = Nothing
        Me.cboT_SerialNo.Location = New System.Drawing.Point(60, 104)
        Me.cboT_SerialNo.Name = "cboT_SerialNo"
        Me.cboT_SerialNo.Size = New System.Drawing.Size(138, 22)
        Me.cboT_SerialNo.TabIndex = 116
        Me.cboT_SerialNo.Tag_Validating = ""
        '
        'CsLabel3
        '
        Me.CsLabel3.HelpCaption = Nothing
        Me.CsLabel3.HelpURL = Nothing
        Me.CsLabel3.Location = New System.Drawing.Point(4, 4)
        Me.CsLabel3.Name = "CsLabel3"
        Me.CsLabel3.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel3.Text = "Ctn #"
        '
        'txtT_LastCartonNo
        '
        Me.txtT_LastCartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_LastCartonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_LastCartonNo.EscCodeEnabled = False
        Me.txtT_LastCartonNo.HelpCaption = Nothing
        Me.txtT_LastCartonNo.HelpURL = Nothing
        Me.txtT_LastCartonNo.Location = New System.Drawing.Point(60, 52)
        Me.txtT_LastCartonNo.Name = "txtT_LastCartonNo"
        Me.txtT_LastCartonNo.ReadOnly = True
        Me.txtT_LastCartonNo.Size = New System.Drawing.Size(138, 21)
        Me.txtT_LastCartonNo.TabIndex = 112
        Me.txtT_LastCartonNo.Tag_Validating = ""
        '
        'btnT_Add
        '
        Me.btnT_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_Add.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Add.HelpCaption = Nothing
        Me.btnT_Add.HelpURL = Nothing
        Me.btnT_Add.Location = New System.Drawing.Point(139, 79)
        Me.btnT_Add.Name = "btnT_Add"
        Me.btnT_Add.Size = New System.Drawing.Size(59, 20)
        Me.btnT_Add.TabIndex = 110
        Me.btnT_Add.Text = "Add"
        '
        'btnT_CartonDetails
        '
        Me.btnT_CartonDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnT_CartonDetails.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_CartonDetails.HelpCaption = Nothing
        Me.btnT_CartonDetails.HelpURL = Nothing
        Me.btnT_CartonDetails.Location = New System.Drawing.Point(204, 5)
        Me.btnT_CartonDetails.Name = "btnT_CartonDetails"
        Me.btnT_CartonDetails.Size = New System.Drawing.Size(20, 20)
        Me.btnT_CartonDetails.TabIndex = 98
        Me.btnT_CartonDetails.Text = "?"
        '
        'Label13
        '
        Me.Label13.HelpCaption = Nothing
        Me.Label13.HelpURL = Nothing
        Me.Label13.Location = New System.Drawing.Point(4, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 19)
        Me.Label13.Text = "Ctn Qty"
        '
        'txtT_CartonQty
        '
        Me.txtT_CartonQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_CartonQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_CartonQty.EscCodeEnabled = False
        Me.txtT_CartonQty.HelpCaption = Nothing
        Me.txtT_CartonQty.HelpURL = Nothing
        Me.txtT_CartonQty.Location = New System.Drawing.Point(60, 27)
        Me.txtT_CartonQty.Name = "txtT_CartonQty"
        Me.txtT_CartonQty.ReadOnly = True
        Me.txtT_CartonQty.Size = New System.Drawing.Size(92, 21)
        Me.txtT_CartonQty.TabIndex = 95
        Me.txtT_CartonQty.Tag_Validating = ""
        '
        'cboT_CartonNo
        '
        Me.cboT_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboT_CartonNo.BackColor = System.Drawing.Color.White
        Me.cboT_CartonNo.EscCodeEnabled = False
        Me.cboT_CartonNo.HelpCaption = Nothing
        Me.cboT_CartonNo.HelpURL = Nothing
        Me.cboT_CartonNo.Location = New System.Drawing.Point(60, 3)
        Me.cboT_CartonNo.Name = "cboT_CartonNo"
        Me.cboT_CartonNo.Size = New System.Drawing.Size(138, 22)
        Me.cboT_CartonNo.TabIndex = 94
        Me.cboT_CartonNo.Tag_Validating = ""
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic)
        Me.Label14.HelpCaption = Nothing
        Me.Label14.HelpURL = Nothing
        Me.Label14.Location = New System.Drawing.Point(5, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 19)
        Me.Label14.Text = "Last Ctn"
        '
        'CsLabel4
        '
        Me.CsLabel4.HelpCaption = Nothing
        Me.CsLabel4.HelpURL = Nothing
        Me.CsLabel4.Location = New System.Drawing.Point(4, 105)
        Me.CsLabel4.Name = "CsLabel4"
        Me.CsLabel4.Size = New System.Drawing.Size(59, 19)
        Me.CsLabel4.Text = "Serial #"
        '
        'CsLabel5
        '
        Me.CsLabel5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic)
        Me.CsLabel5.HelpCaption = Nothing
        Me.CsLabel5.HelpURL = Nothing
        Me.CsLabel5.Location = New System.Drawing.Point(5, 129)
        Me.CsLabel5.Name = "CsLabel5"
        Me.CsLabel5.Size = New System.Drawing.Size(58, 19)
        Me.CsLabel5.Text = "Last Ser"
        '
        'Label31
        '
        Me.Label31.HelpCaption = Nothing
        Me.Label31.HelpURL = Nothing
        Me.Label31.Location = New System.Drawing.Point(0, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 19)
        Me.Label31.Text = "Location"
        '
        'Label7
        '
        Me.Label7.HelpCaption = Nothing
        Me.Label7.HelpURL = Nothing
        Me.Label7.Location = New System.Drawing.Point(120, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 21)
        Me.Label7.Text = "# Serials"
        '
        'TabPage11
        '
        TabPage11.BackColor = System.Drawing.Color.Pink
        TabPage11.Controls.Add(Me.Label10)
        TabPage11.Controls.Add(Me.btnC_Back)
        TabPage11.Controls.Add(Me.lvwC_Listview)
        TabPage11.Location = New System.Drawing.Point(0, 0)
        TabPage11.Name = "tabCartonList"
        TabPage11.Size = New System.Drawing.Size(232, 242)
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.HelpCaption = Nothing
        Me.Label10.HelpURL = Nothing
        Me.Label10.Location = New System.Drawing.Point(39, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(194, 21)
        Me.Label10.Text = "Carton List"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnC_Back
        '
        Me.btnC_Back.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnC_Back.HelpCaption = Nothing
        Me.btnC_Back.HelpURL = Nothing
        Me.btnC_Back.Location = New System.Drawing.Point(3, 3)
        Me.btnC_Back.Name = "btnC_Back"
        Me.btnC_Back.Size = New System.Drawing.Size(30, 20)
        Me.btnC_Back.TabIndex = 84
        Me.btnC_Back.Text = "Back"
        '
        'lvwC_Listview
        '
        Me.lvwC_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwC_Listview.FullRowSelect = True
        Me.lvwC_Listview.Location = New System.Drawing.Point(0, 28)
        Me.lvwC_Listview.Name = "lvwC_Listview"
        Me.lvwC_Listview.Size = New System.Drawing.Size(232, 217)
        Me.lvwC_Listview.TabIndex = 68
        Me.lvwC_Listview.View = System.Windows.Forms.View.Details
        '
        'TabPage12
        '
        TabPage12.BackColor = System.Drawing.Color.PeachPuff
        TabPage12.Controls.Add(Me.btnS_Back)
        TabPage12.Controls.Add(Me.Label3)
        TabPage12.Controls.Add(Me.Label6)
        TabPage12.Controls.Add(Me.txtS_SerialNo)
        TabPage12.Controls.Add(Me.txtS_CartonNo)
        TabPage12.Controls.Add(Me.txtS_PalletNo)
        TabPage12.Controls.Add(Me.lblTH_SCPType)
        TabPage12.Controls.Add(Me.lvwS_Listview)
        TabPage12.Controls.Add(Me.Label4)
        TabPage12.Location = New System.Drawing.Point(0, 0)
        TabPage12.Name = "tabSerialList"
        TabPage12.Size = New System.Drawing.Size(232, 242)
        '
        'btnS_Back
        '
        Me.btnS_Back.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_Back.HelpCaption = Nothing
        Me.btnS_Back.HelpURL = Nothing
        Me.btnS_Back.Location = New System.Drawing.Point(3, 3)
        Me.btnS_Back.Name = "btnS_Back"
        Me.btnS_Back.Size = New System.Drawing.Size(30, 20)
        Me.btnS_Back.TabIndex = 85
        Me.btnS_Back.Text = "Back"
        '
        'Label3
        '
        Me.Label3.HelpCaption = Nothing
        Me.Label3.HelpURL = Nothing
        Me.Label3.Location = New System.Drawing.Point(8, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 21)
        Me.Label3.Text = "Serial #"
        '
        'Label6
        '
        Me.Label6.HelpCaption = Nothing
        Me.Label6.HelpURL = Nothing
        Me.Label6.Location = New System.Drawing.Point(7, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 21)
        Me.Label6.Text = "Carton #"
        '
        'txtS_SerialNo
        '
        Me.txtS_SerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_SerialNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS_SerialNo.EscCodeEnabled = False
        Me.txtS_SerialNo.HelpCaption = Nothing
        Me.txtS_SerialNo.HelpURL = Nothing
        Me.txtS_SerialNo.Location = New System.Drawing.Point(66, 170)
        Me.txtS_SerialNo.Name = "txtS_SerialNo"
        Me.txtS_SerialNo.ReadOnly = True
        Me.txtS_SerialNo.Size = New System.Drawing.Size(159, 21)
        Me.txtS_SerialNo.TabIndex = 35
        Me.txtS_SerialNo.Tag_Validating = ""
        '
        'txtS_CartonNo
        '
        Me.txtS_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_CartonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS_CartonNo.EscCodeEnabled = False
        Me.txtS_CartonNo.HelpCaption = Nothing
        Me.txtS_CartonNo.HelpURL = Nothing
        Me.txtS_CartonNo.Location = New System.Drawing.Point(66, 194)
        Me.txtS_CartonNo.Name = "txtS_CartonNo"
        Me.txtS_CartonNo.ReadOnly = True
        Me.txtS_CartonNo.Size = New System.Drawing.Size(159, 21)
        Me.txtS_CartonNo.TabIndex = 33
        Me.txtS_CartonNo.Tag_Validating = ""
        '
        'txtS_PalletNo
        '
        Me.txtS_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_PalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS_PalletNo.EscCodeEnabled = False
        Me.txtS_PalletNo.HelpCaption = Nothing
        Me.txtS_PalletNo.HelpURL = Nothing
        Me.txtS_PalletNo.Location = New System.Drawing.Point(66, 221)
        Me.txtS_PalletNo.Name = "txtS_PalletNo"
        Me.txtS_PalletNo.ReadOnly = True
        Me.txtS_PalletNo.Size = New System.Drawing.Size(159, 21)
        Me.txtS_PalletNo.TabIndex = 32
        Me.txtS_PalletNo.Tag_Validating = ""
        '
        'lblTH_SCPType
        '
        Me.lblTH_SCPType.HelpCaption = Nothing
        Me.lblTH_SCPType.HelpURL = Nothing
        Me.lblTH_SCPType.Location = New System.Drawing.Point(7, 221)
        Me.lblTH_SCPType.Name = "lblTH_SCPType"
        Me.lblTH_SCPType.Size = New System.Drawing.Size(53, 21)
        Me.lblTH_SCPType.Text = "Pallet #"
        '
        'lvwS_Listview
        '
        Me.lvwS_Listview.FullRowSelect = True
        Me.lvwS_Listview.Location = New System.Drawing.Point(0, 26)
        Me.lvwS_Listview.Name = "lvwS_Listview"
        Me.lvwS_Listview.Size = New System.Drawing.Size(240, 138)
        Me.lvwS_Listview.TabIndex = 31
        Me.lvwS_Listview.View = System.Windows.Forms.View.Details
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.HelpCaption = Nothing
        Me.Label4.HelpURL = Nothing
        Me.Label4.Location = New System.Drawing.Point(39, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(194, 21)
        Me.Label4.Text = "Serial List"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPage13
        '
        TabPage13.BackColor = System.Drawing.Color.LightGreen
        TabPage13.Controls.Add(Me.Label16)
        TabPage13.Controls.Add(Me.lvwP_Listview)
        TabPage13.Controls.Add(Me.btnP_Back)
        TabPage13.Location = New System.Drawing.Point(0, 0)
        TabPage13.Name = "tabPalletList"
        TabPage13.Size = New System.Drawing.Size(232, 242)
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.HelpCaption = Nothing
        Me.Label16.HelpURL = Nothing
        Me.Label16.Location = New System.Drawing.Point(39, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(194, 21)
        Me.Label16.Text = "Pallet List"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lvwP_Listview
        '
        Me.lvwP_Listview.FullRowSelect = True
        Me.lvwP_Listview.Location = New System.Drawing.Point(0, 29)
        Me.lvwP_Listview.Name = "lvwP_Listview"
        Me.lvwP_Listview.Size = New System.Drawing.Size(240, 216)
        Me.lvwP_Listview.TabIndex = 87
        Me.lvwP_Listview.View = System.Windows.Forms.View.Details
        '
        'btnP_Back
        '
        Me.btnP_Back.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnP_Back.HelpCaption = Nothing
        Me.btnP_Back.HelpURL = Nothing
        Me.btnP_Back.Location = New System.Drawing.Point(3, 3)
        Me.btnP_Back.Name = "btnP_Back"
        Me.btnP_Back.Size = New System.Drawing.Size(30, 20)
        Me.btnP_Back.TabIndex = 86
        Me.btnP_Back.Text = "Back"
        '
        'TabPage14
        '
        TabPage14.Controls.Add(Me.Label1)
        TabPage14.Controls.Add(Me.txtT_PickedCartonCount)
        TabPage14.Controls.Add(Me.txtT_LastQty)
        TabPage14.Controls.Add(Me.Label18)
        TabPage14.Controls.Add(Me.txtT_LastItemNo)
        TabPage14.Controls.Add(Me.Label19)
        TabPage14.Controls.Add(Me.Label28)
        TabPage14.Controls.Add(Me.txtD_BatchNo)
        TabPage14.Controls.Add(Me.txtT_LastBatchNo)
        TabPage14.Controls.Add(Me.Label20)
        TabPage14.Controls.Add(Me.Label15)
        TabPage14.Controls.Add(Me.txtT_BatchNo)
        TabPage14.Location = New System.Drawing.Point(0, 0)
        TabPage14.Name = "tabUnused"
        TabPage14.Size = New System.Drawing.Size(232, 242)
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
        Me.txtT_PickedCartonCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'txtT_LastQty
        '
        Me.txtT_LastQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtT_LastItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtD_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtT_LastBatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtT_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_BatchNo.EscCodeEnabled = False
        Me.txtT_BatchNo.HelpCaption = Nothing
        Me.txtT_BatchNo.HelpURL = Nothing
        Me.txtT_BatchNo.Location = New System.Drawing.Point(68, 7)
        Me.txtT_BatchNo.Name = "txtT_BatchNo"
        Me.txtT_BatchNo.Size = New System.Drawing.Size(157, 21)
        Me.txtT_BatchNo.TabIndex = 36
        Me.txtT_BatchNo.Tag_Validating = ""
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
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabStkTakeRef)
        Me.TabControl1.Controls.Add(Me.tabHeader)
        Me.TabControl1.Controls.Add(Me.tabTrx)
        Me.TabControl1.Controls.Add(Me.tabAttr1)
        Me.TabControl1.Controls.Add(Me.tabAttr2)
        Me.TabControl1.Controls.Add(Me.tabAttr3)
        Me.TabControl1.Controls.Add(Me.tabAttr4)
        Me.TabControl1.Controls.Add(TabPage15)
        Me.TabControl1.Controls.Add(TabPage11)
        Me.TabControl1.Controls.Add(TabPage12)
        Me.TabControl1.Controls.Add(TabPage13)
        Me.TabControl1.Controls.Add(TabPage14)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 42
        '
        'tabStkTakeRef
        '
        Me.tabStkTakeRef.Controls.Add(Me.btnN_Go)
        Me.tabStkTakeRef.Controls.Add(Me.lblStkTakeNo)
        Me.tabStkTakeRef.Controls.Add(Me.txtN_StockTakeNo)
        Me.tabStkTakeRef.Controls.Add(Me.btnN_Client)
        Me.tabStkTakeRef.Controls.Add(Me.txtN_Client)
        Me.tabStkTakeRef.Location = New System.Drawing.Point(0, 0)
        Me.tabStkTakeRef.Name = "tabStkTakeRef"
        Me.tabStkTakeRef.Size = New System.Drawing.Size(240, 245)
        Me.tabStkTakeRef.Text = "Stk Take"
        '
        'btnN_Go
        '
        Me.btnN_Go.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnN_Go.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnN_Go.HelpCaption = Nothing
        Me.btnN_Go.HelpURL = Nothing
        Me.btnN_Go.Location = New System.Drawing.Point(174, 61)
        Me.btnN_Go.Name = "btnN_Go"
        Me.btnN_Go.Size = New System.Drawing.Size(59, 24)
        Me.btnN_Go.TabIndex = 58
        Me.btnN_Go.Text = "GO ->"
        '
        'lblStkTakeNo
        '
        Me.lblStkTakeNo.HelpCaption = Nothing
        Me.lblStkTakeNo.HelpURL = Nothing
        Me.lblStkTakeNo.Location = New System.Drawing.Point(6, 36)
        Me.lblStkTakeNo.Name = "lblStkTakeNo"
        Me.lblStkTakeNo.Size = New System.Drawing.Size(66, 19)
        Me.lblStkTakeNo.Text = "Stk Take #"
        '
        'txtN_StockTakeNo
        '
        Me.txtN_StockTakeNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtN_StockTakeNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtN_StockTakeNo.EscCodeEnabled = False
        Me.txtN_StockTakeNo.HelpCaption = Nothing
        Me.txtN_StockTakeNo.HelpURL = Nothing
        Me.txtN_StockTakeNo.Location = New System.Drawing.Point(78, 34)
        Me.txtN_StockTakeNo.Name = "txtN_StockTakeNo"
        Me.txtN_StockTakeNo.ReadOnly = True
        Me.txtN_StockTakeNo.Size = New System.Drawing.Size(155, 21)
        Me.txtN_StockTakeNo.TabIndex = 53
        Me.txtN_StockTakeNo.Tag_Validating = ""
        '
        'btnN_Client
        '
        Me.btnN_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnN_Client.HelpCaption = Nothing
        Me.btnN_Client.HelpURL = Nothing
        Me.btnN_Client.Location = New System.Drawing.Point(7, 7)
        Me.btnN_Client.Name = "btnN_Client"
        Me.btnN_Client.Size = New System.Drawing.Size(65, 21)
        Me.btnN_Client.TabIndex = 51
        Me.btnN_Client.Text = "Client"
        '
        'txtN_Client
        '
        Me.txtN_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtN_Client.EscCodeEnabled = False
        Me.txtN_Client.HelpCaption = Nothing
        Me.txtN_Client.HelpURL = Nothing
        Me.txtN_Client.Location = New System.Drawing.Point(78, 7)
        Me.txtN_Client.Name = "txtN_Client"
        Me.txtN_Client.Size = New System.Drawing.Size(155, 21)
        Me.txtN_Client.TabIndex = 50
        Me.txtN_Client.Tag_Validating = ""
        '
        'tabHeader
        '
        Me.tabHeader.BackColor = System.Drawing.Color.AntiqueWhite
        Me.tabHeader.Controls.Add(Me.btnH_ViewPallet)
        Me.tabHeader.Controls.Add(Me.btnH_Location)
        Me.tabHeader.Controls.Add(Me.btnH_Pallet)
        Me.tabHeader.Controls.Add(Me.cboH_PalletNo)
        Me.tabHeader.Controls.Add(Me.btnH_NewPallet)
        Me.tabHeader.Controls.Add(Me.btnH_StopRecording)
        Me.tabHeader.Controls.Add(Me.CsLabel1)
        Me.tabHeader.Controls.Add(Me.btnH_StartRecording)
        Me.tabHeader.Controls.Add(Me.txtH_Location)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(240, 245)
        Me.tabHeader.Text = "Header"
        '
        'btnH_ViewPallet
        '
        Me.btnH_ViewPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_ViewPallet.HelpCaption = Nothing
        Me.btnH_ViewPallet.HelpURL = Nothing
        Me.btnH_ViewPallet.Location = New System.Drawing.Point(217, 33)
        Me.btnH_ViewPallet.Name = "btnH_ViewPallet"
        Me.btnH_ViewPallet.Size = New System.Drawing.Size(18, 20)
        Me.btnH_ViewPallet.TabIndex = 139
        Me.btnH_ViewPallet.Text = "V"
        '
        'btnH_Location
        '
        Me.btnH_Location.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Location.HelpCaption = Nothing
        Me.btnH_Location.HelpURL = Nothing
        Me.btnH_Location.Location = New System.Drawing.Point(6, 8)
        Me.btnH_Location.Name = "btnH_Location"
        Me.btnH_Location.Size = New System.Drawing.Size(66, 20)
        Me.btnH_Location.TabIndex = 135
        Me.btnH_Location.Text = "Location"
        '
        'btnH_Pallet
        '
        Me.btnH_Pallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Pallet.HelpCaption = Nothing
        Me.btnH_Pallet.HelpURL = Nothing
        Me.btnH_Pallet.Location = New System.Drawing.Point(6, 33)
        Me.btnH_Pallet.Name = "btnH_Pallet"
        Me.btnH_Pallet.Size = New System.Drawing.Size(42, 20)
        Me.btnH_Pallet.TabIndex = 134
        Me.btnH_Pallet.Text = "Pallet"
        '
        'cboH_PalletNo
        '
        Me.cboH_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboH_PalletNo.DisplayMember = "12"
        Me.cboH_PalletNo.EscCodeEnabled = False
        Me.cboH_PalletNo.HelpCaption = Nothing
        Me.cboH_PalletNo.HelpURL = Nothing
        Me.cboH_PalletNo.Location = New System.Drawing.Point(78, 33)
        Me.cboH_PalletNo.Name = "cboH_PalletNo"
        Me.cboH_PalletNo.Size = New System.Drawing.Size(136, 22)
        Me.cboH_PalletNo.TabIndex = 132
        Me.cboH_PalletNo.Tag_Validating = ""
        '
        'btnH_NewPallet
        '
        Me.btnH_NewPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_NewPallet.HelpCaption = Nothing
        Me.btnH_NewPallet.HelpURL = Nothing
        Me.btnH_NewPallet.Location = New System.Drawing.Point(54, 33)
        Me.btnH_NewPallet.Name = "btnH_NewPallet"
        Me.btnH_NewPallet.Size = New System.Drawing.Size(18, 20)
        Me.btnH_NewPallet.TabIndex = 133
        Me.btnH_NewPallet.Text = "N"
        '
        'btnH_StopRecording
        '
        Me.btnH_StopRecording.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnH_StopRecording.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_StopRecording.HelpCaption = Nothing
        Me.btnH_StopRecording.HelpURL = Nothing
        Me.btnH_StopRecording.Location = New System.Drawing.Point(78, 93)
        Me.btnH_StopRecording.Name = "btnH_StopRecording"
        Me.btnH_StopRecording.Size = New System.Drawing.Size(97, 24)
        Me.btnH_StopRecording.TabIndex = 124
        Me.btnH_StopRecording.Text = "Stop Recording"
        '
        'CsLabel1
        '
        Me.CsLabel1.HelpCaption = Nothing
        Me.CsLabel1.HelpURL = Nothing
        Me.CsLabel1.Location = New System.Drawing.Point(6, 68)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(62, 19)
        Me.CsLabel1.Text = "Pallet No"
        '
        'btnH_StartRecording
        '
        Me.btnH_StartRecording.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnH_StartRecording.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_StartRecording.HelpCaption = Nothing
        Me.btnH_StartRecording.HelpURL = Nothing
        Me.btnH_StartRecording.Location = New System.Drawing.Point(78, 61)
        Me.btnH_StartRecording.Name = "btnH_StartRecording"
        Me.btnH_StartRecording.Size = New System.Drawing.Size(97, 26)
        Me.btnH_StartRecording.TabIndex = 92
        Me.btnH_StartRecording.Text = "Start Recording"
        '
        'txtH_Location
        '
        Me.txtH_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Location.EscCodeEnabled = False
        Me.txtH_Location.HelpCaption = Nothing
        Me.txtH_Location.HelpURL = Nothing
        Me.txtH_Location.Location = New System.Drawing.Point(78, 7)
        Me.txtH_Location.Name = "txtH_Location"
        Me.txtH_Location.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Location.TabIndex = 75
        Me.txtH_Location.Tag_Validating = ""
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnH_Get)
        Me.PanelB.Location = New System.Drawing.Point(181, 218)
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
        Me.PanelA.Location = New System.Drawing.Point(12, 221)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(56, 21)
        '
        'btnH_Clear
        '
        Me.btnH_Clear.HelpCaption = Nothing
        Me.btnH_Clear.HelpURL = Nothing
        Me.btnH_Clear.Location = New System.Drawing.Point(1, 0)
        Me.btnH_Clear.Name = "btnH_Clear"
        Me.btnH_Clear.Size = New System.Drawing.Size(50, 21)
        Me.btnH_Clear.TabIndex = 68
        Me.btnH_Clear.Text = "Clear"
        '
        'tabTrx
        '
        Me.tabTrx.BackColor = System.Drawing.Color.LightGray
        Me.tabTrx.Controls.Add(Me.chkTQ_BondedStatus)
        Me.tabTrx.Controls.Add(Me.lvwTQ_Listview)
        Me.tabTrx.Controls.Add(Me.btnTQ_Remove)
        Me.tabTrx.Controls.Add(Me.btnTQ_Add)
        Me.tabTrx.Controls.Add(Me.txtTQ_ItemDescription)
        Me.tabTrx.Controls.Add(Me.btnTQ_ItemNo)
        Me.tabTrx.Controls.Add(Me.btnTQ_UOM)
        Me.tabTrx.Controls.Add(Me.btnTQ_Grade)
        Me.tabTrx.Controls.Add(Me.txtTQ_Grade)
        Me.tabTrx.Controls.Add(Me.txtTQ_UOM)
        Me.tabTrx.Controls.Add(Me.CsLabel2)
        Me.tabTrx.Controls.Add(Me.txtTQ_Qty)
        Me.tabTrx.Controls.Add(Me.txtTQ_ItemNo)
        Me.tabTrx.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx.Name = "tabTrx"
        Me.tabTrx.Size = New System.Drawing.Size(240, 245)
        Me.tabTrx.Text = "Trx"
        '
        'chkTQ_BondedStatus
        '
        Me.chkTQ_BondedStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTQ_BondedStatus.Location = New System.Drawing.Point(156, 47)
        Me.chkTQ_BondedStatus.Name = "chkTQ_BondedStatus"
        Me.chkTQ_BondedStatus.Size = New System.Drawing.Size(74, 20)
        Me.chkTQ_BondedStatus.TabIndex = 127
        Me.chkTQ_BondedStatus.Text = "Bonded"
        '
        'lvwTQ_Listview
        '
        Me.lvwTQ_Listview.FullRowSelect = True
        Me.lvwTQ_Listview.Location = New System.Drawing.Point(0, 114)
        Me.lvwTQ_Listview.Name = "lvwTQ_Listview"
        Me.lvwTQ_Listview.Size = New System.Drawing.Size(240, 131)
        Me.lvwTQ_Listview.TabIndex = 125
        Me.lvwTQ_Listview.View = System.Windows.Forms.View.Details
        '
        'btnTQ_Remove
        '
        Me.btnTQ_Remove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTQ_Remove.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Remove.HelpCaption = Nothing
        Me.btnTQ_Remove.HelpURL = Nothing
        Me.btnTQ_Remove.Location = New System.Drawing.Point(173, 70)
        Me.btnTQ_Remove.Name = "btnTQ_Remove"
        Me.btnTQ_Remove.Size = New System.Drawing.Size(57, 20)
        Me.btnTQ_Remove.TabIndex = 124
        Me.btnTQ_Remove.Text = "Remove"
        '
        'btnTQ_Add
        '
        Me.btnTQ_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTQ_Add.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Add.HelpCaption = Nothing
        Me.btnTQ_Add.HelpURL = Nothing
        Me.btnTQ_Add.Location = New System.Drawing.Point(173, 92)
        Me.btnTQ_Add.Name = "btnTQ_Add"
        Me.btnTQ_Add.Size = New System.Drawing.Size(59, 20)
        Me.btnTQ_Add.TabIndex = 122
        Me.btnTQ_Add.Text = "Add"
        '
        'txtTQ_ItemDescription
        '
        Me.txtTQ_ItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTQ_ItemDescription.EscCodeEnabled = False
        Me.txtTQ_ItemDescription.HelpCaption = Nothing
        Me.txtTQ_ItemDescription.HelpURL = Nothing
        Me.txtTQ_ItemDescription.Location = New System.Drawing.Point(10, 25)
        Me.txtTQ_ItemDescription.Name = "txtTQ_ItemDescription"
        Me.txtTQ_ItemDescription.ReadOnly = True
        Me.txtTQ_ItemDescription.Size = New System.Drawing.Size(221, 21)
        Me.txtTQ_ItemDescription.TabIndex = 70
        Me.txtTQ_ItemDescription.Tag_Validating = Nothing
        Me.txtTQ_ItemDescription.WordWrap = False
        '
        'btnTQ_ItemNo
        '
        Me.btnTQ_ItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_ItemNo.HelpCaption = Nothing
        Me.btnTQ_ItemNo.HelpURL = Nothing
        Me.btnTQ_ItemNo.Location = New System.Drawing.Point(10, 3)
        Me.btnTQ_ItemNo.Name = "btnTQ_ItemNo"
        Me.btnTQ_ItemNo.Size = New System.Drawing.Size(50, 19)
        Me.btnTQ_ItemNo.TabIndex = 72
        Me.btnTQ_ItemNo.Text = "Item"
        '
        'btnTQ_UOM
        '
        Me.btnTQ_UOM.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_UOM.HelpCaption = Nothing
        Me.btnTQ_UOM.HelpURL = Nothing
        Me.btnTQ_UOM.Location = New System.Drawing.Point(9, 70)
        Me.btnTQ_UOM.Name = "btnTQ_UOM"
        Me.btnTQ_UOM.Size = New System.Drawing.Size(50, 20)
        Me.btnTQ_UOM.TabIndex = 71
        Me.btnTQ_UOM.Text = "UOM"
        '
        'btnTQ_Grade
        '
        Me.btnTQ_Grade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Grade.HelpCaption = Nothing
        Me.btnTQ_Grade.HelpURL = Nothing
        Me.btnTQ_Grade.Location = New System.Drawing.Point(10, 47)
        Me.btnTQ_Grade.Name = "btnTQ_Grade"
        Me.btnTQ_Grade.Size = New System.Drawing.Size(50, 20)
        Me.btnTQ_Grade.TabIndex = 69
        Me.btnTQ_Grade.Text = "Grade"
        '
        'txtTQ_Grade
        '
        Me.txtTQ_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_Grade.EscCodeEnabled = False
        Me.txtTQ_Grade.HelpCaption = Nothing
        Me.txtTQ_Grade.HelpURL = Nothing
        Me.txtTQ_Grade.Location = New System.Drawing.Point(66, 47)
        Me.txtTQ_Grade.Name = "txtTQ_Grade"
        Me.txtTQ_Grade.Size = New System.Drawing.Size(71, 21)
        Me.txtTQ_Grade.TabIndex = 66
        Me.txtTQ_Grade.Tag_Validating = ""
        '
        'txtTQ_UOM
        '
        Me.txtTQ_UOM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_UOM.EscCodeEnabled = False
        Me.txtTQ_UOM.HelpCaption = Nothing
        Me.txtTQ_UOM.HelpURL = Nothing
        Me.txtTQ_UOM.Location = New System.Drawing.Point(66, 70)
        Me.txtTQ_UOM.Name = "txtTQ_UOM"
        Me.txtTQ_UOM.Size = New System.Drawing.Size(71, 21)
        Me.txtTQ_UOM.TabIndex = 67
        Me.txtTQ_UOM.Tag_Validating = ""
        '
        'CsLabel2
        '
        Me.CsLabel2.HelpCaption = Nothing
        Me.CsLabel2.HelpURL = Nothing
        Me.CsLabel2.Location = New System.Drawing.Point(16, 92)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel2.Text = "Qty"
        '
        'txtTQ_Qty
        '
        Me.txtTQ_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_Qty.EscCodeEnabled = False
        Me.txtTQ_Qty.HelpCaption = Nothing
        Me.txtTQ_Qty.HelpURL = Nothing
        Me.txtTQ_Qty.Location = New System.Drawing.Point(66, 92)
        Me.txtTQ_Qty.Name = "txtTQ_Qty"
        Me.txtTQ_Qty.Size = New System.Drawing.Size(71, 21)
        Me.txtTQ_Qty.TabIndex = 68
        Me.txtTQ_Qty.Tag_Validating = ""
        '
        'txtTQ_ItemNo
        '
        Me.txtTQ_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_ItemNo.EscCodeEnabled = False
        Me.txtTQ_ItemNo.HelpCaption = Nothing
        Me.txtTQ_ItemNo.HelpURL = Nothing
        Me.txtTQ_ItemNo.Location = New System.Drawing.Point(66, 3)
        Me.txtTQ_ItemNo.Name = "txtTQ_ItemNo"
        Me.txtTQ_ItemNo.Size = New System.Drawing.Size(164, 21)
        Me.txtTQ_ItemNo.TabIndex = 65
        Me.txtTQ_ItemNo.Tag_Validating = ""
        '
        'tabAttr1
        '
        Me.tabAttr1.BackColor = System.Drawing.Color.Honeydew
        Me.tabAttr1.Controls.Add(Me.CsLabel15)
        Me.tabAttr1.Controls.Add(Me.txtA1_CustomLotNo)
        Me.tabAttr1.Controls.Add(Me.CsLabel7)
        Me.tabAttr1.Controls.Add(Me.txtA1_CountryOrigin)
        Me.tabAttr1.Controls.Add(Me.CsLabel6)
        Me.tabAttr1.Controls.Add(Me.txtA1_ItemSize)
        Me.tabAttr1.Controls.Add(Me.CsLabel8)
        Me.tabAttr1.Controls.Add(Me.txtA1_ItemColor)
        Me.tabAttr1.Controls.Add(Me.CsLabel9)
        Me.tabAttr1.Controls.Add(Me.txtA1_ItemClass)
        Me.tabAttr1.Controls.Add(Me.CsLabel10)
        Me.tabAttr1.Controls.Add(Me.txtA1_MfgDate)
        Me.tabAttr1.Controls.Add(Me.CsLabel11)
        Me.tabAttr1.Controls.Add(Me.txtA1_ExpiryDate)
        Me.tabAttr1.Controls.Add(Me.CsLabel12)
        Me.tabAttr1.Controls.Add(Me.txtA1_LotNo)
        Me.tabAttr1.Controls.Add(Me.CsLabel13)
        Me.tabAttr1.Controls.Add(Me.txtA1_BatchNo)
        Me.tabAttr1.Location = New System.Drawing.Point(0, 0)
        Me.tabAttr1.Name = "tabAttr1"
        Me.tabAttr1.Size = New System.Drawing.Size(240, 245)
        Me.tabAttr1.Text = "Attr 1"
        '
        'CsLabel15
        '
        Me.CsLabel15.HelpCaption = Nothing
        Me.CsLabel15.HelpURL = Nothing
        Me.CsLabel15.Location = New System.Drawing.Point(3, 187)
        Me.CsLabel15.Name = "CsLabel15"
        Me.CsLabel15.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel15.Text = "C. Lot #"
        '
        'txtA1_CustomLotNo
        '
        Me.txtA1_CustomLotNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_CustomLotNo.EscCodeEnabled = False
        Me.txtA1_CustomLotNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtA1_CustomLotNo.HelpCaption = Nothing
        Me.txtA1_CustomLotNo.HelpURL = Nothing
        Me.txtA1_CustomLotNo.Location = New System.Drawing.Point(68, 187)
        Me.txtA1_CustomLotNo.Name = "txtA1_CustomLotNo"
        Me.txtA1_CustomLotNo.Size = New System.Drawing.Size(165, 19)
        Me.txtA1_CustomLotNo.TabIndex = 8
        Me.txtA1_CustomLotNo.Tag_Validating = ""
        '
        'CsLabel7
        '
        Me.CsLabel7.HelpCaption = Nothing
        Me.CsLabel7.HelpURL = Nothing
        Me.CsLabel7.Location = New System.Drawing.Point(3, 166)
        Me.CsLabel7.Name = "CsLabel7"
        Me.CsLabel7.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel7.Text = "Country"
        '
        'txtA1_CountryOrigin
        '
        Me.txtA1_CountryOrigin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_CountryOrigin.EscCodeEnabled = False
        Me.txtA1_CountryOrigin.HelpCaption = Nothing
        Me.txtA1_CountryOrigin.HelpURL = Nothing
        Me.txtA1_CountryOrigin.Location = New System.Drawing.Point(68, 164)
        Me.txtA1_CountryOrigin.Name = "txtA1_CountryOrigin"
        Me.txtA1_CountryOrigin.Size = New System.Drawing.Size(165, 21)
        Me.txtA1_CountryOrigin.TabIndex = 7
        Me.txtA1_CountryOrigin.Tag_Validating = ""
        '
        'CsLabel6
        '
        Me.CsLabel6.HelpCaption = Nothing
        Me.CsLabel6.HelpURL = Nothing
        Me.CsLabel6.Location = New System.Drawing.Point(3, 142)
        Me.CsLabel6.Name = "CsLabel6"
        Me.CsLabel6.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel6.Text = "Class"
        '
        'txtA1_ItemSize
        '
        Me.txtA1_ItemSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ItemSize.EscCodeEnabled = False
        Me.txtA1_ItemSize.HelpCaption = Nothing
        Me.txtA1_ItemSize.HelpURL = Nothing
        Me.txtA1_ItemSize.Location = New System.Drawing.Point(68, 95)
        Me.txtA1_ItemSize.Name = "txtA1_ItemSize"
        Me.txtA1_ItemSize.Size = New System.Drawing.Size(165, 21)
        Me.txtA1_ItemSize.TabIndex = 4
        Me.txtA1_ItemSize.Tag_Validating = ""
        '
        'CsLabel8
        '
        Me.CsLabel8.HelpCaption = Nothing
        Me.CsLabel8.HelpURL = Nothing
        Me.CsLabel8.Location = New System.Drawing.Point(3, 119)
        Me.CsLabel8.Name = "CsLabel8"
        Me.CsLabel8.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel8.Text = "Color"
        '
        'txtA1_ItemColor
        '
        Me.txtA1_ItemColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ItemColor.EscCodeEnabled = False
        Me.txtA1_ItemColor.HelpCaption = Nothing
        Me.txtA1_ItemColor.HelpURL = Nothing
        Me.txtA1_ItemColor.Location = New System.Drawing.Point(68, 118)
        Me.txtA1_ItemColor.Name = "txtA1_ItemColor"
        Me.txtA1_ItemColor.Size = New System.Drawing.Size(165, 21)
        Me.txtA1_ItemColor.TabIndex = 5
        Me.txtA1_ItemColor.Tag_Validating = ""
        '
        'CsLabel9
        '
        Me.CsLabel9.HelpCaption = Nothing
        Me.CsLabel9.HelpURL = Nothing
        Me.CsLabel9.Location = New System.Drawing.Point(3, 96)
        Me.CsLabel9.Name = "CsLabel9"
        Me.CsLabel9.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel9.Text = "Size"
        '
        'txtA1_ItemClass
        '
        Me.txtA1_ItemClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ItemClass.EscCodeEnabled = False
        Me.txtA1_ItemClass.HelpCaption = Nothing
        Me.txtA1_ItemClass.HelpURL = Nothing
        Me.txtA1_ItemClass.Location = New System.Drawing.Point(68, 141)
        Me.txtA1_ItemClass.Name = "txtA1_ItemClass"
        Me.txtA1_ItemClass.Size = New System.Drawing.Size(165, 21)
        Me.txtA1_ItemClass.TabIndex = 6
        Me.txtA1_ItemClass.Tag_Validating = ""
        '
        'CsLabel10
        '
        Me.CsLabel10.HelpCaption = Nothing
        Me.CsLabel10.HelpURL = Nothing
        Me.CsLabel10.Location = New System.Drawing.Point(3, 73)
        Me.CsLabel10.Name = "CsLabel10"
        Me.CsLabel10.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel10.Text = "Mfg Date"
        '
        'txtA1_MfgDate
        '
        Me.txtA1_MfgDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_MfgDate.DateFormat = ""
        Me.txtA1_MfgDate.DateValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtA1_MfgDate.EnforceValidDate = True
        Me.txtA1_MfgDate.EscCodeEnabled = False
        Me.txtA1_MfgDate.HelpCaption = Nothing
        Me.txtA1_MfgDate.HelpURL = Nothing
        Me.txtA1_MfgDate.Location = New System.Drawing.Point(68, 72)
        Me.txtA1_MfgDate.Name = "txtA1_MfgDate"
        Me.txtA1_MfgDate.Size = New System.Drawing.Size(165, 21)
        Me.txtA1_MfgDate.TabIndex = 3
        Me.txtA1_MfgDate.Tag_Validating = ""
        Me.txtA1_MfgDate.Text = "01/01/1900"
        '
        'CsLabel11
        '
        Me.CsLabel11.HelpCaption = Nothing
        Me.CsLabel11.HelpURL = Nothing
        Me.CsLabel11.Location = New System.Drawing.Point(3, 50)
        Me.CsLabel11.Name = "CsLabel11"
        Me.CsLabel11.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel11.Text = "Exp Date"
        '
        'txtA1_ExpiryDate
        '
        Me.txtA1_ExpiryDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ExpiryDate.DateFormat = ""
        Me.txtA1_ExpiryDate.DateValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtA1_ExpiryDate.EnforceValidDate = True
        Me.txtA1_ExpiryDate.EscCodeEnabled = False
        Me.txtA1_ExpiryDate.HelpCaption = Nothing
        Me.txtA1_ExpiryDate.HelpURL = Nothing
        Me.txtA1_ExpiryDate.Location = New System.Drawing.Point(68, 49)
        Me.txtA1_ExpiryDate.Name = "txtA1_ExpiryDate"
        Me.txtA1_ExpiryDate.Size = New System.Drawing.Size(165, 21)
        Me.txtA1_ExpiryDate.TabIndex = 2
        Me.txtA1_ExpiryDate.Tag_Validating = ""
        Me.txtA1_ExpiryDate.Text = "01/01/1900"
        '
        'CsLabel12
        '
        Me.CsLabel12.HelpCaption = Nothing
        Me.CsLabel12.HelpURL = Nothing
        Me.CsLabel12.Location = New System.Drawing.Point(3, 27)
        Me.CsLabel12.Name = "CsLabel12"
        Me.CsLabel12.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel12.Text = "Lot #"
        '
        'txtA1_LotNo
        '
        Me.txtA1_LotNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_LotNo.EscCodeEnabled = False
        Me.txtA1_LotNo.HelpCaption = Nothing
        Me.txtA1_LotNo.HelpURL = Nothing
        Me.txtA1_LotNo.Location = New System.Drawing.Point(68, 26)
        Me.txtA1_LotNo.Name = "txtA1_LotNo"
        Me.txtA1_LotNo.Size = New System.Drawing.Size(165, 21)
        Me.txtA1_LotNo.TabIndex = 1
        Me.txtA1_LotNo.Tag_Validating = ""
        '
        'CsLabel13
        '
        Me.CsLabel13.HelpCaption = Nothing
        Me.CsLabel13.HelpURL = Nothing
        Me.CsLabel13.Location = New System.Drawing.Point(3, 4)
        Me.CsLabel13.Name = "CsLabel13"
        Me.CsLabel13.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel13.Text = "Batch #"
        '
        'txtA1_BatchNo
        '
        Me.txtA1_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_BatchNo.EscCodeEnabled = False
        Me.txtA1_BatchNo.HelpCaption = Nothing
        Me.txtA1_BatchNo.HelpURL = Nothing
        Me.txtA1_BatchNo.Location = New System.Drawing.Point(68, 3)
        Me.txtA1_BatchNo.Name = "txtA1_BatchNo"
        Me.txtA1_BatchNo.Size = New System.Drawing.Size(165, 21)
        Me.txtA1_BatchNo.TabIndex = 0
        Me.txtA1_BatchNo.Tag_Validating = ""
        '
        'tabAttr2
        '
        Me.tabAttr2.BackColor = System.Drawing.Color.Honeydew
        Me.tabAttr2.Controls.Add(Me.CsLabel38)
        Me.tabAttr2.Controls.Add(Me.txtA2_Owner)
        Me.tabAttr2.Controls.Add(Me.CsLabel14)
        Me.tabAttr2.Controls.Add(Me.txtA2_Supplier)
        Me.tabAttr2.Controls.Add(Me.CsLabel23)
        Me.tabAttr2.Controls.Add(Me.CsLabel33)
        Me.tabAttr2.Controls.Add(Me.CsLabel32)
        Me.tabAttr2.Controls.Add(Me.CsLabel31)
        Me.tabAttr2.Controls.Add(Me.CsLabel30)
        Me.tabAttr2.Controls.Add(Me.CsLabel21)
        Me.tabAttr2.Controls.Add(Me.txtA2_CatchWeight)
        Me.tabAttr2.Controls.Add(Me.CsLabel24)
        Me.tabAttr2.Controls.Add(Me.txtA2_PPQQty)
        Me.tabAttr2.Controls.Add(Me.CsLabel25)
        Me.tabAttr2.Controls.Add(Me.txtA2_PPQPacking)
        Me.tabAttr2.Controls.Add(Me.CsLabel26)
        Me.tabAttr2.Controls.Add(Me.txtA2_ItemWeight)
        Me.tabAttr2.Controls.Add(Me.CsLabel27)
        Me.tabAttr2.Controls.Add(Me.txtA2_ItemDepth)
        Me.tabAttr2.Controls.Add(Me.CsLabel28)
        Me.tabAttr2.Controls.Add(Me.txtA2_ItemWidth)
        Me.tabAttr2.Controls.Add(Me.CsLabel29)
        Me.tabAttr2.Controls.Add(Me.txtA2_ItemHeight)
        Me.tabAttr2.Location = New System.Drawing.Point(0, 0)
        Me.tabAttr2.Name = "tabAttr2"
        Me.tabAttr2.Size = New System.Drawing.Size(232, 242)
        Me.tabAttr2.Text = "Attr 2"
        '
        'CsLabel38
        '
        Me.CsLabel38.HelpCaption = Nothing
        Me.CsLabel38.HelpURL = Nothing
        Me.CsLabel38.Location = New System.Drawing.Point(3, 189)
        Me.CsLabel38.Name = "CsLabel38"
        Me.CsLabel38.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel38.Text = "Owner"
        '
        'txtA2_Owner
        '
        Me.txtA2_Owner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_Owner.EscCodeEnabled = False
        Me.txtA2_Owner.HelpCaption = Nothing
        Me.txtA2_Owner.HelpURL = Nothing
        Me.txtA2_Owner.Location = New System.Drawing.Point(68, 187)
        Me.txtA2_Owner.Name = "txtA2_Owner"
        Me.txtA2_Owner.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_Owner.TabIndex = 31
        Me.txtA2_Owner.Tag_Validating = ""
        '
        'CsLabel14
        '
        Me.CsLabel14.HelpCaption = Nothing
        Me.CsLabel14.HelpURL = Nothing
        Me.CsLabel14.Location = New System.Drawing.Point(3, 165)
        Me.CsLabel14.Name = "CsLabel14"
        Me.CsLabel14.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel14.Text = "Supplier"
        '
        'txtA2_Supplier
        '
        Me.txtA2_Supplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_Supplier.EscCodeEnabled = False
        Me.txtA2_Supplier.HelpCaption = Nothing
        Me.txtA2_Supplier.HelpURL = Nothing
        Me.txtA2_Supplier.Location = New System.Drawing.Point(68, 164)
        Me.txtA2_Supplier.Name = "txtA2_Supplier"
        Me.txtA2_Supplier.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_Supplier.TabIndex = 30
        Me.txtA2_Supplier.Tag_Validating = ""
        '
        'CsLabel23
        '
        Me.CsLabel23.HelpCaption = Nothing
        Me.CsLabel23.HelpURL = Nothing
        Me.CsLabel23.Location = New System.Drawing.Point(209, 4)
        Me.CsLabel23.Name = "CsLabel23"
        Me.CsLabel23.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel23.Text = "kg"
        '
        'CsLabel33
        '
        Me.CsLabel33.HelpCaption = Nothing
        Me.CsLabel33.HelpURL = Nothing
        Me.CsLabel33.Location = New System.Drawing.Point(209, 96)
        Me.CsLabel33.Name = "CsLabel33"
        Me.CsLabel33.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel33.Text = "kg"
        '
        'CsLabel32
        '
        Me.CsLabel32.HelpCaption = Nothing
        Me.CsLabel32.HelpURL = Nothing
        Me.CsLabel32.Location = New System.Drawing.Point(209, 74)
        Me.CsLabel32.Name = "CsLabel32"
        Me.CsLabel32.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel32.Text = "mm"
        '
        'CsLabel31
        '
        Me.CsLabel31.HelpCaption = Nothing
        Me.CsLabel31.HelpURL = Nothing
        Me.CsLabel31.Location = New System.Drawing.Point(209, 50)
        Me.CsLabel31.Name = "CsLabel31"
        Me.CsLabel31.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel31.Text = "mm"
        '
        'CsLabel30
        '
        Me.CsLabel30.HelpCaption = Nothing
        Me.CsLabel30.HelpURL = Nothing
        Me.CsLabel30.Location = New System.Drawing.Point(209, 27)
        Me.CsLabel30.Name = "CsLabel30"
        Me.CsLabel30.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel30.Text = "mm"
        '
        'CsLabel21
        '
        Me.CsLabel21.HelpCaption = Nothing
        Me.CsLabel21.HelpURL = Nothing
        Me.CsLabel21.Location = New System.Drawing.Point(3, 4)
        Me.CsLabel21.Name = "CsLabel21"
        Me.CsLabel21.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel21.Text = "Catch Wt"
        '
        'txtA2_CatchWeight
        '
        Me.txtA2_CatchWeight.AllowNegative = False
        Me.txtA2_CatchWeight.AllowSpace = False
        Me.txtA2_CatchWeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_CatchWeight.ClearIfInvalid = True
        Me.txtA2_CatchWeight.EscCodeEnabled = False
        Me.txtA2_CatchWeight.HelpCaption = Nothing
        Me.txtA2_CatchWeight.HelpURL = Nothing
        Me.txtA2_CatchWeight.Location = New System.Drawing.Point(68, 3)
        Me.txtA2_CatchWeight.Name = "txtA2_CatchWeight"
        Me.txtA2_CatchWeight.ShowInvalidNumbersInRed = True
        Me.txtA2_CatchWeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_CatchWeight.ShowNegativeNumbersInRead = True
        Me.txtA2_CatchWeight.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_CatchWeight.TabIndex = 22
        Me.txtA2_CatchWeight.Tag_Validating = ""
        '
        'CsLabel24
        '
        Me.CsLabel24.HelpCaption = Nothing
        Me.CsLabel24.HelpURL = Nothing
        Me.CsLabel24.Location = New System.Drawing.Point(3, 142)
        Me.CsLabel24.Name = "CsLabel24"
        Me.CsLabel24.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel24.Text = "PPQ Qty"
        '
        'txtA2_PPQQty
        '
        Me.txtA2_PPQQty.AllowNegative = False
        Me.txtA2_PPQQty.AllowSpace = False
        Me.txtA2_PPQQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_PPQQty.ClearIfInvalid = True
        Me.txtA2_PPQQty.EscCodeEnabled = False
        Me.txtA2_PPQQty.HelpCaption = Nothing
        Me.txtA2_PPQQty.HelpURL = Nothing
        Me.txtA2_PPQQty.Location = New System.Drawing.Point(68, 141)
        Me.txtA2_PPQQty.Name = "txtA2_PPQQty"
        Me.txtA2_PPQQty.ShowInvalidNumbersInRed = True
        Me.txtA2_PPQQty.ShowInvalidNumericErrorMessage = True
        Me.txtA2_PPQQty.ShowNegativeNumbersInRead = True
        Me.txtA2_PPQQty.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_PPQQty.TabIndex = 29
        Me.txtA2_PPQQty.Tag_Validating = ""
        '
        'CsLabel25
        '
        Me.CsLabel25.HelpCaption = Nothing
        Me.CsLabel25.HelpURL = Nothing
        Me.CsLabel25.Location = New System.Drawing.Point(3, 119)
        Me.CsLabel25.Name = "CsLabel25"
        Me.CsLabel25.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel25.Text = "PPQ Pkg"
        '
        'txtA2_PPQPacking
        '
        Me.txtA2_PPQPacking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_PPQPacking.EscCodeEnabled = False
        Me.txtA2_PPQPacking.HelpCaption = Nothing
        Me.txtA2_PPQPacking.HelpURL = Nothing
        Me.txtA2_PPQPacking.Location = New System.Drawing.Point(68, 118)
        Me.txtA2_PPQPacking.Name = "txtA2_PPQPacking"
        Me.txtA2_PPQPacking.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_PPQPacking.TabIndex = 28
        Me.txtA2_PPQPacking.Tag_Validating = ""
        '
        'CsLabel26
        '
        Me.CsLabel26.HelpCaption = Nothing
        Me.CsLabel26.HelpURL = Nothing
        Me.CsLabel26.Location = New System.Drawing.Point(3, 96)
        Me.CsLabel26.Name = "CsLabel26"
        Me.CsLabel26.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel26.Text = "Weight"
        '
        'txtA2_ItemWeight
        '
        Me.txtA2_ItemWeight.AllowNegative = False
        Me.txtA2_ItemWeight.AllowSpace = False
        Me.txtA2_ItemWeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemWeight.ClearIfInvalid = True
        Me.txtA2_ItemWeight.EscCodeEnabled = False
        Me.txtA2_ItemWeight.HelpCaption = Nothing
        Me.txtA2_ItemWeight.HelpURL = Nothing
        Me.txtA2_ItemWeight.Location = New System.Drawing.Point(68, 95)
        Me.txtA2_ItemWeight.Name = "txtA2_ItemWeight"
        Me.txtA2_ItemWeight.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemWeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemWeight.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemWeight.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemWeight.TabIndex = 27
        Me.txtA2_ItemWeight.Tag_Validating = ""
        '
        'CsLabel27
        '
        Me.CsLabel27.HelpCaption = Nothing
        Me.CsLabel27.HelpURL = Nothing
        Me.CsLabel27.Location = New System.Drawing.Point(3, 73)
        Me.CsLabel27.Name = "CsLabel27"
        Me.CsLabel27.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel27.Text = "Depth"
        '
        'txtA2_ItemDepth
        '
        Me.txtA2_ItemDepth.AllowNegative = False
        Me.txtA2_ItemDepth.AllowSpace = False
        Me.txtA2_ItemDepth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemDepth.ClearIfInvalid = True
        Me.txtA2_ItemDepth.EscCodeEnabled = False
        Me.txtA2_ItemDepth.HelpCaption = Nothing
        Me.txtA2_ItemDepth.HelpURL = Nothing
        Me.txtA2_ItemDepth.Location = New System.Drawing.Point(68, 72)
        Me.txtA2_ItemDepth.Name = "txtA2_ItemDepth"
        Me.txtA2_ItemDepth.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemDepth.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemDepth.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemDepth.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemDepth.TabIndex = 26
        Me.txtA2_ItemDepth.Tag_Validating = ""
        '
        'CsLabel28
        '
        Me.CsLabel28.HelpCaption = Nothing
        Me.CsLabel28.HelpURL = Nothing
        Me.CsLabel28.Location = New System.Drawing.Point(3, 50)
        Me.CsLabel28.Name = "CsLabel28"
        Me.CsLabel28.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel28.Text = "Width"
        '
        'txtA2_ItemWidth
        '
        Me.txtA2_ItemWidth.AllowNegative = False
        Me.txtA2_ItemWidth.AllowSpace = False
        Me.txtA2_ItemWidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemWidth.ClearIfInvalid = True
        Me.txtA2_ItemWidth.EscCodeEnabled = False
        Me.txtA2_ItemWidth.HelpCaption = Nothing
        Me.txtA2_ItemWidth.HelpURL = Nothing
        Me.txtA2_ItemWidth.Location = New System.Drawing.Point(68, 49)
        Me.txtA2_ItemWidth.Name = "txtA2_ItemWidth"
        Me.txtA2_ItemWidth.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemWidth.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemWidth.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemWidth.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemWidth.TabIndex = 25
        Me.txtA2_ItemWidth.Tag_Validating = ""
        '
        'CsLabel29
        '
        Me.CsLabel29.HelpCaption = Nothing
        Me.CsLabel29.HelpURL = Nothing
        Me.CsLabel29.Location = New System.Drawing.Point(3, 27)
        Me.CsLabel29.Name = "CsLabel29"
        Me.CsLabel29.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel29.Text = "Height"
        '
        'txtA2_ItemHeight
        '
        Me.txtA2_ItemHeight.AllowNegative = False
        Me.txtA2_ItemHeight.AllowSpace = False
        Me.txtA2_ItemHeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemHeight.ClearIfInvalid = True
        Me.txtA2_ItemHeight.EscCodeEnabled = False
        Me.txtA2_ItemHeight.HelpCaption = Nothing
        Me.txtA2_ItemHeight.HelpURL = Nothing
        Me.txtA2_ItemHeight.Location = New System.Drawing.Point(68, 26)
        Me.txtA2_ItemHeight.Name = "txtA2_ItemHeight"
        Me.txtA2_ItemHeight.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemHeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemHeight.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemHeight.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemHeight.TabIndex = 24
        Me.txtA2_ItemHeight.Tag_Validating = ""
        '
        'tabAttr3
        '
        Me.tabAttr3.BackColor = System.Drawing.Color.Honeydew
        Me.tabAttr3.Controls.Add(Me.chkA3_KeepValues)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF5)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF4)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF3)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF2)
        Me.tabAttr3.Controls.Add(Me.txtA3_UDF1)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF1)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF2)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF3)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF4)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF5)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF1_Description)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF2_Description)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF3_Description)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF4_Description)
        Me.tabAttr3.Controls.Add(Me.lblA3_UDF5_Description)
        Me.tabAttr3.Location = New System.Drawing.Point(0, 0)
        Me.tabAttr3.Name = "tabAttr3"
        Me.tabAttr3.Size = New System.Drawing.Size(232, 242)
        Me.tabAttr3.Text = "Attr 3"
        '
        'chkA3_KeepValues
        '
        Me.chkA3_KeepValues.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkA3_KeepValues.Checked = True
        Me.chkA3_KeepValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA3_KeepValues.Location = New System.Drawing.Point(127, 223)
        Me.chkA3_KeepValues.Name = "chkA3_KeepValues"
        Me.chkA3_KeepValues.Size = New System.Drawing.Size(98, 20)
        Me.chkA3_KeepValues.TabIndex = 142
        Me.chkA3_KeepValues.Text = "Keep Values"
        '
        'txtA3_UDF5
        '
        Me.txtA3_UDF5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF5.EscCodeEnabled = False
        Me.txtA3_UDF5.HelpCaption = Nothing
        Me.txtA3_UDF5.HelpURL = Nothing
        Me.txtA3_UDF5.Location = New System.Drawing.Point(7, 176)
        Me.txtA3_UDF5.Name = "txtA3_UDF5"
        Me.txtA3_UDF5.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF5.TabIndex = 141
        Me.txtA3_UDF5.Tag_Validating = ""
        '
        'txtA3_UDF4
        '
        Me.txtA3_UDF4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF4.EscCodeEnabled = False
        Me.txtA3_UDF4.HelpCaption = Nothing
        Me.txtA3_UDF4.HelpURL = Nothing
        Me.txtA3_UDF4.Location = New System.Drawing.Point(7, 136)
        Me.txtA3_UDF4.Name = "txtA3_UDF4"
        Me.txtA3_UDF4.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF4.TabIndex = 140
        Me.txtA3_UDF4.Tag_Validating = ""
        '
        'txtA3_UDF3
        '
        Me.txtA3_UDF3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF3.EscCodeEnabled = False
        Me.txtA3_UDF3.HelpCaption = Nothing
        Me.txtA3_UDF3.HelpURL = Nothing
        Me.txtA3_UDF3.Location = New System.Drawing.Point(7, 96)
        Me.txtA3_UDF3.Name = "txtA3_UDF3"
        Me.txtA3_UDF3.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF3.TabIndex = 139
        Me.txtA3_UDF3.Tag_Validating = ""
        '
        'txtA3_UDF2
        '
        Me.txtA3_UDF2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF2.EscCodeEnabled = False
        Me.txtA3_UDF2.HelpCaption = Nothing
        Me.txtA3_UDF2.HelpURL = Nothing
        Me.txtA3_UDF2.Location = New System.Drawing.Point(7, 56)
        Me.txtA3_UDF2.Name = "txtA3_UDF2"
        Me.txtA3_UDF2.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF2.TabIndex = 138
        Me.txtA3_UDF2.Tag_Validating = ""
        '
        'txtA3_UDF1
        '
        Me.txtA3_UDF1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF1.EscCodeEnabled = False
        Me.txtA3_UDF1.HelpCaption = Nothing
        Me.txtA3_UDF1.HelpURL = Nothing
        Me.txtA3_UDF1.Location = New System.Drawing.Point(7, 16)
        Me.txtA3_UDF1.Name = "txtA3_UDF1"
        Me.txtA3_UDF1.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF1.TabIndex = 137
        Me.txtA3_UDF1.Tag_Validating = ""
        '
        'lblA3_UDF1
        '
        Me.lblA3_UDF1.HelpCaption = Nothing
        Me.lblA3_UDF1.HelpURL = Nothing
        Me.lblA3_UDF1.Location = New System.Drawing.Point(7, 1)
        Me.lblA3_UDF1.Name = "lblA3_UDF1"
        Me.lblA3_UDF1.Size = New System.Drawing.Size(40, 21)
        Me.lblA3_UDF1.Text = "UDF1"
        '
        'lblA3_UDF2
        '
        Me.lblA3_UDF2.HelpCaption = Nothing
        Me.lblA3_UDF2.HelpURL = Nothing
        Me.lblA3_UDF2.Location = New System.Drawing.Point(7, 41)
        Me.lblA3_UDF2.Name = "lblA3_UDF2"
        Me.lblA3_UDF2.Size = New System.Drawing.Size(40, 21)
        Me.lblA3_UDF2.Text = "UDF2"
        '
        'lblA3_UDF3
        '
        Me.lblA3_UDF3.HelpCaption = Nothing
        Me.lblA3_UDF3.HelpURL = Nothing
        Me.lblA3_UDF3.Location = New System.Drawing.Point(7, 81)
        Me.lblA3_UDF3.Name = "lblA3_UDF3"
        Me.lblA3_UDF3.Size = New System.Drawing.Size(40, 21)
        Me.lblA3_UDF3.Text = "UDF3"
        '
        'lblA3_UDF4
        '
        Me.lblA3_UDF4.HelpCaption = Nothing
        Me.lblA3_UDF4.HelpURL = Nothing
        Me.lblA3_UDF4.Location = New System.Drawing.Point(7, 121)
        Me.lblA3_UDF4.Name = "lblA3_UDF4"
        Me.lblA3_UDF4.Size = New System.Drawing.Size(40, 21)
        Me.lblA3_UDF4.Text = "UDF4"
        '
        'lblA3_UDF5
        '
        Me.lblA3_UDF5.HelpCaption = Nothing
        Me.lblA3_UDF5.HelpURL = Nothing
        Me.lblA3_UDF5.Location = New System.Drawing.Point(7, 161)
        Me.lblA3_UDF5.Name = "lblA3_UDF5"
        Me.lblA3_UDF5.Size = New System.Drawing.Size(40, 21)
        Me.lblA3_UDF5.Text = "UDF5"
        '
        'lblA3_UDF1_Description
        '
        Me.lblA3_UDF1_Description.HelpCaption = Nothing
        Me.lblA3_UDF1_Description.HelpURL = Nothing
        Me.lblA3_UDF1_Description.Location = New System.Drawing.Point(45, 1)
        Me.lblA3_UDF1_Description.Name = "lblA3_UDF1_Description"
        Me.lblA3_UDF1_Description.Size = New System.Drawing.Size(188, 21)
        Me.lblA3_UDF1_Description.Text = "UDF1 Description"
        Me.lblA3_UDF1_Description.Visible = False
        '
        'lblA3_UDF2_Description
        '
        Me.lblA3_UDF2_Description.HelpCaption = Nothing
        Me.lblA3_UDF2_Description.HelpURL = Nothing
        Me.lblA3_UDF2_Description.Location = New System.Drawing.Point(45, 41)
        Me.lblA3_UDF2_Description.Name = "lblA3_UDF2_Description"
        Me.lblA3_UDF2_Description.Size = New System.Drawing.Size(188, 21)
        Me.lblA3_UDF2_Description.Text = "UDF2 Description"
        Me.lblA3_UDF2_Description.Visible = False
        '
        'lblA3_UDF3_Description
        '
        Me.lblA3_UDF3_Description.HelpCaption = Nothing
        Me.lblA3_UDF3_Description.HelpURL = Nothing
        Me.lblA3_UDF3_Description.Location = New System.Drawing.Point(45, 81)
        Me.lblA3_UDF3_Description.Name = "lblA3_UDF3_Description"
        Me.lblA3_UDF3_Description.Size = New System.Drawing.Size(188, 21)
        Me.lblA3_UDF3_Description.Text = "UDF3 Description"
        Me.lblA3_UDF3_Description.Visible = False
        '
        'lblA3_UDF4_Description
        '
        Me.lblA3_UDF4_Description.HelpCaption = Nothing
        Me.lblA3_UDF4_Description.HelpURL = Nothing
        Me.lblA3_UDF4_Description.Location = New System.Drawing.Point(45, 121)
        Me.lblA3_UDF4_Description.Name = "lblA3_UDF4_Description"
        Me.lblA3_UDF4_Description.Size = New System.Drawing.Size(188, 21)
        Me.lblA3_UDF4_Description.Text = "UDF4 Description"
        Me.lblA3_UDF4_Description.Visible = False
        '
        'lblA3_UDF5_Description
        '
        Me.lblA3_UDF5_Description.HelpCaption = Nothing
        Me.lblA3_UDF5_Description.HelpURL = Nothing
        Me.lblA3_UDF5_Description.Location = New System.Drawing.Point(45, 161)
        Me.lblA3_UDF5_Description.Name = "lblA3_UDF5_Description"
        Me.lblA3_UDF5_Description.Size = New System.Drawing.Size(188, 21)
        Me.lblA3_UDF5_Description.Text = "UDF5 Description"
        Me.lblA3_UDF5_Description.Visible = False
        '
        'tabAttr4
        '
        Me.tabAttr4.BackColor = System.Drawing.Color.Honeydew
        Me.tabAttr4.Controls.Add(Me.chkA4_KeepValues)
        Me.tabAttr4.Controls.Add(Me.txtA4_LineRemark)
        Me.tabAttr4.Controls.Add(Me.lblA4_LineRemark)
        Me.tabAttr4.Location = New System.Drawing.Point(0, 0)
        Me.tabAttr4.Name = "tabAttr4"
        Me.tabAttr4.Size = New System.Drawing.Size(232, 242)
        Me.tabAttr4.Text = "Attr 4"
        '
        'chkA4_KeepValues
        '
        Me.chkA4_KeepValues.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkA4_KeepValues.Checked = True
        Me.chkA4_KeepValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA4_KeepValues.Location = New System.Drawing.Point(127, 223)
        Me.chkA4_KeepValues.Name = "chkA4_KeepValues"
        Me.chkA4_KeepValues.Size = New System.Drawing.Size(98, 20)
        Me.chkA4_KeepValues.TabIndex = 143
        Me.chkA4_KeepValues.Text = "Keep Values"
        '
        'txtA4_LineRemark
        '
        Me.txtA4_LineRemark.Location = New System.Drawing.Point(6, 21)
        Me.txtA4_LineRemark.Multiline = True
        Me.txtA4_LineRemark.Name = "txtA4_LineRemark"
        Me.txtA4_LineRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtA4_LineRemark.Size = New System.Drawing.Size(227, 195)
        Me.txtA4_LineRemark.TabIndex = 126
        '
        'lblA4_LineRemark
        '
        Me.lblA4_LineRemark.HelpCaption = Nothing
        Me.lblA4_LineRemark.HelpURL = Nothing
        Me.lblA4_LineRemark.Location = New System.Drawing.Point(7, 4)
        Me.lblA4_LineRemark.Name = "lblA4_LineRemark"
        Me.lblA4_LineRemark.Size = New System.Drawing.Size(188, 21)
        Me.lblA4_LineRemark.Text = "Line Remark"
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
        'frmStockCountQtyRecording
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmStockCountQtyRecording"
        Me.Text = "Stk Count (Qty Recording)"
        TabPage15.ResumeLayout(False)
        Me.PanelT_Add.ResumeLayout(False)
        TabPage11.ResumeLayout(False)
        TabPage12.ResumeLayout(False)
        TabPage13.ResumeLayout(False)
        TabPage14.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabStkTakeRef.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tabTrx.ResumeLayout(False)
        Me.tabAttr1.ResumeLayout(False)
        Me.tabAttr2.ResumeLayout(False)
        Me.tabAttr3.ResumeLayout(False)
        Me.tabAttr4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
