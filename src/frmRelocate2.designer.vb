Partial Class frmRelocate2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.tabAddCarton = New System.Windows.Forms.TabPage
        Me.btnAC_RemoveCarton = New WMS_RF3_ControlLibrary.CSButton
        Me.lblAC_Client = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnAC_PostCartons = New WMS_RF3_ControlLibrary.CSButton
        Me.lblAC_CartonNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwAC_Listview = New System.Windows.Forms.ListView
        Me.txtAC_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtAC_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtAC_SourcePalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtAC_SourceLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnAC_SourcePalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnAC_SourceLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.tabAddSerial = New System.Windows.Forms.TabPage
        Me.cboAS_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblAS_Client = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnAS_PostSerials = New WMS_RF3_ControlLibrary.CSButton
        Me.lblAS_SerialNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwAS_ListView = New WMS_RF3_ControlLibrary.SortableListview
        Me.txtAS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtAS_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtAS_SourcePalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtAS_SourceLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnAS_SourcePalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnAS_SourceLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.tabAddSKU = New System.Windows.Forms.TabPage
        Me.cboASK_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblAP_Client = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnASK_PostSKUList = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwASK_Listview = New System.Windows.Forms.ListView
        Me.txtASK_SKUNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtASK_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtASK_SourcePalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtASK_SourceLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnASK_SourcePalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnASK_SourceLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.tabAddPallet = New System.Windows.Forms.TabPage
        Me.btnAP_PickItem = New WMS_RF3_ControlLibrary.CSButton
        Me.btnAP_PickPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.lblAP_SourcePalletContents = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwAP_ListView = New System.Windows.Forms.ListView
        Me.txtAP_SourcePalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtAP_SourceLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnAP_SourcePalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnAP_SourceLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.tabPickedItems = New System.Windows.Forms.TabPage
        Me.CsLabel2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtPI_MobilePalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblPI_MobilePalletNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwPI_Listview = New System.Windows.Forms.ListView
        Me.tabStopRelocate = New System.Windows.Forms.TabPage
        Me.btnSp_EndRelocate = New WMS_RF3_ControlLibrary.CSButton
        Me.btnSp_DestLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.txtSp_DestLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabStartRelocate = New System.Windows.Forms.TabPage
        Me.PanelB = New System.Windows.Forms.Panel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnSt_BeginRelocate = New WMS_RF3_ControlLibrary.CSButton
        Me.lblSt_MobileLocation = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblSt_Warehouse = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtSt_Warehouse = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtSt_MobileLocationStatus = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtSt_MobileLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblSt_MobileLocationStatus = New WMS_RF3_ControlLibrary.CSLabel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabAddCarton.SuspendLayout()
        Me.tabAddSerial.SuspendLayout()
        Me.tabAddSKU.SuspendLayout()
        Me.tabAddPallet.SuspendLayout()
        Me.tabPickedItems.SuspendLayout()
        Me.tabStopRelocate.SuspendLayout()
        Me.tabStartRelocate.SuspendLayout()
        Me.TabControl1.SuspendLayout()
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
        Me.MenuItem2.Text = "Details"
        '
        'tabAddCarton
        '
        Me.tabAddCarton.Controls.Add(Me.btnAC_RemoveCarton)
        Me.tabAddCarton.Controls.Add(Me.lblAC_Client)
        Me.tabAddCarton.Controls.Add(Me.btnAC_PostCartons)
        Me.tabAddCarton.Controls.Add(Me.lblAC_CartonNo)
        Me.tabAddCarton.Controls.Add(Me.lvwAC_Listview)
        Me.tabAddCarton.Controls.Add(Me.txtAC_CartonNo)
        Me.tabAddCarton.Controls.Add(Me.txtAC_Client)
        Me.tabAddCarton.Controls.Add(Me.txtAC_SourcePalletNo)
        Me.tabAddCarton.Controls.Add(Me.txtAC_SourceLocation)
        Me.tabAddCarton.Controls.Add(Me.btnAC_SourcePalletNo)
        Me.tabAddCarton.Controls.Add(Me.btnAC_SourceLocation)
        Me.tabAddCarton.Location = New System.Drawing.Point(0, 0)
        Me.tabAddCarton.Name = "tabAddCarton"
        Me.tabAddCarton.Size = New System.Drawing.Size(232, 242)
        Me.tabAddCarton.Tag = "Add Carton"
        Me.tabAddCarton.Text = "Carton"
        '
        'btnAC_RemoveCarton
        '
        Me.btnAC_RemoveCarton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAC_RemoveCarton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnAC_RemoveCarton.HelpCaption = Nothing
        Me.btnAC_RemoveCarton.HelpURL = Nothing
        Me.btnAC_RemoveCarton.Location = New System.Drawing.Point(-1, 217)
        Me.btnAC_RemoveCarton.Name = "btnAC_RemoveCarton"
        Me.btnAC_RemoveCarton.Size = New System.Drawing.Size(102, 20)
        Me.btnAC_RemoveCarton.TabIndex = 210
        Me.btnAC_RemoveCarton.Text = "Remove Carton"
        '
        'lblAC_Client
        '
        Me.lblAC_Client.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblAC_Client.HelpCaption = Nothing
        Me.lblAC_Client.HelpURL = Nothing
        Me.lblAC_Client.Location = New System.Drawing.Point(4, 53)
        Me.lblAC_Client.Name = "lblAC_Client"
        Me.lblAC_Client.Size = New System.Drawing.Size(74, 19)
        Me.lblAC_Client.Text = "Client"
        Me.lblAC_Client.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAC_PostCartons
        '
        Me.btnAC_PostCartons.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAC_PostCartons.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnAC_PostCartons.HelpCaption = Nothing
        Me.btnAC_PostCartons.HelpURL = Nothing
        Me.btnAC_PostCartons.Location = New System.Drawing.Point(123, 217)
        Me.btnAC_PostCartons.Name = "btnAC_PostCartons"
        Me.btnAC_PostCartons.Size = New System.Drawing.Size(102, 20)
        Me.btnAC_PostCartons.TabIndex = 206
        Me.btnAC_PostCartons.Text = "Post Cartons"
        '
        'lblAC_CartonNo
        '
        Me.lblAC_CartonNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblAC_CartonNo.HelpCaption = Nothing
        Me.lblAC_CartonNo.HelpURL = Nothing
        Me.lblAC_CartonNo.Location = New System.Drawing.Point(5, 78)
        Me.lblAC_CartonNo.Name = "lblAC_CartonNo"
        Me.lblAC_CartonNo.Size = New System.Drawing.Size(68, 21)
        Me.lblAC_CartonNo.Text = "Carton No"
        Me.lblAC_CartonNo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lvwAC_Listview
        '
        Me.lvwAC_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwAC_Listview.Location = New System.Drawing.Point(5, 103)
        Me.lvwAC_Listview.Name = "lvwAC_Listview"
        Me.lvwAC_Listview.Size = New System.Drawing.Size(230, 108)
        Me.lvwAC_Listview.TabIndex = 205
        Me.lvwAC_Listview.View = System.Windows.Forms.View.Details
        '
        'txtAC_CartonNo
        '
        Me.txtAC_CartonNo.BackColor = System.Drawing.Color.White
        Me.txtAC_CartonNo.EscCodeEnabled = False
        Me.txtAC_CartonNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAC_CartonNo.HelpCaption = Nothing
        Me.txtAC_CartonNo.HelpURL = Nothing
        Me.txtAC_CartonNo.Location = New System.Drawing.Point(84, 78)
        Me.txtAC_CartonNo.Name = "txtAC_CartonNo"
        Me.txtAC_CartonNo.Size = New System.Drawing.Size(153, 19)
        Me.txtAC_CartonNo.TabIndex = 204
        Me.txtAC_CartonNo.Tag_Validating = ""
        '
        'txtAC_Client
        '
        Me.txtAC_Client.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAC_Client.EscCodeEnabled = False
        Me.txtAC_Client.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAC_Client.HelpCaption = Nothing
        Me.txtAC_Client.HelpURL = Nothing
        Me.txtAC_Client.Location = New System.Drawing.Point(84, 53)
        Me.txtAC_Client.Name = "txtAC_Client"
        Me.txtAC_Client.ReadOnly = True
        Me.txtAC_Client.Size = New System.Drawing.Size(153, 19)
        Me.txtAC_Client.TabIndex = 202
        Me.txtAC_Client.Tag_Validating = ""
        '
        'txtAC_SourcePalletNo
        '
        Me.txtAC_SourcePalletNo.BackColor = System.Drawing.Color.White
        Me.txtAC_SourcePalletNo.EscCodeEnabled = False
        Me.txtAC_SourcePalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAC_SourcePalletNo.HelpCaption = Nothing
        Me.txtAC_SourcePalletNo.HelpURL = Nothing
        Me.txtAC_SourcePalletNo.Location = New System.Drawing.Point(84, 28)
        Me.txtAC_SourcePalletNo.Name = "txtAC_SourcePalletNo"
        Me.txtAC_SourcePalletNo.Size = New System.Drawing.Size(153, 19)
        Me.txtAC_SourcePalletNo.TabIndex = 200
        Me.txtAC_SourcePalletNo.Tag_Validating = ""
        '
        'txtAC_SourceLocation
        '
        Me.txtAC_SourceLocation.BackColor = System.Drawing.Color.White
        Me.txtAC_SourceLocation.EscCodeEnabled = False
        Me.txtAC_SourceLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAC_SourceLocation.HelpCaption = Nothing
        Me.txtAC_SourceLocation.HelpURL = Nothing
        Me.txtAC_SourceLocation.Location = New System.Drawing.Point(84, 3)
        Me.txtAC_SourceLocation.Name = "txtAC_SourceLocation"
        Me.txtAC_SourceLocation.Size = New System.Drawing.Size(153, 19)
        Me.txtAC_SourceLocation.TabIndex = 198
        Me.txtAC_SourceLocation.Tag_Validating = ""
        '
        'btnAC_SourcePalletNo
        '
        Me.btnAC_SourcePalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnAC_SourcePalletNo.HelpCaption = Nothing
        Me.btnAC_SourcePalletNo.HelpURL = Nothing
        Me.btnAC_SourcePalletNo.Location = New System.Drawing.Point(4, 28)
        Me.btnAC_SourcePalletNo.Name = "btnAC_SourcePalletNo"
        Me.btnAC_SourcePalletNo.Size = New System.Drawing.Size(74, 19)
        Me.btnAC_SourcePalletNo.TabIndex = 201
        Me.btnAC_SourcePalletNo.Text = "Source Plt"
        '
        'btnAC_SourceLocation
        '
        Me.btnAC_SourceLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnAC_SourceLocation.HelpCaption = Nothing
        Me.btnAC_SourceLocation.HelpURL = Nothing
        Me.btnAC_SourceLocation.Location = New System.Drawing.Point(3, 3)
        Me.btnAC_SourceLocation.Name = "btnAC_SourceLocation"
        Me.btnAC_SourceLocation.Size = New System.Drawing.Size(74, 19)
        Me.btnAC_SourceLocation.TabIndex = 199
        Me.btnAC_SourceLocation.Text = "Source Loc"
        '
        'tabAddSerial
        '
        Me.tabAddSerial.Controls.Add(Me.cboAS_ActionMode)
        Me.tabAddSerial.Controls.Add(Me.lblAS_Client)
        Me.tabAddSerial.Controls.Add(Me.btnAS_PostSerials)
        Me.tabAddSerial.Controls.Add(Me.lblAS_SerialNo)
        Me.tabAddSerial.Controls.Add(Me.lvwAS_ListView)
        Me.tabAddSerial.Controls.Add(Me.txtAS_SerialNo)
        Me.tabAddSerial.Controls.Add(Me.txtAS_Client)
        Me.tabAddSerial.Controls.Add(Me.txtAS_SourcePalletNo)
        Me.tabAddSerial.Controls.Add(Me.txtAS_SourceLocation)
        Me.tabAddSerial.Controls.Add(Me.btnAS_SourcePalletNo)
        Me.tabAddSerial.Controls.Add(Me.btnAS_SourceLocation)
        Me.tabAddSerial.Location = New System.Drawing.Point(0, 0)
        Me.tabAddSerial.Name = "tabAddSerial"
        Me.tabAddSerial.Size = New System.Drawing.Size(232, 242)
        Me.tabAddSerial.Tag = "Add Serial"
        Me.tabAddSerial.Text = "Serial"
        '
        'cboAS_ActionMode
        '
        Me.cboAS_ActionMode.BackColor = System.Drawing.Color.Red
        Me.cboAS_ActionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboAS_ActionMode.EscCodeEnabled = False
        Me.cboAS_ActionMode.ForeColor = System.Drawing.Color.White
        Me.cboAS_ActionMode.HelpCaption = Nothing
        Me.cboAS_ActionMode.HelpURL = Nothing
        Me.cboAS_ActionMode.Items.Add("Add Serial")
        Me.cboAS_ActionMode.Items.Add("Remove Serial")
        Me.cboAS_ActionMode.Location = New System.Drawing.Point(7, 215)
        Me.cboAS_ActionMode.Name = "cboAS_ActionMode"
        Me.cboAS_ActionMode.Size = New System.Drawing.Size(100, 22)
        Me.cboAS_ActionMode.TabIndex = 210
        Me.cboAS_ActionMode.Tag_Validating = ""
        '
        'lblAS_Client
        '
        Me.lblAS_Client.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblAS_Client.HelpCaption = Nothing
        Me.lblAS_Client.HelpURL = Nothing
        Me.lblAS_Client.Location = New System.Drawing.Point(3, 53)
        Me.lblAS_Client.Name = "lblAS_Client"
        Me.lblAS_Client.Size = New System.Drawing.Size(74, 19)
        Me.lblAS_Client.Text = "Client"
        Me.lblAS_Client.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAS_PostSerials
        '
        Me.btnAS_PostSerials.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAS_PostSerials.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnAS_PostSerials.HelpCaption = Nothing
        Me.btnAS_PostSerials.HelpURL = Nothing
        Me.btnAS_PostSerials.Location = New System.Drawing.Point(123, 217)
        Me.btnAS_PostSerials.Name = "btnAS_PostSerials"
        Me.btnAS_PostSerials.Size = New System.Drawing.Size(102, 20)
        Me.btnAS_PostSerials.TabIndex = 206
        Me.btnAS_PostSerials.Text = "Post Serials"
        '
        'lblAS_SerialNo
        '
        Me.lblAS_SerialNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblAS_SerialNo.HelpCaption = Nothing
        Me.lblAS_SerialNo.HelpURL = Nothing
        Me.lblAS_SerialNo.Location = New System.Drawing.Point(5, 78)
        Me.lblAS_SerialNo.Name = "lblAS_SerialNo"
        Me.lblAS_SerialNo.Size = New System.Drawing.Size(68, 21)
        Me.lblAS_SerialNo.Text = "Serial No"
        Me.lblAS_SerialNo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lvwAS_ListView
        '
        Me.lvwAS_ListView.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwAS_ListView.FullRowSelect = True
        Me.lvwAS_ListView.Location = New System.Drawing.Point(5, 103)
        Me.lvwAS_ListView.Name = "lvwAS_ListView"
        Me.lvwAS_ListView.Size = New System.Drawing.Size(230, 108)
        Me.lvwAS_ListView.TabIndex = 205
        Me.lvwAS_ListView.View = System.Windows.Forms.View.Details
        '
        'txtAS_SerialNo
        '
        Me.txtAS_SerialNo.BackColor = System.Drawing.Color.White
        Me.txtAS_SerialNo.EscCodeEnabled = False
        Me.txtAS_SerialNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAS_SerialNo.HelpCaption = Nothing
        Me.txtAS_SerialNo.HelpURL = Nothing
        Me.txtAS_SerialNo.Location = New System.Drawing.Point(84, 78)
        Me.txtAS_SerialNo.Name = "txtAS_SerialNo"
        Me.txtAS_SerialNo.Size = New System.Drawing.Size(153, 19)
        Me.txtAS_SerialNo.TabIndex = 204
        Me.txtAS_SerialNo.Tag_Validating = ""
        '
        'txtAS_Client
        '
        Me.txtAS_Client.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAS_Client.EscCodeEnabled = False
        Me.txtAS_Client.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAS_Client.HelpCaption = Nothing
        Me.txtAS_Client.HelpURL = Nothing
        Me.txtAS_Client.Location = New System.Drawing.Point(84, 53)
        Me.txtAS_Client.Name = "txtAS_Client"
        Me.txtAS_Client.ReadOnly = True
        Me.txtAS_Client.Size = New System.Drawing.Size(153, 19)
        Me.txtAS_Client.TabIndex = 202
        Me.txtAS_Client.Tag_Validating = ""
        '
        'txtAS_SourcePalletNo
        '
        Me.txtAS_SourcePalletNo.BackColor = System.Drawing.Color.White
        Me.txtAS_SourcePalletNo.EscCodeEnabled = False
        Me.txtAS_SourcePalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAS_SourcePalletNo.HelpCaption = Nothing
        Me.txtAS_SourcePalletNo.HelpURL = Nothing
        Me.txtAS_SourcePalletNo.Location = New System.Drawing.Point(84, 28)
        Me.txtAS_SourcePalletNo.Name = "txtAS_SourcePalletNo"
        Me.txtAS_SourcePalletNo.Size = New System.Drawing.Size(153, 19)
        Me.txtAS_SourcePalletNo.TabIndex = 200
        Me.txtAS_SourcePalletNo.Tag_Validating = ""
        '
        'txtAS_SourceLocation
        '
        Me.txtAS_SourceLocation.BackColor = System.Drawing.Color.White
        Me.txtAS_SourceLocation.EscCodeEnabled = False
        Me.txtAS_SourceLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAS_SourceLocation.HelpCaption = Nothing
        Me.txtAS_SourceLocation.HelpURL = Nothing
        Me.txtAS_SourceLocation.Location = New System.Drawing.Point(84, 3)
        Me.txtAS_SourceLocation.Name = "txtAS_SourceLocation"
        Me.txtAS_SourceLocation.Size = New System.Drawing.Size(153, 19)
        Me.txtAS_SourceLocation.TabIndex = 198
        Me.txtAS_SourceLocation.Tag_Validating = ""
        '
        'btnAS_SourcePalletNo
        '
        Me.btnAS_SourcePalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnAS_SourcePalletNo.HelpCaption = Nothing
        Me.btnAS_SourcePalletNo.HelpURL = Nothing
        Me.btnAS_SourcePalletNo.Location = New System.Drawing.Point(4, 28)
        Me.btnAS_SourcePalletNo.Name = "btnAS_SourcePalletNo"
        Me.btnAS_SourcePalletNo.Size = New System.Drawing.Size(74, 19)
        Me.btnAS_SourcePalletNo.TabIndex = 201
        Me.btnAS_SourcePalletNo.Text = "Source Plt"
        '
        'btnAS_SourceLocation
        '
        Me.btnAS_SourceLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnAS_SourceLocation.HelpCaption = Nothing
        Me.btnAS_SourceLocation.HelpURL = Nothing
        Me.btnAS_SourceLocation.Location = New System.Drawing.Point(3, 3)
        Me.btnAS_SourceLocation.Name = "btnAS_SourceLocation"
        Me.btnAS_SourceLocation.Size = New System.Drawing.Size(74, 19)
        Me.btnAS_SourceLocation.TabIndex = 199
        Me.btnAS_SourceLocation.Text = "Source Loc"
        '
        'tabAddSKU
        '
        Me.tabAddSKU.Controls.Add(Me.cboASK_ActionMode)
        Me.tabAddSKU.Controls.Add(Me.lblAP_Client)
        Me.tabAddSKU.Controls.Add(Me.btnASK_PostSKUList)
        Me.tabAddSKU.Controls.Add(Me.CsLabel1)
        Me.tabAddSKU.Controls.Add(Me.lvwASK_Listview)
        Me.tabAddSKU.Controls.Add(Me.txtASK_SKUNo)
        Me.tabAddSKU.Controls.Add(Me.txtASK_Client)
        Me.tabAddSKU.Controls.Add(Me.txtASK_SourcePalletNo)
        Me.tabAddSKU.Controls.Add(Me.txtASK_SourceLocation)
        Me.tabAddSKU.Controls.Add(Me.btnASK_SourcePalletNo)
        Me.tabAddSKU.Controls.Add(Me.btnASK_SourceLocation)
        Me.tabAddSKU.Location = New System.Drawing.Point(0, 0)
        Me.tabAddSKU.Name = "tabAddSKU"
        Me.tabAddSKU.Size = New System.Drawing.Size(240, 245)
        Me.tabAddSKU.Tag = "Add SKU"
        Me.tabAddSKU.Text = "SKU"
        '
        'cboASK_ActionMode
        '
        Me.cboASK_ActionMode.BackColor = System.Drawing.Color.Red
        Me.cboASK_ActionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboASK_ActionMode.EscCodeEnabled = False
        Me.cboASK_ActionMode.ForeColor = System.Drawing.Color.White
        Me.cboASK_ActionMode.HelpCaption = Nothing
        Me.cboASK_ActionMode.HelpURL = Nothing
        Me.cboASK_ActionMode.Items.Add("Add SKU")
        Me.cboASK_ActionMode.Items.Add("Remove SKU")
        Me.cboASK_ActionMode.Location = New System.Drawing.Point(7, 215)
        Me.cboASK_ActionMode.Name = "cboASK_ActionMode"
        Me.cboASK_ActionMode.Size = New System.Drawing.Size(100, 22)
        Me.cboASK_ActionMode.TabIndex = 201
        Me.cboASK_ActionMode.Tag_Validating = ""
        '
        'lblAP_Client
        '
        Me.lblAP_Client.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblAP_Client.HelpCaption = Nothing
        Me.lblAP_Client.HelpURL = Nothing
        Me.lblAP_Client.Location = New System.Drawing.Point(4, 53)
        Me.lblAP_Client.Name = "lblAP_Client"
        Me.lblAP_Client.Size = New System.Drawing.Size(74, 19)
        Me.lblAP_Client.Text = "Client"
        Me.lblAP_Client.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnASK_PostSKUList
        '
        Me.btnASK_PostSKUList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnASK_PostSKUList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnASK_PostSKUList.HelpCaption = Nothing
        Me.btnASK_PostSKUList.HelpURL = Nothing
        Me.btnASK_PostSKUList.Location = New System.Drawing.Point(131, 217)
        Me.btnASK_PostSKUList.Name = "btnASK_PostSKUList"
        Me.btnASK_PostSKUList.Size = New System.Drawing.Size(102, 20)
        Me.btnASK_PostSKUList.TabIndex = 196
        Me.btnASK_PostSKUList.Text = "Post SKU List"
        '
        'CsLabel1
        '
        Me.CsLabel1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel1.HelpCaption = Nothing
        Me.CsLabel1.HelpURL = Nothing
        Me.CsLabel1.Location = New System.Drawing.Point(5, 78)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel1.Text = "SKU"
        Me.CsLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lvwASK_Listview
        '
        Me.lvwASK_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwASK_Listview.Location = New System.Drawing.Point(5, 103)
        Me.lvwASK_Listview.Name = "lvwASK_Listview"
        Me.lvwASK_Listview.Size = New System.Drawing.Size(230, 108)
        Me.lvwASK_Listview.TabIndex = 192
        Me.lvwASK_Listview.View = System.Windows.Forms.View.Details
        '
        'txtASK_SKUNo
        '
        Me.txtASK_SKUNo.BackColor = System.Drawing.Color.White
        Me.txtASK_SKUNo.EscCodeEnabled = False
        Me.txtASK_SKUNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtASK_SKUNo.HelpCaption = Nothing
        Me.txtASK_SKUNo.HelpURL = Nothing
        Me.txtASK_SKUNo.Location = New System.Drawing.Point(84, 78)
        Me.txtASK_SKUNo.Name = "txtASK_SKUNo"
        Me.txtASK_SKUNo.Size = New System.Drawing.Size(153, 19)
        Me.txtASK_SKUNo.TabIndex = 93
        Me.txtASK_SKUNo.Tag_Validating = ""
        '
        'txtASK_Client
        '
        Me.txtASK_Client.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtASK_Client.EscCodeEnabled = False
        Me.txtASK_Client.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtASK_Client.HelpCaption = Nothing
        Me.txtASK_Client.HelpURL = Nothing
        Me.txtASK_Client.Location = New System.Drawing.Point(84, 53)
        Me.txtASK_Client.Name = "txtASK_Client"
        Me.txtASK_Client.ReadOnly = True
        Me.txtASK_Client.Size = New System.Drawing.Size(153, 19)
        Me.txtASK_Client.TabIndex = 91
        Me.txtASK_Client.Tag_Validating = ""
        '
        'txtASK_SourcePalletNo
        '
        Me.txtASK_SourcePalletNo.BackColor = System.Drawing.Color.White
        Me.txtASK_SourcePalletNo.EscCodeEnabled = False
        Me.txtASK_SourcePalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtASK_SourcePalletNo.HelpCaption = Nothing
        Me.txtASK_SourcePalletNo.HelpURL = Nothing
        Me.txtASK_SourcePalletNo.Location = New System.Drawing.Point(84, 28)
        Me.txtASK_SourcePalletNo.Name = "txtASK_SourcePalletNo"
        Me.txtASK_SourcePalletNo.Size = New System.Drawing.Size(153, 19)
        Me.txtASK_SourcePalletNo.TabIndex = 89
        Me.txtASK_SourcePalletNo.Tag_Validating = ""
        '
        'txtASK_SourceLocation
        '
        Me.txtASK_SourceLocation.BackColor = System.Drawing.Color.White
        Me.txtASK_SourceLocation.EscCodeEnabled = False
        Me.txtASK_SourceLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtASK_SourceLocation.HelpCaption = Nothing
        Me.txtASK_SourceLocation.HelpURL = Nothing
        Me.txtASK_SourceLocation.Location = New System.Drawing.Point(84, 3)
        Me.txtASK_SourceLocation.Name = "txtASK_SourceLocation"
        Me.txtASK_SourceLocation.Size = New System.Drawing.Size(153, 19)
        Me.txtASK_SourceLocation.TabIndex = 87
        Me.txtASK_SourceLocation.Tag_Validating = ""
        '
        'btnASK_SourcePalletNo
        '
        Me.btnASK_SourcePalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnASK_SourcePalletNo.HelpCaption = Nothing
        Me.btnASK_SourcePalletNo.HelpURL = Nothing
        Me.btnASK_SourcePalletNo.Location = New System.Drawing.Point(4, 28)
        Me.btnASK_SourcePalletNo.Name = "btnASK_SourcePalletNo"
        Me.btnASK_SourcePalletNo.Size = New System.Drawing.Size(74, 19)
        Me.btnASK_SourcePalletNo.TabIndex = 90
        Me.btnASK_SourcePalletNo.Text = "Source Plt"
        '
        'btnASK_SourceLocation
        '
        Me.btnASK_SourceLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnASK_SourceLocation.HelpCaption = Nothing
        Me.btnASK_SourceLocation.HelpURL = Nothing
        Me.btnASK_SourceLocation.Location = New System.Drawing.Point(3, 3)
        Me.btnASK_SourceLocation.Name = "btnASK_SourceLocation"
        Me.btnASK_SourceLocation.Size = New System.Drawing.Size(74, 19)
        Me.btnASK_SourceLocation.TabIndex = 88
        Me.btnASK_SourceLocation.Text = "Source Loc"
        '
        'tabAddPallet
        '
        Me.tabAddPallet.Controls.Add(Me.btnAP_PickItem)
        Me.tabAddPallet.Controls.Add(Me.btnAP_PickPallet)
        Me.tabAddPallet.Controls.Add(Me.lblAP_SourcePalletContents)
        Me.tabAddPallet.Controls.Add(Me.lvwAP_ListView)
        Me.tabAddPallet.Controls.Add(Me.txtAP_SourcePalletNo)
        Me.tabAddPallet.Controls.Add(Me.txtAP_SourceLocation)
        Me.tabAddPallet.Controls.Add(Me.btnAP_SourcePalletNo)
        Me.tabAddPallet.Controls.Add(Me.btnAP_SourceLocation)
        Me.tabAddPallet.Location = New System.Drawing.Point(0, 0)
        Me.tabAddPallet.Name = "tabAddPallet"
        Me.tabAddPallet.Size = New System.Drawing.Size(232, 242)
        Me.tabAddPallet.Tag = "Add Pallet"
        Me.tabAddPallet.Text = "Pallet"
        '
        'btnAP_PickItem
        '
        Me.btnAP_PickItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAP_PickItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnAP_PickItem.HelpCaption = Nothing
        Me.btnAP_PickItem.HelpURL = Nothing
        Me.btnAP_PickItem.Location = New System.Drawing.Point(142, 222)
        Me.btnAP_PickItem.Name = "btnAP_PickItem"
        Me.btnAP_PickItem.Size = New System.Drawing.Size(83, 20)
        Me.btnAP_PickItem.TabIndex = 195
        Me.btnAP_PickItem.Text = "Pick Item"
        '
        'btnAP_PickPallet
        '
        Me.btnAP_PickPallet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAP_PickPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnAP_PickPallet.HelpCaption = Nothing
        Me.btnAP_PickPallet.HelpURL = Nothing
        Me.btnAP_PickPallet.Location = New System.Drawing.Point(146, 51)
        Me.btnAP_PickPallet.Name = "btnAP_PickPallet"
        Me.btnAP_PickPallet.Size = New System.Drawing.Size(83, 20)
        Me.btnAP_PickPallet.TabIndex = 194
        Me.btnAP_PickPallet.Text = "Pick Pallet"
        '
        'lblAP_SourcePalletContents
        '
        Me.lblAP_SourcePalletContents.HelpCaption = Nothing
        Me.lblAP_SourcePalletContents.HelpURL = Nothing
        Me.lblAP_SourcePalletContents.Location = New System.Drawing.Point(8, 52)
        Me.lblAP_SourcePalletContents.Name = "lblAP_SourcePalletContents"
        Me.lblAP_SourcePalletContents.Size = New System.Drawing.Size(140, 19)
        Me.lblAP_SourcePalletContents.Text = "Source Pallet Contents"
        '
        'lvwAP_ListView
        '
        Me.lvwAP_ListView.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwAP_ListView.Location = New System.Drawing.Point(4, 77)
        Me.lvwAP_ListView.Name = "lvwAP_ListView"
        Me.lvwAP_ListView.Size = New System.Drawing.Size(230, 144)
        Me.lvwAP_ListView.TabIndex = 191
        Me.lvwAP_ListView.View = System.Windows.Forms.View.Details
        '
        'txtAP_SourcePalletNo
        '
        Me.txtAP_SourcePalletNo.BackColor = System.Drawing.Color.White
        Me.txtAP_SourcePalletNo.EscCodeEnabled = False
        Me.txtAP_SourcePalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAP_SourcePalletNo.HelpCaption = Nothing
        Me.txtAP_SourcePalletNo.HelpURL = Nothing
        Me.txtAP_SourcePalletNo.Location = New System.Drawing.Point(84, 28)
        Me.txtAP_SourcePalletNo.Name = "txtAP_SourcePalletNo"
        Me.txtAP_SourcePalletNo.Size = New System.Drawing.Size(153, 19)
        Me.txtAP_SourcePalletNo.TabIndex = 85
        Me.txtAP_SourcePalletNo.Tag_Validating = ""
        '
        'txtAP_SourceLocation
        '
        Me.txtAP_SourceLocation.BackColor = System.Drawing.Color.White
        Me.txtAP_SourceLocation.EscCodeEnabled = False
        Me.txtAP_SourceLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAP_SourceLocation.HelpCaption = Nothing
        Me.txtAP_SourceLocation.HelpURL = Nothing
        Me.txtAP_SourceLocation.Location = New System.Drawing.Point(84, 3)
        Me.txtAP_SourceLocation.Name = "txtAP_SourceLocation"
        Me.txtAP_SourceLocation.Size = New System.Drawing.Size(153, 19)
        Me.txtAP_SourceLocation.TabIndex = 30
        Me.txtAP_SourceLocation.Tag_Validating = ""
        '
        'btnAP_SourcePalletNo
        '
        Me.btnAP_SourcePalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnAP_SourcePalletNo.HelpCaption = Nothing
        Me.btnAP_SourcePalletNo.HelpURL = Nothing
        Me.btnAP_SourcePalletNo.Location = New System.Drawing.Point(4, 28)
        Me.btnAP_SourcePalletNo.Name = "btnAP_SourcePalletNo"
        Me.btnAP_SourcePalletNo.Size = New System.Drawing.Size(74, 19)
        Me.btnAP_SourcePalletNo.TabIndex = 86
        Me.btnAP_SourcePalletNo.Text = "Source Plt"
        '
        'btnAP_SourceLocation
        '
        Me.btnAP_SourceLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnAP_SourceLocation.HelpCaption = Nothing
        Me.btnAP_SourceLocation.HelpURL = Nothing
        Me.btnAP_SourceLocation.Location = New System.Drawing.Point(3, 3)
        Me.btnAP_SourceLocation.Name = "btnAP_SourceLocation"
        Me.btnAP_SourceLocation.Size = New System.Drawing.Size(74, 19)
        Me.btnAP_SourceLocation.TabIndex = 31
        Me.btnAP_SourceLocation.Text = "Source Loc"
        '
        'tabPickedItems
        '
        Me.tabPickedItems.BackColor = System.Drawing.Color.Gold
        Me.tabPickedItems.Controls.Add(Me.CsLabel2)
        Me.tabPickedItems.Controls.Add(Me.txtPI_MobilePalletNo)
        Me.tabPickedItems.Controls.Add(Me.lblPI_MobilePalletNo)
        Me.tabPickedItems.Controls.Add(Me.lvwPI_Listview)
        Me.tabPickedItems.Location = New System.Drawing.Point(0, 0)
        Me.tabPickedItems.Name = "tabPickedItems"
        Me.tabPickedItems.Size = New System.Drawing.Size(232, 242)
        Me.tabPickedItems.Tag = "Picked Items"
        Me.tabPickedItems.Text = "P. Items"
        '
        'CsLabel2
        '
        Me.CsLabel2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CsLabel2.HelpCaption = Nothing
        Me.CsLabel2.HelpURL = Nothing
        Me.CsLabel2.Location = New System.Drawing.Point(60, 223)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(101, 17)
        Me.CsLabel2.Text = "Picked Items "
        Me.CsLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtPI_MobilePalletNo
        '
        Me.txtPI_MobilePalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPI_MobilePalletNo.EscCodeEnabled = False
        Me.txtPI_MobilePalletNo.HelpCaption = Nothing
        Me.txtPI_MobilePalletNo.HelpURL = Nothing
        Me.txtPI_MobilePalletNo.Location = New System.Drawing.Point(72, 3)
        Me.txtPI_MobilePalletNo.Name = "txtPI_MobilePalletNo"
        Me.txtPI_MobilePalletNo.ReadOnly = True
        Me.txtPI_MobilePalletNo.Size = New System.Drawing.Size(165, 21)
        Me.txtPI_MobilePalletNo.TabIndex = 114
        Me.txtPI_MobilePalletNo.Tag_Validating = ""
        '
        'lblPI_MobilePalletNo
        '
        Me.lblPI_MobilePalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblPI_MobilePalletNo.HelpCaption = Nothing
        Me.lblPI_MobilePalletNo.HelpURL = Nothing
        Me.lblPI_MobilePalletNo.Location = New System.Drawing.Point(7, 4)
        Me.lblPI_MobilePalletNo.Name = "lblPI_MobilePalletNo"
        Me.lblPI_MobilePalletNo.Size = New System.Drawing.Size(68, 21)
        Me.lblPI_MobilePalletNo.Text = "Mobile Plt #"
        '
        'lvwPI_Listview
        '
        Me.lvwPI_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwPI_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwPI_Listview.FullRowSelect = True
        Me.lvwPI_Listview.Location = New System.Drawing.Point(0, 29)
        Me.lvwPI_Listview.Name = "lvwPI_Listview"
        Me.lvwPI_Listview.Size = New System.Drawing.Size(232, 187)
        Me.lvwPI_Listview.TabIndex = 109
        Me.lvwPI_Listview.View = System.Windows.Forms.View.Details
        '
        'tabStopRelocate
        '
        Me.tabStopRelocate.BackColor = System.Drawing.Color.Gold
        Me.tabStopRelocate.Controls.Add(Me.btnSp_EndRelocate)
        Me.tabStopRelocate.Controls.Add(Me.btnSp_DestLocation)
        Me.tabStopRelocate.Controls.Add(Me.txtSp_DestLocation)
        Me.tabStopRelocate.Location = New System.Drawing.Point(0, 0)
        Me.tabStopRelocate.Name = "tabStopRelocate"
        Me.tabStopRelocate.Size = New System.Drawing.Size(232, 242)
        Me.tabStopRelocate.Tag = "Stop Relocate"
        Me.tabStopRelocate.Text = "Stop"
        '
        'btnSp_EndRelocate
        '
        Me.btnSp_EndRelocate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnSp_EndRelocate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSp_EndRelocate.HelpCaption = Nothing
        Me.btnSp_EndRelocate.HelpURL = Nothing
        Me.btnSp_EndRelocate.Location = New System.Drawing.Point(43, 158)
        Me.btnSp_EndRelocate.Name = "btnSp_EndRelocate"
        Me.btnSp_EndRelocate.Size = New System.Drawing.Size(129, 26)
        Me.btnSp_EndRelocate.TabIndex = 146
        Me.btnSp_EndRelocate.Text = "End Relocate"
        '
        'btnSp_DestLocation
        '
        Me.btnSp_DestLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSp_DestLocation.HelpCaption = Nothing
        Me.btnSp_DestLocation.HelpURL = Nothing
        Me.btnSp_DestLocation.Location = New System.Drawing.Point(6, 35)
        Me.btnSp_DestLocation.Name = "btnSp_DestLocation"
        Me.btnSp_DestLocation.Size = New System.Drawing.Size(73, 19)
        Me.btnSp_DestLocation.TabIndex = 145
        Me.btnSp_DestLocation.Text = "Dest Loc"
        '
        'txtSp_DestLocation
        '
        Me.txtSp_DestLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSp_DestLocation.BackColor = System.Drawing.Color.White
        Me.txtSp_DestLocation.EscCodeEnabled = False
        Me.txtSp_DestLocation.HelpCaption = Nothing
        Me.txtSp_DestLocation.HelpURL = Nothing
        Me.txtSp_DestLocation.Location = New System.Drawing.Point(86, 35)
        Me.txtSp_DestLocation.Name = "txtSp_DestLocation"
        Me.txtSp_DestLocation.Size = New System.Drawing.Size(136, 21)
        Me.txtSp_DestLocation.TabIndex = 144
        Me.txtSp_DestLocation.Tag_Validating = ""
        '
        'tabStartRelocate
        '
        Me.tabStartRelocate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tabStartRelocate.Controls.Add(Me.PanelB)
        Me.tabStartRelocate.Controls.Add(Me.PanelA)
        Me.tabStartRelocate.Controls.Add(Me.btnSt_BeginRelocate)
        Me.tabStartRelocate.Controls.Add(Me.lblSt_MobileLocation)
        Me.tabStartRelocate.Controls.Add(Me.lblSt_Warehouse)
        Me.tabStartRelocate.Controls.Add(Me.txtSt_Warehouse)
        Me.tabStartRelocate.Controls.Add(Me.txtSt_MobileLocationStatus)
        Me.tabStartRelocate.Controls.Add(Me.txtSt_MobileLocation)
        Me.tabStartRelocate.Controls.Add(Me.lblSt_MobileLocationStatus)
        Me.tabStartRelocate.Location = New System.Drawing.Point(0, 0)
        Me.tabStartRelocate.Name = "tabStartRelocate"
        Me.tabStartRelocate.Size = New System.Drawing.Size(240, 245)
        Me.tabStartRelocate.Tag = "Start Relocate"
        Me.tabStartRelocate.Text = "Start"
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelB.Location = New System.Drawing.Point(177, 211)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(56, 31)
        '
        'PanelA
        '
        Me.PanelA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelA.Location = New System.Drawing.Point(7, 211)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(62, 31)
        '
        'btnSt_BeginRelocate
        '
        Me.btnSt_BeginRelocate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnSt_BeginRelocate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSt_BeginRelocate.HelpCaption = Nothing
        Me.btnSt_BeginRelocate.HelpURL = Nothing
        Me.btnSt_BeginRelocate.Location = New System.Drawing.Point(47, 158)
        Me.btnSt_BeginRelocate.Name = "btnSt_BeginRelocate"
        Me.btnSt_BeginRelocate.Size = New System.Drawing.Size(129, 26)
        Me.btnSt_BeginRelocate.TabIndex = 154
        Me.btnSt_BeginRelocate.Text = "Begin Relocate"
        '
        'lblSt_MobileLocation
        '
        Me.lblSt_MobileLocation.HelpCaption = Nothing
        Me.lblSt_MobileLocation.HelpURL = Nothing
        Me.lblSt_MobileLocation.Location = New System.Drawing.Point(6, 35)
        Me.lblSt_MobileLocation.Name = "lblSt_MobileLocation"
        Me.lblSt_MobileLocation.Size = New System.Drawing.Size(74, 19)
        Me.lblSt_MobileLocation.Text = "Mob Loc"
        '
        'lblSt_Warehouse
        '
        Me.lblSt_Warehouse.HelpCaption = Nothing
        Me.lblSt_Warehouse.HelpURL = Nothing
        Me.lblSt_Warehouse.Location = New System.Drawing.Point(6, 8)
        Me.lblSt_Warehouse.Name = "lblSt_Warehouse"
        Me.lblSt_Warehouse.Size = New System.Drawing.Size(74, 21)
        Me.lblSt_Warehouse.Text = "Warehouse"
        '
        'txtSt_Warehouse
        '
        Me.txtSt_Warehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSt_Warehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSt_Warehouse.EscCodeEnabled = False
        Me.txtSt_Warehouse.HelpCaption = Nothing
        Me.txtSt_Warehouse.HelpURL = Nothing
        Me.txtSt_Warehouse.Location = New System.Drawing.Point(86, 8)
        Me.txtSt_Warehouse.Name = "txtSt_Warehouse"
        Me.txtSt_Warehouse.ReadOnly = True
        Me.txtSt_Warehouse.Size = New System.Drawing.Size(143, 21)
        Me.txtSt_Warehouse.TabIndex = 150
        Me.txtSt_Warehouse.Tag_Validating = ""
        '
        'txtSt_MobileLocationStatus
        '
        Me.txtSt_MobileLocationStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSt_MobileLocationStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSt_MobileLocationStatus.EscCodeEnabled = False
        Me.txtSt_MobileLocationStatus.HelpCaption = Nothing
        Me.txtSt_MobileLocationStatus.HelpURL = Nothing
        Me.txtSt_MobileLocationStatus.Location = New System.Drawing.Point(86, 62)
        Me.txtSt_MobileLocationStatus.Name = "txtSt_MobileLocationStatus"
        Me.txtSt_MobileLocationStatus.ReadOnly = True
        Me.txtSt_MobileLocationStatus.Size = New System.Drawing.Size(143, 21)
        Me.txtSt_MobileLocationStatus.TabIndex = 149
        Me.txtSt_MobileLocationStatus.Tag_Validating = ""
        '
        'txtSt_MobileLocation
        '
        Me.txtSt_MobileLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSt_MobileLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSt_MobileLocation.EscCodeEnabled = False
        Me.txtSt_MobileLocation.HelpCaption = Nothing
        Me.txtSt_MobileLocation.HelpURL = Nothing
        Me.txtSt_MobileLocation.Location = New System.Drawing.Point(86, 35)
        Me.txtSt_MobileLocation.Name = "txtSt_MobileLocation"
        Me.txtSt_MobileLocation.ReadOnly = True
        Me.txtSt_MobileLocation.Size = New System.Drawing.Size(144, 21)
        Me.txtSt_MobileLocation.TabIndex = 148
        Me.txtSt_MobileLocation.Tag_Validating = ""
        '
        'lblSt_MobileLocationStatus
        '
        Me.lblSt_MobileLocationStatus.HelpCaption = Nothing
        Me.lblSt_MobileLocationStatus.HelpURL = Nothing
        Me.lblSt_MobileLocationStatus.Location = New System.Drawing.Point(6, 62)
        Me.lblSt_MobileLocationStatus.Name = "lblSt_MobileLocationStatus"
        Me.lblSt_MobileLocationStatus.Size = New System.Drawing.Size(74, 19)
        Me.lblSt_MobileLocationStatus.Text = "Status"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabStartRelocate)
        Me.TabControl1.Controls.Add(Me.tabStopRelocate)
        Me.TabControl1.Controls.Add(Me.tabPickedItems)
        Me.TabControl1.Controls.Add(Me.tabAddPallet)
        Me.TabControl1.Controls.Add(Me.tabAddSKU)
        Me.TabControl1.Controls.Add(Me.tabAddSerial)
        Me.TabControl1.Controls.Add(Me.tabAddCarton)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 105
        '
        'frmRelocate2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmRelocate2"
        Me.Tag = "R2"
        Me.Text = "Relocate2"
        Me.tabAddCarton.ResumeLayout(False)
        Me.tabAddSerial.ResumeLayout(False)
        Me.tabAddSKU.ResumeLayout(False)
        Me.tabAddPallet.ResumeLayout(False)
        Me.tabPickedItems.ResumeLayout(False)
        Me.tabStopRelocate.ResumeLayout(False)
        Me.tabStartRelocate.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
