Partial Class frmReceivingPallet
    Inherits WMS_RF3_ControlLibrary.CSForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim tabPOHeader As System.Windows.Forms.TabPage
        Dim tabPOList As System.Windows.Forms.TabPage
        Dim tabShipment As System.Windows.Forms.TabPage
        Dim tabShipment2 As System.Windows.Forms.TabPage
        Me.lblP_PONo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_Remarks = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtP_PODate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.lblP_PODate = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_PORefNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblP_PORefNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_PONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblP_Remarks = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtP_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblP_Status = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwPL_Listview = New System.Windows.Forms.ListView
        Me.ColumnLineNo = New System.Windows.Forms.ColumnHeader
        Me.ColumnItemNo = New System.Windows.Forms.ColumnHeader
        Me.ColumnQtyReq = New System.Windows.Forms.ColumnHeader
        Me.ColumnQtyRcv = New System.Windows.Forms.ColumnHeader
        Me.ColumnUOM = New System.Windows.Forms.ColumnHeader
        Me.ColumnBatch = New System.Windows.Forms.ColumnHeader
        Me.txtS_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS_Supplier = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_ContainerNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS_ContainerNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_VesselNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS_VesselNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_VehicleNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS_VehicleNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_Trucker = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS_Trucker = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_Carrier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS_Carrier = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_ShippingMode = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblSS_ShippingMode = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_ETADate = New WMS_RF3_ControlLibrary.DateTextBox
        Me.lblS_ETADate = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_ShipmentNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS_ShipmentNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_RcCheckinStation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_RcCheckinStation = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_RcWarehouse = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_RcWarehouse = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_BOLNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_BOLNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_HAWBNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_HAWBNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS2_AWBNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS2_AWBNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New WMS_RF3_ControlLibrary.CSTabControl
        Me.tabTrx = New System.Windows.Forms.TabPage
        Me.chkT_BondedStatus = New System.Windows.Forms.CheckBox
        Me.btnT_DupNewPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.btnT_Checkin = New System.Windows.Forms.Button
        Me.btnT_PalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelT_Checkin = New System.Windows.Forms.Panel
        Me.CsLabel36 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_LvwdSeqNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnT_ConfirmQty = New System.Windows.Forms.Button
        Me.CsLabel20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.txtT_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel39 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel37 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_QtyRD = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.Label11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_Qty = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblT_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnT_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnT_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.txtT_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnT_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtT_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtT_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabDetails = New System.Windows.Forms.TabPage
        Me.btnD_Select = New WMS_RF3_ControlLibrary.CSButton
        Me.txtD_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.Label24 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_Grade = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblD_UOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label20 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_QtyActual = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label23 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_Qty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtD_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwD_Listview = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.txtH_POLineNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtH_ReceiptType = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel35 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel34 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Remark = New WMS_RF3_ControlLibrary.CSTextBox
        Me.btnH_SaveReceipt = New WMS_RF3_ControlLibrary.CSButton
        Me.Label9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.dtpH_ExpReceiptDate = New WMS_RF3_ControlLibrary.CSDateTimePicker
        Me.txtH_PONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtH_DocRefNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Supplier = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_ReceiptNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabAttribute1 = New System.Windows.Forms.TabPage
        Me.btnA1_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA1_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA1_CustomLotNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtA1_CustomLotNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA1_Header = New WMS_RF3_ControlLibrary.CSButton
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
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA1_BatchNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabAttribute2 = New System.Windows.Forms.TabPage
        Me.btnA2_Trx = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel38 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA2_Owner = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA2_Header = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA2_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel8 = New WMS_RF3_ControlLibrary.CSLabel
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
        Me.UpperCaseTextBox1 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.UpperCaseTextBox2 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.UpperCaseTextBox3 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.UpperCaseTextBox4 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.UpperCaseTextBox5 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.UpperCaseTextBox6 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsButton1 = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel15 = New WMS_RF3_ControlLibrary.CSLabel
        Me.UpperCaseTextBox7 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.UpperCaseTextBox8 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel17 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsLabel18 = New WMS_RF3_ControlLibrary.CSLabel
        Me.UpperCaseTextBox9 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel19 = New WMS_RF3_ControlLibrary.CSLabel
        Me.UpperCaseTextBox10 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        tabPOHeader = New System.Windows.Forms.TabPage
        tabPOList = New System.Windows.Forms.TabPage
        tabShipment = New System.Windows.Forms.TabPage
        tabShipment2 = New System.Windows.Forms.TabPage
        tabPOHeader.SuspendLayout()
        tabPOList.SuspendLayout()
        tabShipment.SuspendLayout()
        tabShipment2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabTrx.SuspendLayout()
        Me.PanelT_Checkin.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.tabAttribute1.SuspendLayout()
        Me.tabAttribute2.SuspendLayout()
        Me.tabAttribute3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPOHeader
        '
        tabPOHeader.Controls.Add(Me.lblP_PONo)
        tabPOHeader.Controls.Add(Me.txtP_Remarks)
        tabPOHeader.Controls.Add(Me.txtP_PODate)
        tabPOHeader.Controls.Add(Me.lblP_PODate)
        tabPOHeader.Controls.Add(Me.txtP_PORefNo)
        tabPOHeader.Controls.Add(Me.lblP_PORefNo)
        tabPOHeader.Controls.Add(Me.txtP_PONo)
        tabPOHeader.Controls.Add(Me.lblP_Remarks)
        tabPOHeader.Controls.Add(Me.txtP_Status)
        tabPOHeader.Controls.Add(Me.lblP_Status)
        tabPOHeader.Location = New System.Drawing.Point(0, 0)
        tabPOHeader.Name = "tabPOHeader"
        tabPOHeader.Size = New System.Drawing.Size(232, 242)
        tabPOHeader.Text = "PO Header"
        '
        'lblP_PONo
        '
        Me.lblP_PONo.HelpCaption = Nothing
        Me.lblP_PONo.HelpURL = Nothing
        Me.lblP_PONo.Location = New System.Drawing.Point(6, 3)
        Me.lblP_PONo.Name = "lblP_PONo"
        Me.lblP_PONo.Size = New System.Drawing.Size(67, 19)
        Me.lblP_PONo.Text = "PO No"
        '
        'txtP_Remarks
        '
        Me.txtP_Remarks.EscCodeEnabled = False
        Me.txtP_Remarks.HelpCaption = Nothing
        Me.txtP_Remarks.HelpURL = Nothing
        Me.txtP_Remarks.Location = New System.Drawing.Point(7, 124)
        Me.txtP_Remarks.Multiline = True
        Me.txtP_Remarks.Name = "txtP_Remarks"
        Me.txtP_Remarks.Size = New System.Drawing.Size(226, 118)
        Me.txtP_Remarks.TabIndex = 92
        Me.txtP_Remarks.Tag_Validating = ""
        '
        'txtP_PODate
        '
        Me.txtP_PODate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtP_PODate.DateFormat = "yyyy-MM-dd"
        Me.txtP_PODate.DateValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtP_PODate.EnforceValidDate = False
        Me.txtP_PODate.EscCodeEnabled = False
        Me.txtP_PODate.HelpCaption = Nothing
        Me.txtP_PODate.HelpURL = Nothing
        Me.txtP_PODate.Location = New System.Drawing.Point(79, 30)
        Me.txtP_PODate.Name = "txtP_PODate"
        Me.txtP_PODate.ReadOnly = True
        Me.txtP_PODate.Size = New System.Drawing.Size(150, 21)
        Me.txtP_PODate.TabIndex = 82
        Me.txtP_PODate.Tag_Validating = ""
        '
        'lblP_PODate
        '
        Me.lblP_PODate.HelpCaption = Nothing
        Me.lblP_PODate.HelpURL = Nothing
        Me.lblP_PODate.Location = New System.Drawing.Point(6, 30)
        Me.lblP_PODate.Name = "lblP_PODate"
        Me.lblP_PODate.Size = New System.Drawing.Size(67, 19)
        Me.lblP_PODate.Text = "PO Date"
        '
        'txtP_PORefNo
        '
        Me.txtP_PORefNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtP_PORefNo.EscCodeEnabled = False
        Me.txtP_PORefNo.HelpCaption = Nothing
        Me.txtP_PORefNo.HelpURL = Nothing
        Me.txtP_PORefNo.Location = New System.Drawing.Point(79, 55)
        Me.txtP_PORefNo.Name = "txtP_PORefNo"
        Me.txtP_PORefNo.ReadOnly = True
        Me.txtP_PORefNo.Size = New System.Drawing.Size(150, 21)
        Me.txtP_PORefNo.TabIndex = 73
        Me.txtP_PORefNo.Tag_Validating = ""
        '
        'lblP_PORefNo
        '
        Me.lblP_PORefNo.HelpCaption = Nothing
        Me.lblP_PORefNo.HelpURL = Nothing
        Me.lblP_PORefNo.Location = New System.Drawing.Point(6, 55)
        Me.lblP_PORefNo.Name = "lblP_PORefNo"
        Me.lblP_PORefNo.Size = New System.Drawing.Size(67, 19)
        Me.lblP_PORefNo.Text = "PO Ref #"
        '
        'txtP_PONo
        '
        Me.txtP_PONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtP_PONo.EscCodeEnabled = False
        Me.txtP_PONo.HelpCaption = Nothing
        Me.txtP_PONo.HelpURL = Nothing
        Me.txtP_PONo.Location = New System.Drawing.Point(79, 3)
        Me.txtP_PONo.Name = "txtP_PONo"
        Me.txtP_PONo.ReadOnly = True
        Me.txtP_PONo.Size = New System.Drawing.Size(150, 21)
        Me.txtP_PONo.TabIndex = 68
        Me.txtP_PONo.Tag_Validating = ""
        '
        'lblP_Remarks
        '
        Me.lblP_Remarks.HelpCaption = Nothing
        Me.lblP_Remarks.HelpURL = Nothing
        Me.lblP_Remarks.Location = New System.Drawing.Point(7, 108)
        Me.lblP_Remarks.Name = "lblP_Remarks"
        Me.lblP_Remarks.Size = New System.Drawing.Size(55, 19)
        Me.lblP_Remarks.Text = "Remarks"
        '
        'txtP_Status
        '
        Me.txtP_Status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtP_Status.EscCodeEnabled = False
        Me.txtP_Status.HelpCaption = Nothing
        Me.txtP_Status.HelpURL = Nothing
        Me.txtP_Status.Location = New System.Drawing.Point(79, 82)
        Me.txtP_Status.Name = "txtP_Status"
        Me.txtP_Status.ReadOnly = True
        Me.txtP_Status.Size = New System.Drawing.Size(150, 21)
        Me.txtP_Status.TabIndex = 57
        Me.txtP_Status.Tag_Validating = ""
        '
        'lblP_Status
        '
        Me.lblP_Status.HelpCaption = Nothing
        Me.lblP_Status.HelpURL = Nothing
        Me.lblP_Status.Location = New System.Drawing.Point(6, 82)
        Me.lblP_Status.Name = "lblP_Status"
        Me.lblP_Status.Size = New System.Drawing.Size(67, 19)
        Me.lblP_Status.Text = "Status"
        '
        'tabPOList
        '
        tabPOList.Controls.Add(Me.lvwPL_Listview)
        tabPOList.Location = New System.Drawing.Point(0, 0)
        tabPOList.Name = "tabPOList"
        tabPOList.Size = New System.Drawing.Size(232, 242)
        tabPOList.Text = "PO List"
        '
        'lvwPL_Listview
        '
        Me.lvwPL_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwPL_Listview.Columns.Add(Me.ColumnLineNo)
        Me.lvwPL_Listview.Columns.Add(Me.ColumnItemNo)
        Me.lvwPL_Listview.Columns.Add(Me.ColumnQtyReq)
        Me.lvwPL_Listview.Columns.Add(Me.ColumnQtyRcv)
        Me.lvwPL_Listview.Columns.Add(Me.ColumnUOM)
        Me.lvwPL_Listview.Columns.Add(Me.ColumnBatch)
        Me.lvwPL_Listview.FullRowSelect = True
        Me.lvwPL_Listview.Location = New System.Drawing.Point(7, 7)
        Me.lvwPL_Listview.Name = "lvwPL_Listview"
        Me.lvwPL_Listview.Size = New System.Drawing.Size(226, 227)
        Me.lvwPL_Listview.TabIndex = 32
        Me.lvwPL_Listview.View = System.Windows.Forms.View.Details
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
        'tabShipment
        '
        tabShipment.Controls.Add(Me.txtS_Supplier)
        tabShipment.Controls.Add(Me.lblS_Supplier)
        tabShipment.Controls.Add(Me.txtS_ContainerNo)
        tabShipment.Controls.Add(Me.lblS_ContainerNo)
        tabShipment.Controls.Add(Me.txtS_VesselNo)
        tabShipment.Controls.Add(Me.lblS_VesselNo)
        tabShipment.Controls.Add(Me.txtS_VehicleNo)
        tabShipment.Controls.Add(Me.lblS_VehicleNo)
        tabShipment.Controls.Add(Me.txtS_Trucker)
        tabShipment.Controls.Add(Me.lblS_Trucker)
        tabShipment.Controls.Add(Me.txtS_Carrier)
        tabShipment.Controls.Add(Me.lblS_Carrier)
        tabShipment.Controls.Add(Me.txtS_ShippingMode)
        tabShipment.Controls.Add(Me.lblSS_ShippingMode)
        tabShipment.Controls.Add(Me.txtS_ETADate)
        tabShipment.Controls.Add(Me.lblS_ETADate)
        tabShipment.Controls.Add(Me.txtS_ShipmentNo)
        tabShipment.Controls.Add(Me.lblS_ShipmentNo)
        tabShipment.Location = New System.Drawing.Point(0, 0)
        tabShipment.Name = "tabShipment"
        tabShipment.Size = New System.Drawing.Size(232, 242)
        tabShipment.Text = "Shipment"
        '
        'txtS_Supplier
        '
        Me.txtS_Supplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_Supplier.EscCodeEnabled = False
        Me.txtS_Supplier.HelpCaption = Nothing
        Me.txtS_Supplier.HelpURL = Nothing
        Me.txtS_Supplier.Location = New System.Drawing.Point(79, 220)
        Me.txtS_Supplier.Name = "txtS_Supplier"
        Me.txtS_Supplier.ReadOnly = True
        Me.txtS_Supplier.Size = New System.Drawing.Size(150, 21)
        Me.txtS_Supplier.TabIndex = 53
        Me.txtS_Supplier.Tag_Validating = ""
        '
        'lblS_Supplier
        '
        Me.lblS_Supplier.HelpCaption = Nothing
        Me.lblS_Supplier.HelpURL = Nothing
        Me.lblS_Supplier.Location = New System.Drawing.Point(6, 220)
        Me.lblS_Supplier.Name = "lblS_Supplier"
        Me.lblS_Supplier.Size = New System.Drawing.Size(75, 19)
        Me.lblS_Supplier.Text = "Supplier"
        '
        'txtS_ContainerNo
        '
        Me.txtS_ContainerNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_ContainerNo.EscCodeEnabled = False
        Me.txtS_ContainerNo.HelpCaption = Nothing
        Me.txtS_ContainerNo.HelpURL = Nothing
        Me.txtS_ContainerNo.Location = New System.Drawing.Point(79, 193)
        Me.txtS_ContainerNo.Name = "txtS_ContainerNo"
        Me.txtS_ContainerNo.ReadOnly = True
        Me.txtS_ContainerNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS_ContainerNo.TabIndex = 50
        Me.txtS_ContainerNo.Tag_Validating = ""
        '
        'lblS_ContainerNo
        '
        Me.lblS_ContainerNo.HelpCaption = Nothing
        Me.lblS_ContainerNo.HelpURL = Nothing
        Me.lblS_ContainerNo.Location = New System.Drawing.Point(6, 193)
        Me.lblS_ContainerNo.Name = "lblS_ContainerNo"
        Me.lblS_ContainerNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS_ContainerNo.Text = "Container #"
        '
        'txtS_VesselNo
        '
        Me.txtS_VesselNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_VesselNo.EscCodeEnabled = False
        Me.txtS_VesselNo.HelpCaption = Nothing
        Me.txtS_VesselNo.HelpURL = Nothing
        Me.txtS_VesselNo.Location = New System.Drawing.Point(79, 166)
        Me.txtS_VesselNo.Name = "txtS_VesselNo"
        Me.txtS_VesselNo.ReadOnly = True
        Me.txtS_VesselNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS_VesselNo.TabIndex = 47
        Me.txtS_VesselNo.Tag_Validating = ""
        '
        'lblS_VesselNo
        '
        Me.lblS_VesselNo.HelpCaption = Nothing
        Me.lblS_VesselNo.HelpURL = Nothing
        Me.lblS_VesselNo.Location = New System.Drawing.Point(6, 166)
        Me.lblS_VesselNo.Name = "lblS_VesselNo"
        Me.lblS_VesselNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS_VesselNo.Text = "Vessel #"
        '
        'txtS_VehicleNo
        '
        Me.txtS_VehicleNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_VehicleNo.EscCodeEnabled = False
        Me.txtS_VehicleNo.HelpCaption = Nothing
        Me.txtS_VehicleNo.HelpURL = Nothing
        Me.txtS_VehicleNo.Location = New System.Drawing.Point(79, 139)
        Me.txtS_VehicleNo.Name = "txtS_VehicleNo"
        Me.txtS_VehicleNo.ReadOnly = True
        Me.txtS_VehicleNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS_VehicleNo.TabIndex = 44
        Me.txtS_VehicleNo.Tag_Validating = ""
        '
        'lblS_VehicleNo
        '
        Me.lblS_VehicleNo.HelpCaption = Nothing
        Me.lblS_VehicleNo.HelpURL = Nothing
        Me.lblS_VehicleNo.Location = New System.Drawing.Point(6, 139)
        Me.lblS_VehicleNo.Name = "lblS_VehicleNo"
        Me.lblS_VehicleNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS_VehicleNo.Text = "Vehicle #"
        '
        'txtS_Trucker
        '
        Me.txtS_Trucker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_Trucker.EscCodeEnabled = False
        Me.txtS_Trucker.HelpCaption = Nothing
        Me.txtS_Trucker.HelpURL = Nothing
        Me.txtS_Trucker.Location = New System.Drawing.Point(79, 112)
        Me.txtS_Trucker.Name = "txtS_Trucker"
        Me.txtS_Trucker.ReadOnly = True
        Me.txtS_Trucker.Size = New System.Drawing.Size(150, 21)
        Me.txtS_Trucker.TabIndex = 41
        Me.txtS_Trucker.Tag_Validating = ""
        '
        'lblS_Trucker
        '
        Me.lblS_Trucker.HelpCaption = Nothing
        Me.lblS_Trucker.HelpURL = Nothing
        Me.lblS_Trucker.Location = New System.Drawing.Point(6, 112)
        Me.lblS_Trucker.Name = "lblS_Trucker"
        Me.lblS_Trucker.Size = New System.Drawing.Size(75, 19)
        Me.lblS_Trucker.Text = "Trucker"
        '
        'txtS_Carrier
        '
        Me.txtS_Carrier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_Carrier.EscCodeEnabled = False
        Me.txtS_Carrier.HelpCaption = Nothing
        Me.txtS_Carrier.HelpURL = Nothing
        Me.txtS_Carrier.Location = New System.Drawing.Point(79, 88)
        Me.txtS_Carrier.Name = "txtS_Carrier"
        Me.txtS_Carrier.ReadOnly = True
        Me.txtS_Carrier.Size = New System.Drawing.Size(150, 21)
        Me.txtS_Carrier.TabIndex = 38
        Me.txtS_Carrier.Tag_Validating = ""
        '
        'lblS_Carrier
        '
        Me.lblS_Carrier.HelpCaption = Nothing
        Me.lblS_Carrier.HelpURL = Nothing
        Me.lblS_Carrier.Location = New System.Drawing.Point(6, 88)
        Me.lblS_Carrier.Name = "lblS_Carrier"
        Me.lblS_Carrier.Size = New System.Drawing.Size(75, 19)
        Me.lblS_Carrier.Text = "Carrier"
        '
        'txtS_ShippingMode
        '
        Me.txtS_ShippingMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_ShippingMode.EscCodeEnabled = False
        Me.txtS_ShippingMode.HelpCaption = Nothing
        Me.txtS_ShippingMode.HelpURL = Nothing
        Me.txtS_ShippingMode.Location = New System.Drawing.Point(79, 61)
        Me.txtS_ShippingMode.Name = "txtS_ShippingMode"
        Me.txtS_ShippingMode.ReadOnly = True
        Me.txtS_ShippingMode.Size = New System.Drawing.Size(150, 21)
        Me.txtS_ShippingMode.TabIndex = 35
        Me.txtS_ShippingMode.Tag_Validating = ""
        '
        'lblSS_ShippingMode
        '
        Me.lblSS_ShippingMode.HelpCaption = Nothing
        Me.lblSS_ShippingMode.HelpURL = Nothing
        Me.lblSS_ShippingMode.Location = New System.Drawing.Point(6, 61)
        Me.lblSS_ShippingMode.Name = "lblSS_ShippingMode"
        Me.lblSS_ShippingMode.Size = New System.Drawing.Size(75, 19)
        Me.lblSS_ShippingMode.Text = "Ship Mode"
        '
        'txtS_ETADate
        '
        Me.txtS_ETADate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_ETADate.DateFormat = ""
        Me.txtS_ETADate.DateValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtS_ETADate.EnforceValidDate = False
        Me.txtS_ETADate.EscCodeEnabled = False
        Me.txtS_ETADate.HelpCaption = Nothing
        Me.txtS_ETADate.HelpURL = Nothing
        Me.txtS_ETADate.Location = New System.Drawing.Point(79, 34)
        Me.txtS_ETADate.Name = "txtS_ETADate"
        Me.txtS_ETADate.ReadOnly = True
        Me.txtS_ETADate.Size = New System.Drawing.Size(150, 21)
        Me.txtS_ETADate.TabIndex = 32
        Me.txtS_ETADate.Tag_Validating = ""
        Me.txtS_ETADate.Text = "01/01/1900 00:00:00"
        '
        'lblS_ETADate
        '
        Me.lblS_ETADate.HelpCaption = Nothing
        Me.lblS_ETADate.HelpURL = Nothing
        Me.lblS_ETADate.Location = New System.Drawing.Point(6, 34)
        Me.lblS_ETADate.Name = "lblS_ETADate"
        Me.lblS_ETADate.Size = New System.Drawing.Size(75, 19)
        Me.lblS_ETADate.Text = "ETA"
        '
        'txtS_ShipmentNo
        '
        Me.txtS_ShipmentNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_ShipmentNo.EscCodeEnabled = False
        Me.txtS_ShipmentNo.HelpCaption = Nothing
        Me.txtS_ShipmentNo.HelpURL = Nothing
        Me.txtS_ShipmentNo.Location = New System.Drawing.Point(79, 7)
        Me.txtS_ShipmentNo.Name = "txtS_ShipmentNo"
        Me.txtS_ShipmentNo.ReadOnly = True
        Me.txtS_ShipmentNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS_ShipmentNo.TabIndex = 29
        Me.txtS_ShipmentNo.Tag_Validating = ""
        '
        'lblS_ShipmentNo
        '
        Me.lblS_ShipmentNo.HelpCaption = Nothing
        Me.lblS_ShipmentNo.HelpURL = Nothing
        Me.lblS_ShipmentNo.Location = New System.Drawing.Point(6, 7)
        Me.lblS_ShipmentNo.Name = "lblS_ShipmentNo"
        Me.lblS_ShipmentNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS_ShipmentNo.Text = "Shipment #"
        '
        'tabShipment2
        '
        tabShipment2.Controls.Add(Me.txtS2_RcCheckinStation)
        tabShipment2.Controls.Add(Me.lblS2_RcCheckinStation)
        tabShipment2.Controls.Add(Me.txtS2_RcWarehouse)
        tabShipment2.Controls.Add(Me.lblS2_RcWarehouse)
        tabShipment2.Controls.Add(Me.txtS2_BOLNo)
        tabShipment2.Controls.Add(Me.lblS2_BOLNo)
        tabShipment2.Controls.Add(Me.txtS2_HAWBNo)
        tabShipment2.Controls.Add(Me.lblS2_HAWBNo)
        tabShipment2.Controls.Add(Me.txtS2_AWBNo)
        tabShipment2.Controls.Add(Me.lblS2_AWBNo)
        tabShipment2.Location = New System.Drawing.Point(0, 0)
        tabShipment2.Name = "tabShipment2"
        tabShipment2.Size = New System.Drawing.Size(232, 242)
        tabShipment2.Text = "Shipment2"
        '
        'txtS2_RcCheckinStation
        '
        Me.txtS2_RcCheckinStation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_RcCheckinStation.EscCodeEnabled = False
        Me.txtS2_RcCheckinStation.HelpCaption = Nothing
        Me.txtS2_RcCheckinStation.HelpURL = Nothing
        Me.txtS2_RcCheckinStation.Location = New System.Drawing.Point(79, 112)
        Me.txtS2_RcCheckinStation.Name = "txtS2_RcCheckinStation"
        Me.txtS2_RcCheckinStation.ReadOnly = True
        Me.txtS2_RcCheckinStation.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_RcCheckinStation.TabIndex = 51
        Me.txtS2_RcCheckinStation.Tag_Validating = ""
        '
        'lblS2_RcCheckinStation
        '
        Me.lblS2_RcCheckinStation.HelpCaption = Nothing
        Me.lblS2_RcCheckinStation.HelpURL = Nothing
        Me.lblS2_RcCheckinStation.Location = New System.Drawing.Point(6, 112)
        Me.lblS2_RcCheckinStation.Name = "lblS2_RcCheckinStation"
        Me.lblS2_RcCheckinStation.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_RcCheckinStation.Text = "Rcv Station"
        '
        'txtS2_RcWarehouse
        '
        Me.txtS2_RcWarehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_RcWarehouse.EscCodeEnabled = False
        Me.txtS2_RcWarehouse.HelpCaption = Nothing
        Me.txtS2_RcWarehouse.HelpURL = Nothing
        Me.txtS2_RcWarehouse.Location = New System.Drawing.Point(79, 88)
        Me.txtS2_RcWarehouse.Name = "txtS2_RcWarehouse"
        Me.txtS2_RcWarehouse.ReadOnly = True
        Me.txtS2_RcWarehouse.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_RcWarehouse.TabIndex = 50
        Me.txtS2_RcWarehouse.Tag_Validating = ""
        '
        'lblS2_RcWarehouse
        '
        Me.lblS2_RcWarehouse.HelpCaption = Nothing
        Me.lblS2_RcWarehouse.HelpURL = Nothing
        Me.lblS2_RcWarehouse.Location = New System.Drawing.Point(6, 88)
        Me.lblS2_RcWarehouse.Name = "lblS2_RcWarehouse"
        Me.lblS2_RcWarehouse.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_RcWarehouse.Text = "Rcv Whse"
        '
        'txtS2_BOLNo
        '
        Me.txtS2_BOLNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_BOLNo.EscCodeEnabled = False
        Me.txtS2_BOLNo.HelpCaption = Nothing
        Me.txtS2_BOLNo.HelpURL = Nothing
        Me.txtS2_BOLNo.Location = New System.Drawing.Point(79, 61)
        Me.txtS2_BOLNo.Name = "txtS2_BOLNo"
        Me.txtS2_BOLNo.ReadOnly = True
        Me.txtS2_BOLNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_BOLNo.TabIndex = 49
        Me.txtS2_BOLNo.Tag_Validating = ""
        '
        'lblS2_BOLNo
        '
        Me.lblS2_BOLNo.HelpCaption = Nothing
        Me.lblS2_BOLNo.HelpURL = Nothing
        Me.lblS2_BOLNo.Location = New System.Drawing.Point(6, 61)
        Me.lblS2_BOLNo.Name = "lblS2_BOLNo"
        Me.lblS2_BOLNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_BOLNo.Text = "BOL #"
        '
        'txtS2_HAWBNo
        '
        Me.txtS2_HAWBNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_HAWBNo.EscCodeEnabled = False
        Me.txtS2_HAWBNo.HelpCaption = Nothing
        Me.txtS2_HAWBNo.HelpURL = Nothing
        Me.txtS2_HAWBNo.Location = New System.Drawing.Point(79, 34)
        Me.txtS2_HAWBNo.Name = "txtS2_HAWBNo"
        Me.txtS2_HAWBNo.ReadOnly = True
        Me.txtS2_HAWBNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_HAWBNo.TabIndex = 48
        Me.txtS2_HAWBNo.Tag_Validating = ""
        '
        'lblS2_HAWBNo
        '
        Me.lblS2_HAWBNo.HelpCaption = Nothing
        Me.lblS2_HAWBNo.HelpURL = Nothing
        Me.lblS2_HAWBNo.Location = New System.Drawing.Point(6, 34)
        Me.lblS2_HAWBNo.Name = "lblS2_HAWBNo"
        Me.lblS2_HAWBNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_HAWBNo.Text = "HAWB #"
        '
        'txtS2_AWBNo
        '
        Me.txtS2_AWBNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_AWBNo.EscCodeEnabled = False
        Me.txtS2_AWBNo.HelpCaption = Nothing
        Me.txtS2_AWBNo.HelpURL = Nothing
        Me.txtS2_AWBNo.Location = New System.Drawing.Point(79, 7)
        Me.txtS2_AWBNo.Name = "txtS2_AWBNo"
        Me.txtS2_AWBNo.ReadOnly = True
        Me.txtS2_AWBNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_AWBNo.TabIndex = 47
        Me.txtS2_AWBNo.Tag_Validating = ""
        '
        'lblS2_AWBNo
        '
        Me.lblS2_AWBNo.HelpCaption = Nothing
        Me.lblS2_AWBNo.HelpURL = Nothing
        Me.lblS2_AWBNo.Location = New System.Drawing.Point(6, 7)
        Me.lblS2_AWBNo.Name = "lblS2_AWBNo"
        Me.lblS2_AWBNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_AWBNo.Text = "AWB #"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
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
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabTrx)
        Me.TabControl1.Controls.Add(Me.tabDetails)
        Me.TabControl1.Controls.Add(Me.tabHeader)
        Me.TabControl1.Controls.Add(Me.tabAttribute1)
        Me.TabControl1.Controls.Add(Me.tabAttribute2)
        Me.TabControl1.Controls.Add(Me.tabAttribute3)
        Me.TabControl1.Controls.Add(tabShipment)
        Me.TabControl1.Controls.Add(tabShipment2)
        Me.TabControl1.Controls.Add(tabPOHeader)
        Me.TabControl1.Controls.Add(tabPOList)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tabTrx
        '
        Me.tabTrx.Controls.Add(Me.chkT_BondedStatus)
        Me.tabTrx.Controls.Add(Me.btnT_DupNewPallet)
        Me.tabTrx.Controls.Add(Me.btnT_Checkin)
        Me.tabTrx.Controls.Add(Me.btnT_PalletNo)
        Me.tabTrx.Controls.Add(Me.PanelT_Checkin)
        Me.tabTrx.Controls.Add(Me.PanelB)
        Me.tabTrx.Controls.Add(Me.PanelA)
        Me.tabTrx.Controls.Add(Me.txtT_Location)
        Me.tabTrx.Controls.Add(Me.CsLabel9)
        Me.tabTrx.Controls.Add(Me.btnT_Client)
        Me.tabTrx.Controls.Add(Me.txtT_Client)
        Me.tabTrx.Controls.Add(Me.txtT_PalletNo)
        Me.tabTrx.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx.Name = "tabTrx"
        Me.tabTrx.Size = New System.Drawing.Size(240, 245)
        Me.tabTrx.Text = "Trx"
        '
        'chkT_BondedStatus
        '
        Me.chkT_BondedStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkT_BondedStatus.AutoCheck = False
        Me.chkT_BondedStatus.BackColor = System.Drawing.Color.Red
        Me.chkT_BondedStatus.Enabled = False
        Me.chkT_BondedStatus.Location = New System.Drawing.Point(161, 182)
        Me.chkT_BondedStatus.Name = "chkT_BondedStatus"
        Me.chkT_BondedStatus.Size = New System.Drawing.Size(71, 20)
        Me.chkT_BondedStatus.TabIndex = 93
        Me.chkT_BondedStatus.Text = "Bonded"
        Me.chkT_BondedStatus.Visible = False
        '
        'btnT_DupNewPallet
        '
        Me.btnT_DupNewPallet.BackColor = System.Drawing.Color.Red
        Me.btnT_DupNewPallet.Enabled = False
        Me.btnT_DupNewPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_DupNewPallet.HelpCaption = Nothing
        Me.btnT_DupNewPallet.HelpURL = Nothing
        Me.btnT_DupNewPallet.Location = New System.Drawing.Point(8, 182)
        Me.btnT_DupNewPallet.Name = "btnT_DupNewPallet"
        Me.btnT_DupNewPallet.Size = New System.Drawing.Size(38, 20)
        Me.btnT_DupNewPallet.TabIndex = 88
        Me.btnT_DupNewPallet.Text = "Dup New Pallet "
        Me.btnT_DupNewPallet.Visible = False
        '
        'btnT_Checkin
        '
        Me.btnT_Checkin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Checkin.Location = New System.Drawing.Point(64, 182)
        Me.btnT_Checkin.Name = "btnT_Checkin"
        Me.btnT_Checkin.Size = New System.Drawing.Size(97, 20)
        Me.btnT_Checkin.TabIndex = 87
        Me.btnT_Checkin.Text = "Check In"
        '
        'btnT_PalletNo
        '
        Me.btnT_PalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_PalletNo.HelpCaption = Nothing
        Me.btnT_PalletNo.HelpURL = Nothing
        Me.btnT_PalletNo.Location = New System.Drawing.Point(6, 27)
        Me.btnT_PalletNo.Name = "btnT_PalletNo"
        Me.btnT_PalletNo.Size = New System.Drawing.Size(53, 20)
        Me.btnT_PalletNo.TabIndex = 73
        Me.btnT_PalletNo.Text = "Pallet "
        '
        'PanelT_Checkin
        '
        Me.PanelT_Checkin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelT_Checkin.Controls.Add(Me.CsLabel36)
        Me.PanelT_Checkin.Controls.Add(Me.txtT_LvwdSeqNo)
        Me.PanelT_Checkin.Controls.Add(Me.btnT_ConfirmQty)
        Me.PanelT_Checkin.Controls.Add(Me.CsLabel20)
        Me.PanelT_Checkin.Controls.Add(Me.txtT_ItemDescription)
        Me.PanelT_Checkin.Controls.Add(Me.txtT_ItemNo)
        Me.PanelT_Checkin.Controls.Add(Me.CsLabel39)
        Me.PanelT_Checkin.Controls.Add(Me.CsLabel37)
        Me.PanelT_Checkin.Controls.Add(Me.txtT_Grade)
        Me.PanelT_Checkin.Controls.Add(Me.txtT_QtyRD)
        Me.PanelT_Checkin.Controls.Add(Me.Label11)
        Me.PanelT_Checkin.Controls.Add(Me.txtT_Qty)
        Me.PanelT_Checkin.Controls.Add(Me.lblT_UOM)
        Me.PanelT_Checkin.Location = New System.Drawing.Point(7, 50)
        Me.PanelT_Checkin.Name = "PanelT_Checkin"
        Me.PanelT_Checkin.Size = New System.Drawing.Size(225, 125)
        '
        'CsLabel36
        '
        Me.CsLabel36.HelpCaption = Nothing
        Me.CsLabel36.HelpURL = Nothing
        Me.CsLabel36.Location = New System.Drawing.Point(130, 51)
        Me.CsLabel36.Name = "CsLabel36"
        Me.CsLabel36.Size = New System.Drawing.Size(20, 19)
        Me.CsLabel36.Text = "#"
        Me.CsLabel36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtT_LvwdSeqNo
        '
        Me.txtT_LvwdSeqNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_LvwdSeqNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_LvwdSeqNo.EscCodeEnabled = False
        Me.txtT_LvwdSeqNo.HelpCaption = Nothing
        Me.txtT_LvwdSeqNo.HelpURL = Nothing
        Me.txtT_LvwdSeqNo.Location = New System.Drawing.Point(156, 52)
        Me.txtT_LvwdSeqNo.Name = "txtT_LvwdSeqNo"
        Me.txtT_LvwdSeqNo.ReadOnly = True
        Me.txtT_LvwdSeqNo.Size = New System.Drawing.Size(65, 21)
        Me.txtT_LvwdSeqNo.TabIndex = 99
        Me.txtT_LvwdSeqNo.Tag_Validating = ""
        '
        'btnT_ConfirmQty
        '
        Me.btnT_ConfirmQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_ConfirmQty.Location = New System.Drawing.Point(134, 100)
        Me.btnT_ConfirmQty.Name = "btnT_ConfirmQty"
        Me.btnT_ConfirmQty.Size = New System.Drawing.Size(82, 20)
        Me.btnT_ConfirmQty.TabIndex = 92
        Me.btnT_ConfirmQty.Text = "Confirm Qty"
        '
        'CsLabel20
        '
        Me.CsLabel20.HelpCaption = Nothing
        Me.CsLabel20.HelpURL = Nothing
        Me.CsLabel20.Location = New System.Drawing.Point(5, 3)
        Me.CsLabel20.Name = "CsLabel20"
        Me.CsLabel20.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel20.Text = "Item"
        '
        'txtT_ItemDescription
        '
        Me.txtT_ItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_ItemDescription.EscCodeEnabled = False
        Me.txtT_ItemDescription.HelpCaption = Nothing
        Me.txtT_ItemDescription.HelpURL = Nothing
        Me.txtT_ItemDescription.Location = New System.Drawing.Point(1, 27)
        Me.txtT_ItemDescription.Name = "txtT_ItemDescription"
        Me.txtT_ItemDescription.ReadOnly = True
        Me.txtT_ItemDescription.Size = New System.Drawing.Size(221, 21)
        Me.txtT_ItemDescription.TabIndex = 81
        Me.txtT_ItemDescription.Tag_Validating = Nothing
        Me.txtT_ItemDescription.WordWrap = False
        '
        'txtT_ItemNo
        '
        Me.txtT_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_ItemNo.EscCodeEnabled = False
        Me.txtT_ItemNo.HelpCaption = Nothing
        Me.txtT_ItemNo.HelpURL = Nothing
        Me.txtT_ItemNo.Location = New System.Drawing.Point(57, 3)
        Me.txtT_ItemNo.Name = "txtT_ItemNo"
        Me.txtT_ItemNo.ReadOnly = True
        Me.txtT_ItemNo.Size = New System.Drawing.Size(164, 21)
        Me.txtT_ItemNo.TabIndex = 80
        Me.txtT_ItemNo.Tag_Validating = ""
        '
        'CsLabel39
        '
        Me.CsLabel39.HelpCaption = Nothing
        Me.CsLabel39.HelpURL = Nothing
        Me.CsLabel39.Location = New System.Drawing.Point(5, 52)
        Me.CsLabel39.Name = "CsLabel39"
        Me.CsLabel39.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel39.Text = "Grade"
        '
        'CsLabel37
        '
        Me.CsLabel37.HelpCaption = Nothing
        Me.CsLabel37.HelpURL = Nothing
        Me.CsLabel37.Location = New System.Drawing.Point(5, 76)
        Me.CsLabel37.Name = "CsLabel37"
        Me.CsLabel37.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel37.Text = "Qty"
        '
        'txtT_Grade
        '
        Me.txtT_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Grade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_Grade.EscCodeEnabled = False
        Me.txtT_Grade.HelpCaption = Nothing
        Me.txtT_Grade.HelpURL = Nothing
        Me.txtT_Grade.Location = New System.Drawing.Point(57, 52)
        Me.txtT_Grade.Name = "txtT_Grade"
        Me.txtT_Grade.ReadOnly = True
        Me.txtT_Grade.Size = New System.Drawing.Size(71, 21)
        Me.txtT_Grade.TabIndex = 69
        Me.txtT_Grade.Tag_Validating = ""
        '
        'txtT_QtyRD
        '
        Me.txtT_QtyRD.AllowNegative = False
        Me.txtT_QtyRD.AllowSpace = False
        Me.txtT_QtyRD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_QtyRD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_QtyRD.ClearIfInvalid = True
        Me.txtT_QtyRD.EscCodeEnabled = False
        Me.txtT_QtyRD.HelpCaption = Nothing
        Me.txtT_QtyRD.HelpURL = Nothing
        Me.txtT_QtyRD.Location = New System.Drawing.Point(57, 76)
        Me.txtT_QtyRD.Name = "txtT_QtyRD"
        Me.txtT_QtyRD.ReadOnly = True
        Me.txtT_QtyRD.ShowInvalidNumbersInRed = True
        Me.txtT_QtyRD.ShowInvalidNumericErrorMessage = True
        Me.txtT_QtyRD.ShowNegativeNumbersInRead = True
        Me.txtT_QtyRD.Size = New System.Drawing.Size(71, 21)
        Me.txtT_QtyRD.TabIndex = 70
        Me.txtT_QtyRD.Tag_Validating = ""
        '
        'Label11
        '
        Me.Label11.HelpCaption = Nothing
        Me.Label11.HelpURL = Nothing
        Me.Label11.Location = New System.Drawing.Point(5, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 19)
        Me.Label11.Text = "Qty cfm"
        '
        'txtT_Qty
        '
        Me.txtT_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Qty.EscCodeEnabled = False
        Me.txtT_Qty.HelpCaption = Nothing
        Me.txtT_Qty.HelpURL = Nothing
        Me.txtT_Qty.Location = New System.Drawing.Point(57, 100)
        Me.txtT_Qty.Name = "txtT_Qty"
        Me.txtT_Qty.Size = New System.Drawing.Size(71, 21)
        Me.txtT_Qty.TabIndex = 0
        Me.txtT_Qty.Tag_Validating = ""
        '
        'lblT_UOM
        '
        Me.lblT_UOM.HelpCaption = Nothing
        Me.lblT_UOM.HelpURL = Nothing
        Me.lblT_UOM.Location = New System.Drawing.Point(151, 76)
        Me.lblT_UOM.Name = "lblT_UOM"
        Me.lblT_UOM.Size = New System.Drawing.Size(71, 19)
        Me.lblT_UOM.Text = "uom"
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnT_Get)
        Me.PanelB.Location = New System.Drawing.Point(181, 215)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(52, 28)
        '
        'btnT_Get
        '
        Me.btnT_Get.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Get.HelpCaption = Nothing
        Me.btnT_Get.HelpURL = Nothing
        Me.btnT_Get.Location = New System.Drawing.Point(3, 0)
        Me.btnT_Get.Name = "btnT_Get"
        Me.btnT_Get.Size = New System.Drawing.Size(40, 21)
        Me.btnT_Get.TabIndex = 40
        Me.btnT_Get.Text = "Get"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnT_Clear)
        Me.PanelA.Location = New System.Drawing.Point(6, 214)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(52, 28)
        '
        'btnT_Clear
        '
        Me.btnT_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Clear.HelpCaption = Nothing
        Me.btnT_Clear.HelpURL = Nothing
        Me.btnT_Clear.Location = New System.Drawing.Point(0, 0)
        Me.btnT_Clear.Name = "btnT_Clear"
        Me.btnT_Clear.Size = New System.Drawing.Size(40, 21)
        Me.btnT_Clear.TabIndex = 49
        Me.btnT_Clear.Text = "Clear"
        '
        'txtT_Location
        '
        Me.txtT_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Location.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtT_Location.EscCodeEnabled = False
        Me.txtT_Location.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtT_Location.HelpCaption = Nothing
        Me.txtT_Location.HelpURL = Nothing
        Me.txtT_Location.Location = New System.Drawing.Point(64, 221)
        Me.txtT_Location.Name = "txtT_Location"
        Me.txtT_Location.Size = New System.Drawing.Size(97, 21)
        Me.txtT_Location.TabIndex = 70
        Me.txtT_Location.Tag_Validating = ""
        Me.txtT_Location.Text = "AA-01-001-01"
        '
        'CsLabel9
        '
        Me.CsLabel9.HelpCaption = Nothing
        Me.CsLabel9.HelpURL = Nothing
        Me.CsLabel9.Location = New System.Drawing.Point(64, 205)
        Me.CsLabel9.Name = "CsLabel9"
        Me.CsLabel9.Size = New System.Drawing.Size(126, 22)
        Me.CsLabel9.Text = "Proposed Location"
        '
        'btnT_Client
        '
        Me.btnT_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnT_Client.HelpCaption = Nothing
        Me.btnT_Client.HelpURL = Nothing
        Me.btnT_Client.Location = New System.Drawing.Point(7, 3)
        Me.btnT_Client.Name = "btnT_Client"
        Me.btnT_Client.Size = New System.Drawing.Size(53, 20)
        Me.btnT_Client.TabIndex = 32
        Me.btnT_Client.Text = "Client"
        '
        'txtT_Client
        '
        Me.txtT_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtT_Client.EscCodeEnabled = False
        Me.txtT_Client.HelpCaption = Nothing
        Me.txtT_Client.HelpURL = Nothing
        Me.txtT_Client.Location = New System.Drawing.Point(64, 3)
        Me.txtT_Client.Name = "txtT_Client"
        Me.txtT_Client.Size = New System.Drawing.Size(168, 21)
        Me.txtT_Client.TabIndex = 0
        Me.txtT_Client.Tag_Validating = ""
        '
        'txtT_PalletNo
        '
        Me.txtT_PalletNo.EscCodeEnabled = False
        Me.txtT_PalletNo.HelpCaption = Nothing
        Me.txtT_PalletNo.HelpURL = Nothing
        Me.txtT_PalletNo.Location = New System.Drawing.Point(64, 27)
        Me.txtT_PalletNo.Name = "txtT_PalletNo"
        Me.txtT_PalletNo.Size = New System.Drawing.Size(168, 21)
        Me.txtT_PalletNo.TabIndex = 1
        Me.txtT_PalletNo.Tag_Validating = ""
        Me.txtT_PalletNo.Text = "CTN456789012345678"
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.btnD_Select)
        Me.tabDetails.Controls.Add(Me.txtD_ItemDescription)
        Me.tabDetails.Controls.Add(Me.Label24)
        Me.tabDetails.Controls.Add(Me.txtD_Grade)
        Me.tabDetails.Controls.Add(Me.lblD_UOM)
        Me.tabDetails.Controls.Add(Me.Label20)
        Me.tabDetails.Controls.Add(Me.txtD_QtyActual)
        Me.tabDetails.Controls.Add(Me.Label22)
        Me.tabDetails.Controls.Add(Me.Label23)
        Me.tabDetails.Controls.Add(Me.txtD_Qty)
        Me.tabDetails.Controls.Add(Me.txtD_ItemNo)
        Me.tabDetails.Controls.Add(Me.lvwD_Listview)
        Me.tabDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Size = New System.Drawing.Size(240, 245)
        Me.tabDetails.Text = "Plt Items"
        '
        'btnD_Select
        '
        Me.btnD_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Select.Enabled = False
        Me.btnD_Select.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Select.HelpCaption = Nothing
        Me.btnD_Select.HelpURL = Nothing
        Me.btnD_Select.Location = New System.Drawing.Point(182, 221)
        Me.btnD_Select.Name = "btnD_Select"
        Me.btnD_Select.Size = New System.Drawing.Size(52, 20)
        Me.btnD_Select.TabIndex = 89
        Me.btnD_Select.Text = "Select"
        Me.btnD_Select.Visible = False
        '
        'txtD_ItemDescription
        '
        Me.txtD_ItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_ItemDescription.EscCodeEnabled = False
        Me.txtD_ItemDescription.HelpCaption = Nothing
        Me.txtD_ItemDescription.HelpURL = Nothing
        Me.txtD_ItemDescription.Location = New System.Drawing.Point(7, 152)
        Me.txtD_ItemDescription.Name = "txtD_ItemDescription"
        Me.txtD_ItemDescription.ReadOnly = True
        Me.txtD_ItemDescription.Size = New System.Drawing.Size(227, 21)
        Me.txtD_ItemDescription.TabIndex = 82
        Me.txtD_ItemDescription.Tag_Validating = ""
        Me.txtD_ItemDescription.WordWrap = False
        '
        'Label24
        '
        Me.Label24.HelpCaption = Nothing
        Me.Label24.HelpURL = Nothing
        Me.Label24.Location = New System.Drawing.Point(5, 221)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 21)
        Me.Label24.Text = "Grade"
        '
        'txtD_Grade
        '
        Me.txtD_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_Grade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_Grade.EscCodeEnabled = False
        Me.txtD_Grade.HelpCaption = Nothing
        Me.txtD_Grade.HelpURL = Nothing
        Me.txtD_Grade.Location = New System.Drawing.Point(74, 221)
        Me.txtD_Grade.Name = "txtD_Grade"
        Me.txtD_Grade.ReadOnly = True
        Me.txtD_Grade.Size = New System.Drawing.Size(97, 21)
        Me.txtD_Grade.TabIndex = 81
        Me.txtD_Grade.Tag_Validating = ""
        '
        'lblD_UOM
        '
        Me.lblD_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblD_UOM.HelpCaption = Nothing
        Me.lblD_UOM.HelpURL = Nothing
        Me.lblD_UOM.Location = New System.Drawing.Point(177, 176)
        Me.lblD_UOM.Name = "lblD_UOM"
        Me.lblD_UOM.Size = New System.Drawing.Size(53, 21)
        Me.lblD_UOM.Text = "uom"
        '
        'Label20
        '
        Me.Label20.HelpCaption = Nothing
        Me.Label20.HelpURL = Nothing
        Me.Label20.Location = New System.Drawing.Point(5, 199)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 21)
        Me.Label20.Text = "Qty Actual"
        '
        'txtD_QtyActual
        '
        Me.txtD_QtyActual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyActual.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyActual.EscCodeEnabled = False
        Me.txtD_QtyActual.HelpCaption = Nothing
        Me.txtD_QtyActual.HelpURL = Nothing
        Me.txtD_QtyActual.Location = New System.Drawing.Point(74, 199)
        Me.txtD_QtyActual.Name = "txtD_QtyActual"
        Me.txtD_QtyActual.ReadOnly = True
        Me.txtD_QtyActual.Size = New System.Drawing.Size(97, 21)
        Me.txtD_QtyActual.TabIndex = 80
        Me.txtD_QtyActual.Tag_Validating = ""
        '
        'Label22
        '
        Me.Label22.HelpCaption = Nothing
        Me.Label22.HelpURL = Nothing
        Me.Label22.Location = New System.Drawing.Point(5, 176)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 21)
        Me.Label22.Text = "Qty"
        '
        'Label23
        '
        Me.Label23.HelpCaption = Nothing
        Me.Label23.HelpURL = Nothing
        Me.Label23.Location = New System.Drawing.Point(5, 130)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 21)
        Me.Label23.Text = "Item"
        '
        'txtD_Qty
        '
        Me.txtD_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_Qty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_Qty.EscCodeEnabled = False
        Me.txtD_Qty.HelpCaption = Nothing
        Me.txtD_Qty.HelpURL = Nothing
        Me.txtD_Qty.Location = New System.Drawing.Point(74, 176)
        Me.txtD_Qty.Name = "txtD_Qty"
        Me.txtD_Qty.ReadOnly = True
        Me.txtD_Qty.Size = New System.Drawing.Size(97, 21)
        Me.txtD_Qty.TabIndex = 79
        Me.txtD_Qty.Tag_Validating = ""
        '
        'txtD_ItemNo
        '
        Me.txtD_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_ItemNo.EscCodeEnabled = False
        Me.txtD_ItemNo.HelpCaption = Nothing
        Me.txtD_ItemNo.HelpURL = Nothing
        Me.txtD_ItemNo.Location = New System.Drawing.Point(74, 130)
        Me.txtD_ItemNo.Name = "txtD_ItemNo"
        Me.txtD_ItemNo.ReadOnly = True
        Me.txtD_ItemNo.Size = New System.Drawing.Size(160, 21)
        Me.txtD_ItemNo.TabIndex = 78
        Me.txtD_ItemNo.Tag_Validating = Nothing
        '
        'lvwD_Listview
        '
        Me.lvwD_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader1)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader2)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader3)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader4)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader5)
        Me.lvwD_Listview.Columns.Add(Me.ColumnHeader6)
        Me.lvwD_Listview.FullRowSelect = True
        Me.lvwD_Listview.MultiSelect = False
        Me.lvwD_Listview.Location = New System.Drawing.Point(7, 7)
        Me.lvwD_Listview.Name = "lvwD_Listview"
        Me.lvwD_Listview.Size = New System.Drawing.Size(230, 122)
        Me.lvwD_Listview.TabIndex = 43
        Me.lvwD_Listview.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "#"
        Me.ColumnHeader1.Width = 20
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Item No"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Req"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 50
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Rcvd"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 50
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "UOM"
        Me.ColumnHeader5.Width = 40
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Batch #"
        Me.ColumnHeader6.Width = 60
        '
        'tabHeader
        '
        Me.tabHeader.AutoScroll = True
        Me.tabHeader.Controls.Add(Me.txtH_POLineNo)
        Me.tabHeader.Controls.Add(Me.txtH_ReceiptType)
        Me.tabHeader.Controls.Add(Me.CsLabel35)
        Me.tabHeader.Controls.Add(Me.CsLabel34)
        Me.tabHeader.Controls.Add(Me.CsLabel22)
        Me.tabHeader.Controls.Add(Me.txtH_Remark)
        Me.tabHeader.Controls.Add(Me.btnH_SaveReceipt)
        Me.tabHeader.Controls.Add(Me.Label9)
        Me.tabHeader.Controls.Add(Me.dtpH_ExpReceiptDate)
        Me.tabHeader.Controls.Add(Me.txtH_PONo)
        Me.tabHeader.Controls.Add(Me.txtH_DocRefNo)
        Me.tabHeader.Controls.Add(Me.Label7)
        Me.tabHeader.Controls.Add(Me.txtH_Supplier)
        Me.tabHeader.Controls.Add(Me.Label6)
        Me.tabHeader.Controls.Add(Me.txtH_Status)
        Me.tabHeader.Controls.Add(Me.Label5)
        Me.tabHeader.Controls.Add(Me.txtH_ReceiptNo)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(240, 245)
        Me.tabHeader.Text = "Rcpt Hdr"
        '
        'txtH_POLineNo
        '
        Me.txtH_POLineNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_POLineNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_POLineNo.EscCodeEnabled = False
        Me.txtH_POLineNo.HelpCaption = Nothing
        Me.txtH_POLineNo.HelpURL = Nothing
        Me.txtH_POLineNo.Location = New System.Drawing.Point(199, 52)
        Me.txtH_POLineNo.Name = "txtH_POLineNo"
        Me.txtH_POLineNo.ReadOnly = True
        Me.txtH_POLineNo.Size = New System.Drawing.Size(8, 21)
        Me.txtH_POLineNo.TabIndex = 99
        Me.txtH_POLineNo.Tag_Validating = ""
        '
        'txtH_ReceiptType
        '
        Me.txtH_ReceiptType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_ReceiptType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_ReceiptType.EscCodeEnabled = False
        Me.txtH_ReceiptType.HelpCaption = Nothing
        Me.txtH_ReceiptType.HelpURL = Nothing
        Me.txtH_ReceiptType.Location = New System.Drawing.Point(80, 120)
        Me.txtH_ReceiptType.Name = "txtH_ReceiptType"
        Me.txtH_ReceiptType.ReadOnly = True
        Me.txtH_ReceiptType.Size = New System.Drawing.Size(88, 21)
        Me.txtH_ReceiptType.TabIndex = 90
        Me.txtH_ReceiptType.Tag_Validating = ""
        '
        'CsLabel35
        '
        Me.CsLabel35.HelpCaption = Nothing
        Me.CsLabel35.HelpURL = Nothing
        Me.CsLabel35.Location = New System.Drawing.Point(3, 52)
        Me.CsLabel35.Name = "CsLabel35"
        Me.CsLabel35.Size = New System.Drawing.Size(62, 19)
        Me.CsLabel35.Text = "PO #"
        '
        'CsLabel34
        '
        Me.CsLabel34.HelpCaption = Nothing
        Me.CsLabel34.HelpURL = Nothing
        Me.CsLabel34.Location = New System.Drawing.Point(3, 29)
        Me.CsLabel34.Name = "CsLabel34"
        Me.CsLabel34.Size = New System.Drawing.Size(62, 19)
        Me.CsLabel34.Text = "Doc Ref #"
        '
        'CsLabel22
        '
        Me.CsLabel22.HelpCaption = Nothing
        Me.CsLabel22.HelpURL = Nothing
        Me.CsLabel22.Location = New System.Drawing.Point(3, 7)
        Me.CsLabel22.Name = "CsLabel22"
        Me.CsLabel22.Size = New System.Drawing.Size(62, 19)
        Me.CsLabel22.Text = "Receipt #"
        '
        'txtH_Remark
        '
        Me.txtH_Remark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Remark.EscCodeEnabled = False
        Me.txtH_Remark.HelpCaption = Nothing
        Me.txtH_Remark.HelpURL = Nothing
        Me.txtH_Remark.Location = New System.Drawing.Point(3, 171)
        Me.txtH_Remark.Multiline = True
        Me.txtH_Remark.Name = "txtH_Remark"
        Me.txtH_Remark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtH_Remark.Size = New System.Drawing.Size(165, 65)
        Me.txtH_Remark.TabIndex = 7
        Me.txtH_Remark.Tag_Validating = ""
        '
        'btnH_SaveReceipt
        '
        Me.btnH_SaveReceipt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_SaveReceipt.BackColor = System.Drawing.Color.Red
        Me.btnH_SaveReceipt.Enabled = False
        Me.btnH_SaveReceipt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_SaveReceipt.ForeColor = System.Drawing.Color.Red
        Me.btnH_SaveReceipt.HelpCaption = Nothing
        Me.btnH_SaveReceipt.HelpURL = Nothing
        Me.btnH_SaveReceipt.Location = New System.Drawing.Point(25, 222)
        Me.btnH_SaveReceipt.Name = "btnH_SaveReceipt"
        Me.btnH_SaveReceipt.Size = New System.Drawing.Size(40, 21)
        Me.btnH_SaveReceipt.TabIndex = 70
        Me.btnH_SaveReceipt.Text = "Save"
        Me.btnH_SaveReceipt.Visible = False
        '
        'Label9
        '
        Me.Label9.HelpCaption = Nothing
        Me.Label9.HelpURL = Nothing
        Me.Label9.Location = New System.Drawing.Point(3, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 19)
        Me.Label9.Text = "Rcpt Type"
        '
        'dtpH_ExpReceiptDate
        '
        Me.dtpH_ExpReceiptDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpH_ExpReceiptDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpH_ExpReceiptDate.Location = New System.Drawing.Point(80, 143)
        Me.dtpH_ExpReceiptDate.Name = "dtpH_ExpReceiptDate"
        Me.dtpH_ExpReceiptDate.Size = New System.Drawing.Size(88, 22)
        Me.dtpH_ExpReceiptDate.TabIndex = 6
        '
        'txtH_PONo
        '
        Me.txtH_PONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_PONo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_PONo.EscCodeEnabled = False
        Me.txtH_PONo.HelpCaption = Nothing
        Me.txtH_PONo.HelpURL = Nothing
        Me.txtH_PONo.Location = New System.Drawing.Point(80, 52)
        Me.txtH_PONo.Name = "txtH_PONo"
        Me.txtH_PONo.ReadOnly = True
        Me.txtH_PONo.Size = New System.Drawing.Size(57, 21)
        Me.txtH_PONo.TabIndex = 3
        Me.txtH_PONo.Tag_Validating = ""
        '
        'txtH_DocRefNo
        '
        Me.txtH_DocRefNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_DocRefNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_DocRefNo.EscCodeEnabled = False
        Me.txtH_DocRefNo.HelpCaption = Nothing
        Me.txtH_DocRefNo.HelpURL = Nothing
        Me.txtH_DocRefNo.Location = New System.Drawing.Point(80, 29)
        Me.txtH_DocRefNo.Name = "txtH_DocRefNo"
        Me.txtH_DocRefNo.ReadOnly = True
        Me.txtH_DocRefNo.Size = New System.Drawing.Size(88, 21)
        Me.txtH_DocRefNo.TabIndex = 2
        Me.txtH_DocRefNo.Tag_Validating = ""
        '
        'Label7
        '
        Me.Label7.HelpCaption = Nothing
        Me.Label7.HelpURL = Nothing
        Me.Label7.Location = New System.Drawing.Point(3, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 19)
        Me.Label7.Text = "Rcpt Date"
        '
        'txtH_Supplier
        '
        Me.txtH_Supplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Supplier.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Supplier.EscCodeEnabled = False
        Me.txtH_Supplier.HelpCaption = Nothing
        Me.txtH_Supplier.HelpURL = Nothing
        Me.txtH_Supplier.Location = New System.Drawing.Point(80, 97)
        Me.txtH_Supplier.Name = "txtH_Supplier"
        Me.txtH_Supplier.ReadOnly = True
        Me.txtH_Supplier.Size = New System.Drawing.Size(88, 21)
        Me.txtH_Supplier.TabIndex = 4
        Me.txtH_Supplier.Tag_Validating = ""
        '
        'Label6
        '
        Me.Label6.HelpCaption = Nothing
        Me.Label6.HelpURL = Nothing
        Me.Label6.Location = New System.Drawing.Point(3, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 19)
        Me.Label6.Text = "Supplier"
        '
        'txtH_Status
        '
        Me.txtH_Status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Status.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Status.EscCodeEnabled = False
        Me.txtH_Status.HelpCaption = Nothing
        Me.txtH_Status.HelpURL = Nothing
        Me.txtH_Status.Location = New System.Drawing.Point(80, 75)
        Me.txtH_Status.Name = "txtH_Status"
        Me.txtH_Status.Size = New System.Drawing.Size(88, 21)
        Me.txtH_Status.TabIndex = 24
        Me.txtH_Status.Tag_Validating = ""
        '
        'Label5
        '
        Me.Label5.HelpCaption = Nothing
        Me.Label5.HelpURL = Nothing
        Me.Label5.Location = New System.Drawing.Point(3, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 19)
        Me.Label5.Text = "Status"
        '
        'txtH_ReceiptNo
        '
        Me.txtH_ReceiptNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_ReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_ReceiptNo.EscCodeEnabled = False
        Me.txtH_ReceiptNo.HelpCaption = Nothing
        Me.txtH_ReceiptNo.HelpURL = Nothing
        Me.txtH_ReceiptNo.Location = New System.Drawing.Point(80, 7)
        Me.txtH_ReceiptNo.Name = "txtH_ReceiptNo"
        Me.txtH_ReceiptNo.ReadOnly = True
        Me.txtH_ReceiptNo.Size = New System.Drawing.Size(88, 21)
        Me.txtH_ReceiptNo.TabIndex = 1
        Me.txtH_ReceiptNo.Tag_Validating = ""
        '
        'tabAttribute1
        '
        Me.tabAttribute1.Controls.Add(Me.btnA1_Trx)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Details)
        Me.tabAttribute1.Controls.Add(Me.btnA1_CustomLotNo)
        Me.tabAttribute1.Controls.Add(Me.txtA1_CustomLotNo)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Header)
        Me.tabAttribute1.Controls.Add(Me.CsLabel7)
        Me.tabAttribute1.Controls.Add(Me.txtA1_CountryOrigin)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Back)
        Me.tabAttribute1.Controls.Add(Me.CsLabel6)
        Me.tabAttribute1.Controls.Add(Me.txtA1_ItemSize)
        Me.tabAttribute1.Controls.Add(Me.CsLabel5)
        Me.tabAttribute1.Controls.Add(Me.txtA1_ItemColor)
        Me.tabAttribute1.Controls.Add(Me.CsLabel4)
        Me.tabAttribute1.Controls.Add(Me.txtA1_ItemClass)
        Me.tabAttribute1.Controls.Add(Me.CsLabel3)
        Me.tabAttribute1.Controls.Add(Me.txtA1_MfgDate)
        Me.tabAttribute1.Controls.Add(Me.CsLabel2)
        Me.tabAttribute1.Controls.Add(Me.txtA1_ExpiryDate)
        Me.tabAttribute1.Controls.Add(Me.CsLabel1)
        Me.tabAttribute1.Controls.Add(Me.txtA1_LotNo)
        Me.tabAttribute1.Controls.Add(Me.Label10)
        Me.tabAttribute1.Controls.Add(Me.txtA1_BatchNo)
        Me.tabAttribute1.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute1.Name = "tabAttribute1"
        Me.tabAttribute1.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute1.Text = "Attr 1"
        '
        'btnA1_Trx
        '
        Me.btnA1_Trx.BackColor = System.Drawing.Color.Gold
        Me.btnA1_Trx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA1_Trx.HelpCaption = Nothing
        Me.btnA1_Trx.HelpURL = Nothing
        Me.btnA1_Trx.Location = New System.Drawing.Point(26, 222)
        Me.btnA1_Trx.Name = "btnA1_Trx"
        Me.btnA1_Trx.Size = New System.Drawing.Size(15, 20)
        Me.btnA1_Trx.TabIndex = 118
        Me.btnA1_Trx.Text = "T"
        '
        'btnA1_Details
        '
        Me.btnA1_Details.BackColor = System.Drawing.Color.Gold
        Me.btnA1_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA1_Details.HelpCaption = Nothing
        Me.btnA1_Details.HelpURL = Nothing
        Me.btnA1_Details.Location = New System.Drawing.Point(66, 222)
        Me.btnA1_Details.Name = "btnA1_Details"
        Me.btnA1_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnA1_Details.TabIndex = 117
        Me.btnA1_Details.Text = "D"
        '
        'btnA1_CustomLotNo
        '
        Me.btnA1_CustomLotNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA1_CustomLotNo.HelpCaption = Nothing
        Me.btnA1_CustomLotNo.HelpURL = Nothing
        Me.btnA1_CustomLotNo.Location = New System.Drawing.Point(7, 189)
        Me.btnA1_CustomLotNo.Name = "btnA1_CustomLotNo"
        Me.btnA1_CustomLotNo.Size = New System.Drawing.Size(50, 20)
        Me.btnA1_CustomLotNo.TabIndex = 67
        Me.btnA1_CustomLotNo.Text = "C. Lot#"
        '
        'txtA1_CustomLotNo
        '
        Me.txtA1_CustomLotNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_CustomLotNo.EscCodeEnabled = False
        Me.txtA1_CustomLotNo.HelpCaption = Nothing
        Me.txtA1_CustomLotNo.HelpURL = Nothing
        Me.txtA1_CustomLotNo.Location = New System.Drawing.Point(68, 191)
        Me.txtA1_CustomLotNo.Name = "txtA1_CustomLotNo"
        Me.txtA1_CustomLotNo.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_CustomLotNo.TabIndex = 8
        Me.txtA1_CustomLotNo.Tag_Validating = ""
        '
        'btnA1_Header
        '
        Me.btnA1_Header.BackColor = System.Drawing.Color.Gold
        Me.btnA1_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA1_Header.HelpCaption = Nothing
        Me.btnA1_Header.HelpURL = Nothing
        Me.btnA1_Header.Location = New System.Drawing.Point(46, 222)
        Me.btnA1_Header.Name = "btnA1_Header"
        Me.btnA1_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnA1_Header.TabIndex = 56
        Me.btnA1_Header.Text = "H"
        '
        'CsLabel7
        '
        Me.CsLabel7.HelpCaption = Nothing
        Me.CsLabel7.HelpURL = Nothing
        Me.CsLabel7.Location = New System.Drawing.Point(3, 165)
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
        Me.txtA1_CountryOrigin.Location = New System.Drawing.Point(68, 165)
        Me.txtA1_CountryOrigin.Name = "txtA1_CountryOrigin"
        Me.txtA1_CountryOrigin.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_CountryOrigin.TabIndex = 7
        Me.txtA1_CountryOrigin.Tag_Validating = ""
        '
        'btnA1_Back
        '
        Me.btnA1_Back.BackColor = System.Drawing.Color.Gold
        Me.btnA1_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA1_Back.HelpCaption = Nothing
        Me.btnA1_Back.HelpURL = Nothing
        Me.btnA1_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnA1_Back.Name = "btnA1_Back"
        Me.btnA1_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnA1_Back.TabIndex = 48
        Me.btnA1_Back.Text = "<"
        '
        'CsLabel6
        '
        Me.CsLabel6.HelpCaption = Nothing
        Me.CsLabel6.HelpURL = Nothing
        Me.CsLabel6.Location = New System.Drawing.Point(3, 141)
        Me.CsLabel6.Name = "CsLabel6"
        Me.CsLabel6.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel6.Text = "Size"
        '
        'txtA1_ItemSize
        '
        Me.txtA1_ItemSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ItemSize.EscCodeEnabled = False
        Me.txtA1_ItemSize.HelpCaption = Nothing
        Me.txtA1_ItemSize.HelpURL = Nothing
        Me.txtA1_ItemSize.Location = New System.Drawing.Point(68, 141)
        Me.txtA1_ItemSize.Name = "txtA1_ItemSize"
        Me.txtA1_ItemSize.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_ItemSize.TabIndex = 6
        Me.txtA1_ItemSize.Tag_Validating = ""
        '
        'CsLabel5
        '
        Me.CsLabel5.HelpCaption = Nothing
        Me.CsLabel5.HelpURL = Nothing
        Me.CsLabel5.Location = New System.Drawing.Point(3, 118)
        Me.CsLabel5.Name = "CsLabel5"
        Me.CsLabel5.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel5.Text = "Color"
        '
        'txtA1_ItemColor
        '
        Me.txtA1_ItemColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ItemColor.EscCodeEnabled = False
        Me.txtA1_ItemColor.HelpCaption = Nothing
        Me.txtA1_ItemColor.HelpURL = Nothing
        Me.txtA1_ItemColor.Location = New System.Drawing.Point(68, 118)
        Me.txtA1_ItemColor.Name = "txtA1_ItemColor"
        Me.txtA1_ItemColor.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_ItemColor.TabIndex = 5
        Me.txtA1_ItemColor.Tag_Validating = ""
        '
        'CsLabel4
        '
        Me.CsLabel4.HelpCaption = Nothing
        Me.CsLabel4.HelpURL = Nothing
        Me.CsLabel4.Location = New System.Drawing.Point(3, 95)
        Me.CsLabel4.Name = "CsLabel4"
        Me.CsLabel4.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel4.Text = "Class"
        '
        'txtA1_ItemClass
        '
        Me.txtA1_ItemClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ItemClass.EscCodeEnabled = False
        Me.txtA1_ItemClass.HelpCaption = Nothing
        Me.txtA1_ItemClass.HelpURL = Nothing
        Me.txtA1_ItemClass.Location = New System.Drawing.Point(68, 95)
        Me.txtA1_ItemClass.Name = "txtA1_ItemClass"
        Me.txtA1_ItemClass.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_ItemClass.TabIndex = 4
        Me.txtA1_ItemClass.Tag_Validating = ""
        '
        'CsLabel3
        '
        Me.CsLabel3.HelpCaption = Nothing
        Me.CsLabel3.HelpURL = Nothing
        Me.CsLabel3.Location = New System.Drawing.Point(3, 72)
        Me.CsLabel3.Name = "CsLabel3"
        Me.CsLabel3.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel3.Text = "Mfg Date"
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
        Me.txtA1_MfgDate.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_MfgDate.TabIndex = 3
        Me.txtA1_MfgDate.Tag_Validating = ""
        Me.txtA1_MfgDate.Text = "01/01/1900"
        '
        'CsLabel2
        '
        Me.CsLabel2.HelpCaption = Nothing
        Me.CsLabel2.HelpURL = Nothing
        Me.CsLabel2.Location = New System.Drawing.Point(3, 49)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel2.Text = "Exp Date"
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
        Me.txtA1_ExpiryDate.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_ExpiryDate.TabIndex = 2
        Me.txtA1_ExpiryDate.Tag_Validating = ""
        Me.txtA1_ExpiryDate.Text = "01/01/1900"
        '
        'CsLabel1
        '
        Me.CsLabel1.HelpCaption = Nothing
        Me.CsLabel1.HelpURL = Nothing
        Me.CsLabel1.Location = New System.Drawing.Point(3, 26)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel1.Text = "Lot #"
        '
        'txtA1_LotNo
        '
        Me.txtA1_LotNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_LotNo.EscCodeEnabled = False
        Me.txtA1_LotNo.HelpCaption = Nothing
        Me.txtA1_LotNo.HelpURL = Nothing
        Me.txtA1_LotNo.Location = New System.Drawing.Point(68, 26)
        Me.txtA1_LotNo.Name = "txtA1_LotNo"
        Me.txtA1_LotNo.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_LotNo.TabIndex = 1
        Me.txtA1_LotNo.Tag_Validating = ""
        '
        'Label10
        '
        Me.Label10.HelpCaption = Nothing
        Me.Label10.HelpURL = Nothing
        Me.Label10.Location = New System.Drawing.Point(3, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 21)
        Me.Label10.Text = "Batch #"
        '
        'txtA1_BatchNo
        '
        Me.txtA1_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_BatchNo.EscCodeEnabled = False
        Me.txtA1_BatchNo.HelpCaption = Nothing
        Me.txtA1_BatchNo.HelpURL = Nothing
        Me.txtA1_BatchNo.Location = New System.Drawing.Point(68, 3)
        Me.txtA1_BatchNo.Name = "txtA1_BatchNo"
        Me.txtA1_BatchNo.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_BatchNo.TabIndex = 0
        Me.txtA1_BatchNo.Tag_Validating = ""
        '
        'tabAttribute2
        '
        Me.tabAttribute2.Controls.Add(Me.btnA2_Trx)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Details)
        Me.tabAttribute2.Controls.Add(Me.CsLabel38)
        Me.tabAttribute2.Controls.Add(Me.txtA2_Owner)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Header)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Back)
        Me.tabAttribute2.Controls.Add(Me.CsLabel8)
        Me.tabAttribute2.Controls.Add(Me.txtA2_Supplier)
        Me.tabAttribute2.Controls.Add(Me.CsLabel23)
        Me.tabAttribute2.Controls.Add(Me.CsLabel33)
        Me.tabAttribute2.Controls.Add(Me.CsLabel32)
        Me.tabAttribute2.Controls.Add(Me.CsLabel31)
        Me.tabAttribute2.Controls.Add(Me.CsLabel30)
        Me.tabAttribute2.Controls.Add(Me.CsLabel21)
        Me.tabAttribute2.Controls.Add(Me.txtA2_CatchWeight)
        Me.tabAttribute2.Controls.Add(Me.CsLabel24)
        Me.tabAttribute2.Controls.Add(Me.txtA2_PPQQty)
        Me.tabAttribute2.Controls.Add(Me.CsLabel25)
        Me.tabAttribute2.Controls.Add(Me.txtA2_PPQPacking)
        Me.tabAttribute2.Controls.Add(Me.CsLabel26)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemWeight)
        Me.tabAttribute2.Controls.Add(Me.CsLabel27)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemDepth)
        Me.tabAttribute2.Controls.Add(Me.CsLabel28)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemWidth)
        Me.tabAttribute2.Controls.Add(Me.CsLabel29)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemHeight)
        Me.tabAttribute2.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute2.Name = "tabAttribute2"
        Me.tabAttribute2.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute2.Text = "Attr 2"
        '
        'btnA2_Trx
        '
        Me.btnA2_Trx.BackColor = System.Drawing.Color.Gold
        Me.btnA2_Trx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA2_Trx.HelpCaption = Nothing
        Me.btnA2_Trx.HelpURL = Nothing
        Me.btnA2_Trx.Location = New System.Drawing.Point(26, 222)
        Me.btnA2_Trx.Name = "btnA2_Trx"
        Me.btnA2_Trx.Size = New System.Drawing.Size(15, 20)
        Me.btnA2_Trx.TabIndex = 116
        Me.btnA2_Trx.Text = "T"
        '
        'btnA2_Details
        '
        Me.btnA2_Details.BackColor = System.Drawing.Color.Gold
        Me.btnA2_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA2_Details.HelpCaption = Nothing
        Me.btnA2_Details.HelpURL = Nothing
        Me.btnA2_Details.Location = New System.Drawing.Point(66, 222)
        Me.btnA2_Details.Name = "btnA2_Details"
        Me.btnA2_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnA2_Details.TabIndex = 115
        Me.btnA2_Details.Text = "D"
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
        Me.txtA2_Owner.Location = New System.Drawing.Point(68, 189)
        Me.txtA2_Owner.Name = "txtA2_Owner"
        Me.txtA2_Owner.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_Owner.TabIndex = 8
        Me.txtA2_Owner.Tag_Validating = ""
        '
        'btnA2_Header
        '
        Me.btnA2_Header.BackColor = System.Drawing.Color.Gold
        Me.btnA2_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA2_Header.HelpCaption = Nothing
        Me.btnA2_Header.HelpURL = Nothing
        Me.btnA2_Header.Location = New System.Drawing.Point(46, 222)
        Me.btnA2_Header.Name = "btnA2_Header"
        Me.btnA2_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnA2_Header.TabIndex = 63
        Me.btnA2_Header.Text = "H"
        '
        'btnA2_Back
        '
        Me.btnA2_Back.BackColor = System.Drawing.Color.Gold
        Me.btnA2_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA2_Back.HelpCaption = Nothing
        Me.btnA2_Back.HelpURL = Nothing
        Me.btnA2_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnA2_Back.Name = "btnA2_Back"
        Me.btnA2_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnA2_Back.TabIndex = 49
        Me.btnA2_Back.Text = "<"
        '
        'CsLabel8
        '
        Me.CsLabel8.HelpCaption = Nothing
        Me.CsLabel8.HelpURL = Nothing
        Me.CsLabel8.Location = New System.Drawing.Point(3, 165)
        Me.CsLabel8.Name = "CsLabel8"
        Me.CsLabel8.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel8.Text = "Supplier"
        '
        'txtA2_Supplier
        '
        Me.txtA2_Supplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_Supplier.EscCodeEnabled = False
        Me.txtA2_Supplier.HelpCaption = Nothing
        Me.txtA2_Supplier.HelpURL = Nothing
        Me.txtA2_Supplier.Location = New System.Drawing.Point(68, 165)
        Me.txtA2_Supplier.Name = "txtA2_Supplier"
        Me.txtA2_Supplier.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_Supplier.TabIndex = 7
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
        Me.txtA2_CatchWeight.Location = New System.Drawing.Point(68, 4)
        Me.txtA2_CatchWeight.Name = "txtA2_CatchWeight"
        Me.txtA2_CatchWeight.ShowInvalidNumbersInRed = True
        Me.txtA2_CatchWeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_CatchWeight.ShowNegativeNumbersInRead = True
        Me.txtA2_CatchWeight.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_CatchWeight.TabIndex = 0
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
        Me.txtA2_PPQQty.Location = New System.Drawing.Point(68, 142)
        Me.txtA2_PPQQty.Name = "txtA2_PPQQty"
        Me.txtA2_PPQQty.ShowInvalidNumbersInRed = True
        Me.txtA2_PPQQty.ShowInvalidNumericErrorMessage = True
        Me.txtA2_PPQQty.ShowNegativeNumbersInRead = True
        Me.txtA2_PPQQty.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_PPQQty.TabIndex = 6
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
        Me.txtA2_PPQPacking.Location = New System.Drawing.Point(68, 119)
        Me.txtA2_PPQPacking.Name = "txtA2_PPQPacking"
        Me.txtA2_PPQPacking.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_PPQPacking.TabIndex = 5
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
        Me.txtA2_ItemWeight.Location = New System.Drawing.Point(68, 96)
        Me.txtA2_ItemWeight.Name = "txtA2_ItemWeight"
        Me.txtA2_ItemWeight.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemWeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemWeight.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemWeight.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemWeight.TabIndex = 4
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
        Me.txtA2_ItemDepth.Location = New System.Drawing.Point(68, 73)
        Me.txtA2_ItemDepth.Name = "txtA2_ItemDepth"
        Me.txtA2_ItemDepth.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemDepth.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemDepth.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemDepth.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemDepth.TabIndex = 3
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
        Me.txtA2_ItemWidth.Location = New System.Drawing.Point(68, 50)
        Me.txtA2_ItemWidth.Name = "txtA2_ItemWidth"
        Me.txtA2_ItemWidth.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemWidth.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemWidth.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemWidth.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemWidth.TabIndex = 2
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
        Me.txtA2_ItemHeight.Location = New System.Drawing.Point(68, 27)
        Me.txtA2_ItemHeight.Name = "txtA2_ItemHeight"
        Me.txtA2_ItemHeight.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemHeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemHeight.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemHeight.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemHeight.TabIndex = 1
        Me.txtA2_ItemHeight.Tag_Validating = ""
        '
        'tabAttribute3
        '
        Me.tabAttribute3.Controls.Add(Me.btnA3_Trx)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Details)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Header)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Back)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF5)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF4)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF3)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF2)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF1)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF1)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF2)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF3)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF4)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF5)
        Me.tabAttribute3.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute3.Name = "tabAttribute3"
        Me.tabAttribute3.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute3.Text = "Attr 3"
        '
        'btnA3_Trx
        '
        Me.btnA3_Trx.BackColor = System.Drawing.Color.Gold
        Me.btnA3_Trx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA3_Trx.HelpCaption = Nothing
        Me.btnA3_Trx.HelpURL = Nothing
        Me.btnA3_Trx.Location = New System.Drawing.Point(26, 222)
        Me.btnA3_Trx.Name = "btnA3_Trx"
        Me.btnA3_Trx.Size = New System.Drawing.Size(15, 20)
        Me.btnA3_Trx.TabIndex = 120
        Me.btnA3_Trx.Text = "T"
        '
        'btnA3_Details
        '
        Me.btnA3_Details.BackColor = System.Drawing.Color.Gold
        Me.btnA3_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA3_Details.HelpCaption = Nothing
        Me.btnA3_Details.HelpURL = Nothing
        Me.btnA3_Details.Location = New System.Drawing.Point(66, 222)
        Me.btnA3_Details.Name = "btnA3_Details"
        Me.btnA3_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnA3_Details.TabIndex = 119
        Me.btnA3_Details.Text = "D"
        '
        'btnA3_Header
        '
        Me.btnA3_Header.BackColor = System.Drawing.Color.Gold
        Me.btnA3_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA3_Header.HelpCaption = Nothing
        Me.btnA3_Header.HelpURL = Nothing
        Me.btnA3_Header.Location = New System.Drawing.Point(46, 222)
        Me.btnA3_Header.Name = "btnA3_Header"
        Me.btnA3_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnA3_Header.TabIndex = 118
        Me.btnA3_Header.Text = "H"
        '
        'btnA3_Back
        '
        Me.btnA3_Back.BackColor = System.Drawing.Color.Gold
        Me.btnA3_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA3_Back.HelpCaption = Nothing
        Me.btnA3_Back.HelpURL = Nothing
        Me.btnA3_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnA3_Back.Name = "btnA3_Back"
        Me.btnA3_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnA3_Back.TabIndex = 117
        Me.btnA3_Back.Text = "<"
        '
        'txtA3_UDF5
        '
        Me.txtA3_UDF5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF5.EscCodeEnabled = False
        Me.txtA3_UDF5.HelpCaption = Nothing
        Me.txtA3_UDF5.HelpURL = Nothing
        Me.txtA3_UDF5.Location = New System.Drawing.Point(7, 175)
        Me.txtA3_UDF5.Name = "txtA3_UDF5"
        Me.txtA3_UDF5.ReadOnly = True
        Me.txtA3_UDF5.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF5.TabIndex = 9
        Me.txtA3_UDF5.Tag_Validating = ""
        '
        'txtA3_UDF4
        '
        Me.txtA3_UDF4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF4.EscCodeEnabled = False
        Me.txtA3_UDF4.HelpCaption = Nothing
        Me.txtA3_UDF4.HelpURL = Nothing
        Me.txtA3_UDF4.Location = New System.Drawing.Point(7, 135)
        Me.txtA3_UDF4.Name = "txtA3_UDF4"
        Me.txtA3_UDF4.ReadOnly = True
        Me.txtA3_UDF4.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF4.TabIndex = 8
        Me.txtA3_UDF4.Tag_Validating = ""
        '
        'txtA3_UDF3
        '
        Me.txtA3_UDF3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF3.EscCodeEnabled = False
        Me.txtA3_UDF3.HelpCaption = Nothing
        Me.txtA3_UDF3.HelpURL = Nothing
        Me.txtA3_UDF3.Location = New System.Drawing.Point(7, 95)
        Me.txtA3_UDF3.Name = "txtA3_UDF3"
        Me.txtA3_UDF3.ReadOnly = True
        Me.txtA3_UDF3.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF3.TabIndex = 7
        Me.txtA3_UDF3.Tag_Validating = ""
        '
        'txtA3_UDF2
        '
        Me.txtA3_UDF2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF2.EscCodeEnabled = False
        Me.txtA3_UDF2.HelpCaption = Nothing
        Me.txtA3_UDF2.HelpURL = Nothing
        Me.txtA3_UDF2.Location = New System.Drawing.Point(7, 55)
        Me.txtA3_UDF2.Name = "txtA3_UDF2"
        Me.txtA3_UDF2.ReadOnly = True
        Me.txtA3_UDF2.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF2.TabIndex = 6
        Me.txtA3_UDF2.Tag_Validating = ""
        '
        'txtA3_UDF1
        '
        Me.txtA3_UDF1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF1.EscCodeEnabled = False
        Me.txtA3_UDF1.HelpCaption = Nothing
        Me.txtA3_UDF1.HelpURL = Nothing
        Me.txtA3_UDF1.Location = New System.Drawing.Point(7, 15)
        Me.txtA3_UDF1.Name = "txtA3_UDF1"
        Me.txtA3_UDF1.ReadOnly = True
        Me.txtA3_UDF1.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF1.TabIndex = 5
        Me.txtA3_UDF1.Tag_Validating = ""
        '
        'lblA3_UDF1
        '
        Me.lblA3_UDF1.HelpCaption = Nothing
        Me.lblA3_UDF1.HelpURL = Nothing
        Me.lblA3_UDF1.Location = New System.Drawing.Point(7, 0)
        Me.lblA3_UDF1.Name = "lblA3_UDF1"
        Me.lblA3_UDF1.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF1.Text = "UDF1"
        '
        'lblA3_UDF2
        '
        Me.lblA3_UDF2.HelpCaption = Nothing
        Me.lblA3_UDF2.HelpURL = Nothing
        Me.lblA3_UDF2.Location = New System.Drawing.Point(7, 40)
        Me.lblA3_UDF2.Name = "lblA3_UDF2"
        Me.lblA3_UDF2.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF2.Text = "UDF2"
        '
        'lblA3_UDF3
        '
        Me.lblA3_UDF3.HelpCaption = Nothing
        Me.lblA3_UDF3.HelpURL = Nothing
        Me.lblA3_UDF3.Location = New System.Drawing.Point(7, 80)
        Me.lblA3_UDF3.Name = "lblA3_UDF3"
        Me.lblA3_UDF3.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF3.Text = "UDF3"
        '
        'lblA3_UDF4
        '
        Me.lblA3_UDF4.HelpCaption = Nothing
        Me.lblA3_UDF4.HelpURL = Nothing
        Me.lblA3_UDF4.Location = New System.Drawing.Point(7, 120)
        Me.lblA3_UDF4.Name = "lblA3_UDF4"
        Me.lblA3_UDF4.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF4.Text = "UDF4"
        '
        'lblA3_UDF5
        '
        Me.lblA3_UDF5.HelpCaption = Nothing
        Me.lblA3_UDF5.HelpURL = Nothing
        Me.lblA3_UDF5.Location = New System.Drawing.Point(7, 160)
        Me.lblA3_UDF5.Name = "lblA3_UDF5"
        Me.lblA3_UDF5.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF5.Text = "UDF5"
        '
        'UpperCaseTextBox1
        '
        Me.UpperCaseTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox1.EscCodeEnabled = False
        Me.UpperCaseTextBox1.HelpCaption = Nothing
        Me.UpperCaseTextBox1.HelpURL = Nothing
        Me.UpperCaseTextBox1.Location = New System.Drawing.Point(0, -29)
        Me.UpperCaseTextBox1.Name = "UpperCaseTextBox1"
        Me.UpperCaseTextBox1.Size = New System.Drawing.Size(160, 21)
        Me.UpperCaseTextBox1.TabIndex = 4
        Me.UpperCaseTextBox1.Tag_Validating = ""
        '
        'CsLabel10
        '
        Me.CsLabel10.HelpCaption = Nothing
        Me.CsLabel10.HelpURL = Nothing
        Me.CsLabel10.Location = New System.Drawing.Point(3, 72)
        Me.CsLabel10.Name = "CsLabel10"
        Me.CsLabel10.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel10.Text = "Mfg Date"
        '
        'UpperCaseTextBox2
        '
        Me.UpperCaseTextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox2.EscCodeEnabled = False
        Me.UpperCaseTextBox2.HelpCaption = Nothing
        Me.UpperCaseTextBox2.HelpURL = Nothing
        Me.UpperCaseTextBox2.Location = New System.Drawing.Point(68, 72)
        Me.UpperCaseTextBox2.Name = "UpperCaseTextBox2"
        Me.UpperCaseTextBox2.Size = New System.Drawing.Size(165, 21)
        Me.UpperCaseTextBox2.TabIndex = 3
        Me.UpperCaseTextBox2.Tag_Validating = ""
        '
        'CsLabel11
        '
        Me.CsLabel11.HelpCaption = Nothing
        Me.CsLabel11.HelpURL = Nothing
        Me.CsLabel11.Location = New System.Drawing.Point(3, 49)
        Me.CsLabel11.Name = "CsLabel11"
        Me.CsLabel11.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel11.Text = "Exp Date"
        '
        'UpperCaseTextBox3
        '
        Me.UpperCaseTextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox3.EscCodeEnabled = False
        Me.UpperCaseTextBox3.HelpCaption = Nothing
        Me.UpperCaseTextBox3.HelpURL = Nothing
        Me.UpperCaseTextBox3.Location = New System.Drawing.Point(68, 49)
        Me.UpperCaseTextBox3.Name = "UpperCaseTextBox3"
        Me.UpperCaseTextBox3.Size = New System.Drawing.Size(165, 21)
        Me.UpperCaseTextBox3.TabIndex = 2
        Me.UpperCaseTextBox3.Tag_Validating = ""
        '
        'CsLabel12
        '
        Me.CsLabel12.HelpCaption = Nothing
        Me.CsLabel12.HelpURL = Nothing
        Me.CsLabel12.Location = New System.Drawing.Point(3, 212)
        Me.CsLabel12.Name = "CsLabel12"
        Me.CsLabel12.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel12.Text = "Owner"
        '
        'UpperCaseTextBox4
        '
        Me.UpperCaseTextBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox4.EscCodeEnabled = False
        Me.UpperCaseTextBox4.HelpCaption = Nothing
        Me.UpperCaseTextBox4.HelpURL = Nothing
        Me.UpperCaseTextBox4.Location = New System.Drawing.Point(68, 212)
        Me.UpperCaseTextBox4.Name = "UpperCaseTextBox4"
        Me.UpperCaseTextBox4.Size = New System.Drawing.Size(165, 21)
        Me.UpperCaseTextBox4.TabIndex = 68
        Me.UpperCaseTextBox4.Tag_Validating = ""
        '
        'CsLabel13
        '
        Me.CsLabel13.HelpCaption = Nothing
        Me.CsLabel13.HelpURL = Nothing
        Me.CsLabel13.Location = New System.Drawing.Point(3, 188)
        Me.CsLabel13.Name = "CsLabel13"
        Me.CsLabel13.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel13.Text = "Supplier"
        '
        'UpperCaseTextBox5
        '
        Me.UpperCaseTextBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox5.EscCodeEnabled = False
        Me.UpperCaseTextBox5.HelpCaption = Nothing
        Me.UpperCaseTextBox5.HelpURL = Nothing
        Me.UpperCaseTextBox5.Location = New System.Drawing.Point(68, 188)
        Me.UpperCaseTextBox5.Name = "UpperCaseTextBox5"
        Me.UpperCaseTextBox5.Size = New System.Drawing.Size(165, 21)
        Me.UpperCaseTextBox5.TabIndex = 59
        Me.UpperCaseTextBox5.Tag_Validating = ""
        '
        'CsLabel14
        '
        Me.CsLabel14.HelpCaption = Nothing
        Me.CsLabel14.HelpURL = Nothing
        Me.CsLabel14.Location = New System.Drawing.Point(3, 165)
        Me.CsLabel14.Name = "CsLabel14"
        Me.CsLabel14.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel14.Text = "Cntry Org"
        '
        'UpperCaseTextBox6
        '
        Me.UpperCaseTextBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox6.EscCodeEnabled = False
        Me.UpperCaseTextBox6.HelpCaption = Nothing
        Me.UpperCaseTextBox6.HelpURL = Nothing
        Me.UpperCaseTextBox6.Location = New System.Drawing.Point(68, 165)
        Me.UpperCaseTextBox6.Name = "UpperCaseTextBox6"
        Me.UpperCaseTextBox6.Size = New System.Drawing.Size(165, 21)
        Me.UpperCaseTextBox6.TabIndex = 56
        Me.UpperCaseTextBox6.Tag_Validating = ""
        '
        'CsButton1
        '
        Me.CsButton1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton1.HelpCaption = Nothing
        Me.CsButton1.HelpURL = Nothing
        Me.CsButton1.Location = New System.Drawing.Point(7, 232)
        Me.CsButton1.Name = "CsButton1"
        Me.CsButton1.Size = New System.Drawing.Size(21, 10)
        Me.CsButton1.TabIndex = 48
        Me.CsButton1.Text = "<"
        '
        'CsLabel15
        '
        Me.CsLabel15.HelpCaption = Nothing
        Me.CsLabel15.HelpURL = Nothing
        Me.CsLabel15.Location = New System.Drawing.Point(3, 141)
        Me.CsLabel15.Name = "CsLabel15"
        Me.CsLabel15.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel15.Text = "Size"
        '
        'UpperCaseTextBox7
        '
        Me.UpperCaseTextBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox7.EscCodeEnabled = False
        Me.UpperCaseTextBox7.HelpCaption = Nothing
        Me.UpperCaseTextBox7.HelpURL = Nothing
        Me.UpperCaseTextBox7.Location = New System.Drawing.Point(68, 141)
        Me.UpperCaseTextBox7.Name = "UpperCaseTextBox7"
        Me.UpperCaseTextBox7.Size = New System.Drawing.Size(165, 21)
        Me.UpperCaseTextBox7.TabIndex = 6
        Me.UpperCaseTextBox7.Tag_Validating = ""
        '
        'CsLabel16
        '
        Me.CsLabel16.HelpCaption = Nothing
        Me.CsLabel16.HelpURL = Nothing
        Me.CsLabel16.Location = New System.Drawing.Point(3, 118)
        Me.CsLabel16.Name = "CsLabel16"
        Me.CsLabel16.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel16.Text = "Color"
        '
        'UpperCaseTextBox8
        '
        Me.UpperCaseTextBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox8.EscCodeEnabled = False
        Me.UpperCaseTextBox8.HelpCaption = Nothing
        Me.UpperCaseTextBox8.HelpURL = Nothing
        Me.UpperCaseTextBox8.Location = New System.Drawing.Point(68, 118)
        Me.UpperCaseTextBox8.Name = "UpperCaseTextBox8"
        Me.UpperCaseTextBox8.Size = New System.Drawing.Size(165, 21)
        Me.UpperCaseTextBox8.TabIndex = 5
        Me.UpperCaseTextBox8.Tag_Validating = ""
        '
        'CsLabel17
        '
        Me.CsLabel17.HelpCaption = Nothing
        Me.CsLabel17.HelpURL = Nothing
        Me.CsLabel17.Location = New System.Drawing.Point(3, 95)
        Me.CsLabel17.Name = "CsLabel17"
        Me.CsLabel17.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel17.Text = "Class"
        '
        'CsLabel18
        '
        Me.CsLabel18.HelpCaption = Nothing
        Me.CsLabel18.HelpURL = Nothing
        Me.CsLabel18.Location = New System.Drawing.Point(3, 26)
        Me.CsLabel18.Name = "CsLabel18"
        Me.CsLabel18.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel18.Text = "Lot #"
        '
        'UpperCaseTextBox9
        '
        Me.UpperCaseTextBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox9.EscCodeEnabled = False
        Me.UpperCaseTextBox9.HelpCaption = Nothing
        Me.UpperCaseTextBox9.HelpURL = Nothing
        Me.UpperCaseTextBox9.Location = New System.Drawing.Point(68, 26)
        Me.UpperCaseTextBox9.Name = "UpperCaseTextBox9"
        Me.UpperCaseTextBox9.Size = New System.Drawing.Size(165, 21)
        Me.UpperCaseTextBox9.TabIndex = 1
        Me.UpperCaseTextBox9.Tag_Validating = ""
        '
        'CsLabel19
        '
        Me.CsLabel19.HelpCaption = Nothing
        Me.CsLabel19.HelpURL = Nothing
        Me.CsLabel19.Location = New System.Drawing.Point(3, 3)
        Me.CsLabel19.Name = "CsLabel19"
        Me.CsLabel19.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel19.Text = "Batch #"
        '
        'UpperCaseTextBox10
        '
        Me.UpperCaseTextBox10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox10.EscCodeEnabled = False
        Me.UpperCaseTextBox10.HelpCaption = Nothing
        Me.UpperCaseTextBox10.HelpURL = Nothing
        Me.UpperCaseTextBox10.Location = New System.Drawing.Point(68, 3)
        Me.UpperCaseTextBox10.Name = "UpperCaseTextBox10"
        Me.UpperCaseTextBox10.Size = New System.Drawing.Size(165, 21)
        Me.UpperCaseTextBox10.TabIndex = 0
        Me.UpperCaseTextBox10.Tag_Validating = ""
        '
        'frmReceivingPallet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmReceivingPallet"
        Me.Text = "Receiving - Pallet Confirmation"
        tabPOHeader.ResumeLayout(False)
        tabPOList.ResumeLayout(False)
        tabShipment.ResumeLayout(False)
        tabShipment2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabTrx.ResumeLayout(False)
        Me.PanelT_Checkin.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.tabAttribute1.ResumeLayout(False)
        Me.tabAttribute2.ResumeLayout(False)
        Me.tabAttribute3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
