Partial Public Class frmRelocate
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnL_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnL_Details = New WMS_RF3_ControlLibrary.CSButton
        Me.btnL_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.lblL_Warehouse = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtStatusMessage = New WMS_RF3_ControlLibrary.CSTextBox
        Me.chkP_Grade = New System.Windows.Forms.CheckBox
        Me.btnP_Grade = New WMS_RF3_ControlLibrary.CSButton
        Me.txtP_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtL_Warehouse = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtL_DestinationLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtL_SourceLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtL_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnPalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.chkPrintLabel = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabLocation = New System.Windows.Forms.TabPage
        Me.pnlL_Destination = New System.Windows.Forms.Panel
        Me.lblL_DestinationQtyStatus = New System.Windows.Forms.Label
        Me.btnL_GetDestinationInventory = New WMS_RF3_ControlLibrary.CSButton
        Me.btnL_DestinationLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.pnlL_Source = New System.Windows.Forms.Panel
        Me.lblL_SourceQtyStatus = New System.Windows.Forms.Label
        Me.btnL_GetSourceInventory = New WMS_RF3_ControlLibrary.CSButton
        Me.btnL_SourceLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.btnL_RelocateLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.tabPallet = New System.Windows.Forms.TabPage
        Me.pnlP_Source = New System.Windows.Forms.Panel
        Me.btnP_SourceMoveToDestination = New System.Windows.Forms.Button
        Me.lvwP_Source = New System.Windows.Forms.ListView
        Me.pnlP_Destination = New System.Windows.Forms.Panel
        Me.btnP_DestinationAddPallet = New WMS_RF3_ControlLibrary.CSButton
        Me.txtP_DestinationPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwP_Destination = New System.Windows.Forms.ListView
        Me.rbP_Destination = New System.Windows.Forms.RadioButton
        Me.rbP_Source = New System.Windows.Forms.RadioButton
        Me.tabItem = New System.Windows.Forms.TabPage
        Me.pnlI_Source = New System.Windows.Forms.Panel
        Me.txtI_SourceQtyToMove = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.btnI_SourceGetPalletItems = New WMS_RF3_ControlLibrary.CSButton
        Me.txtI_SourcePalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnI_SourceMoveToDestination = New System.Windows.Forms.Button
        Me.lvwI_Source = New System.Windows.Forms.ListView
        Me.pnlI_Destination = New System.Windows.Forms.Panel
        Me.btnI_DestinationNewPalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnI_DestinationGetPalletItems = New WMS_RF3_ControlLibrary.CSButton
        Me.txtI_DestinationPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwI_Destination = New System.Windows.Forms.ListView
        Me.btnI_Grade = New WMS_RF3_ControlLibrary.CSButton
        Me.txtI_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.chkI_Grade = New System.Windows.Forms.CheckBox
        Me.rbI_Destination = New System.Windows.Forms.RadioButton
        Me.rbI_Source = New System.Windows.Forms.RadioButton
        Me.tabSerial = New System.Windows.Forms.TabPage
        Me.pnlS_Destination = New System.Windows.Forms.Panel
        Me.btnS_DestinationAddSerial = New WMS_RF3_ControlLibrary.CSButton
        Me.txtS_DestinationSerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnS_DestinationNewPalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnS_DestinationGetPalletSerials = New WMS_RF3_ControlLibrary.CSButton
        Me.txtS_DestinationPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lvwS_Destination = New System.Windows.Forms.ListView
        Me.pnlS_Source = New System.Windows.Forms.Panel
        Me.btnS_SourceGetPalletSerials = New WMS_RF3_ControlLibrary.CSButton
        Me.txtS_SourcePalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnS_SourceMoveToDestination = New System.Windows.Forms.Button
        Me.lvwS_Source = New System.Windows.Forms.ListView
        Me.btnS_Grade = New WMS_RF3_ControlLibrary.CSButton
        Me.txtS_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.chkS_Grade = New System.Windows.Forms.CheckBox
        Me.rbS_Destination = New System.Windows.Forms.RadioButton
        Me.rbS_Source = New System.Windows.Forms.RadioButton
        Me.tabCarton = New System.Windows.Forms.TabPage
        Me.tabOthers = New System.Windows.Forms.TabPage
        Me.PanelA.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabLocation.SuspendLayout()
        Me.pnlL_Destination.SuspendLayout()
        Me.pnlL_Source.SuspendLayout()
        Me.tabPallet.SuspendLayout()
        Me.pnlP_Source.SuspendLayout()
        Me.pnlP_Destination.SuspendLayout()
        Me.tabItem.SuspendLayout()
        Me.pnlI_Source.SuspendLayout()
        Me.pnlI_Destination.SuspendLayout()
        Me.tabSerial.SuspendLayout()
        Me.pnlS_Destination.SuspendLayout()
        Me.pnlS_Source.SuspendLayout()
        Me.tabOthers.SuspendLayout()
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
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnL_Clear)
        Me.PanelA.Location = New System.Drawing.Point(8, 202)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(62, 31)
        '
        'btnL_Clear
        '
        Me.btnL_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnL_Clear.HelpCaption = Nothing
        Me.btnL_Clear.HelpURL = Nothing
        Me.btnL_Clear.Location = New System.Drawing.Point(3, 2)
        Me.btnL_Clear.Name = "btnL_Clear"
        Me.btnL_Clear.Size = New System.Drawing.Size(50, 26)
        Me.btnL_Clear.TabIndex = 21
        Me.btnL_Clear.Text = "Clear"
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnL_Details)
        Me.PanelB.Location = New System.Drawing.Point(181, 202)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(56, 31)
        '
        'btnL_Details
        '
        Me.btnL_Details.Enabled = False
        Me.btnL_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnL_Details.HelpCaption = Nothing
        Me.btnL_Details.HelpURL = Nothing
        Me.btnL_Details.Location = New System.Drawing.Point(4, 2)
        Me.btnL_Details.Name = "btnL_Details"
        Me.btnL_Details.Size = New System.Drawing.Size(49, 26)
        Me.btnL_Details.TabIndex = 23
        Me.btnL_Details.Text = "Details"
        Me.btnL_Details.Visible = False
        '
        'btnL_Client
        '
        Me.btnL_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnL_Client.HelpCaption = Nothing
        Me.btnL_Client.HelpURL = Nothing
        Me.btnL_Client.Location = New System.Drawing.Point(5, 3)
        Me.btnL_Client.Name = "btnL_Client"
        Me.btnL_Client.Size = New System.Drawing.Size(73, 20)
        Me.btnL_Client.TabIndex = 26
        Me.btnL_Client.Text = "Client"
        '
        'lblL_Warehouse
        '
        Me.lblL_Warehouse.HelpCaption = Nothing
        Me.lblL_Warehouse.HelpURL = Nothing
        Me.lblL_Warehouse.Location = New System.Drawing.Point(4, 30)
        Me.lblL_Warehouse.Name = "lblL_Warehouse"
        Me.lblL_Warehouse.Size = New System.Drawing.Size(74, 21)
        Me.lblL_Warehouse.Text = "Warehouse"
        '
        'txtStatusMessage
        '
        Me.txtStatusMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtStatusMessage.EscCodeEnabled = False
        Me.txtStatusMessage.HelpCaption = Nothing
        Me.txtStatusMessage.HelpURL = Nothing
        Me.txtStatusMessage.Location = New System.Drawing.Point(9, 180)
        Me.txtStatusMessage.Multiline = True
        Me.txtStatusMessage.Name = "txtStatusMessage"
        Me.txtStatusMessage.ReadOnly = True
        Me.txtStatusMessage.Size = New System.Drawing.Size(227, 48)
        Me.txtStatusMessage.TabIndex = 68
        Me.txtStatusMessage.Tag_Validating = ""
        Me.txtStatusMessage.Text2 = ""
        '
        'chkP_Grade
        '
        Me.chkP_Grade.Location = New System.Drawing.Point(5, 220)
        Me.chkP_Grade.Name = "chkP_Grade"
        Me.chkP_Grade.Size = New System.Drawing.Size(23, 20)
        Me.chkP_Grade.TabIndex = 75
        '
        'btnP_Grade
        '
        Me.btnP_Grade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnP_Grade.HelpCaption = Nothing
        Me.btnP_Grade.HelpURL = Nothing
        Me.btnP_Grade.Location = New System.Drawing.Point(34, 220)
        Me.btnP_Grade.Name = "btnP_Grade"
        Me.btnP_Grade.Size = New System.Drawing.Size(45, 20)
        Me.btnP_Grade.TabIndex = 84
        Me.btnP_Grade.Text = "Grade"
        '
        'txtP_Grade
        '
        Me.txtP_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtP_Grade.BackColor = System.Drawing.Color.White
        Me.txtP_Grade.EscCodeEnabled = False
        Me.txtP_Grade.HelpCaption = Nothing
        Me.txtP_Grade.HelpURL = Nothing
        Me.txtP_Grade.Location = New System.Drawing.Point(85, 220)
        Me.txtP_Grade.Name = "txtP_Grade"
        Me.txtP_Grade.Size = New System.Drawing.Size(148, 21)
        Me.txtP_Grade.TabIndex = 83
        Me.txtP_Grade.Tag_Validating = ""
        Me.txtP_Grade.Text2 = ""
        '
        'txtL_Warehouse
        '
        Me.txtL_Warehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtL_Warehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtL_Warehouse.EscCodeEnabled = False
        Me.txtL_Warehouse.HelpCaption = Nothing
        Me.txtL_Warehouse.HelpURL = Nothing
        Me.txtL_Warehouse.Location = New System.Drawing.Point(84, 30)
        Me.txtL_Warehouse.Name = "txtL_Warehouse"
        Me.txtL_Warehouse.ReadOnly = True
        Me.txtL_Warehouse.Size = New System.Drawing.Size(153, 21)
        Me.txtL_Warehouse.TabIndex = 2
        Me.txtL_Warehouse.Tag_Validating = ""
        Me.txtL_Warehouse.Text2 = ""
        '
        'txtL_DestinationLocation
        '
        Me.txtL_DestinationLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtL_DestinationLocation.EscCodeEnabled = False
        Me.txtL_DestinationLocation.HelpCaption = Nothing
        Me.txtL_DestinationLocation.HelpURL = Nothing
        Me.txtL_DestinationLocation.Location = New System.Drawing.Point(84, 3)
        Me.txtL_DestinationLocation.Name = "txtL_DestinationLocation"
        Me.txtL_DestinationLocation.Size = New System.Drawing.Size(153, 21)
        Me.txtL_DestinationLocation.TabIndex = 2
        Me.txtL_DestinationLocation.Tag_Validating = ""
        Me.txtL_DestinationLocation.Text2 = ""
        '
        'txtL_SourceLocation
        '
        Me.txtL_SourceLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtL_SourceLocation.BackColor = System.Drawing.Color.White
        Me.txtL_SourceLocation.EscCodeEnabled = False
        Me.txtL_SourceLocation.HelpCaption = Nothing
        Me.txtL_SourceLocation.HelpURL = Nothing
        Me.txtL_SourceLocation.Location = New System.Drawing.Point(84, 3)
        Me.txtL_SourceLocation.Name = "txtL_SourceLocation"
        Me.txtL_SourceLocation.Size = New System.Drawing.Size(153, 21)
        Me.txtL_SourceLocation.TabIndex = 1
        Me.txtL_SourceLocation.Tag_Validating = ""
        Me.txtL_SourceLocation.Text2 = ""
        '
        'txtPalletNo
        '
        Me.txtPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPalletNo.BackColor = System.Drawing.Color.White
        Me.txtPalletNo.EscCodeEnabled = False
        Me.txtPalletNo.HelpCaption = Nothing
        Me.txtPalletNo.HelpURL = Nothing
        Me.txtPalletNo.Location = New System.Drawing.Point(83, 25)
        Me.txtPalletNo.Name = "txtPalletNo"
        Me.txtPalletNo.Size = New System.Drawing.Size(185, 21)
        Me.txtPalletNo.TabIndex = 1
        Me.txtPalletNo.Tag_Validating = ""
        Me.txtPalletNo.Text2 = ""
        '
        'txtL_Client
        '
        Me.txtL_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtL_Client.EscCodeEnabled = False
        Me.txtL_Client.HelpCaption = Nothing
        Me.txtL_Client.HelpURL = Nothing
        Me.txtL_Client.Location = New System.Drawing.Point(84, 3)
        Me.txtL_Client.Name = "txtL_Client"
        Me.txtL_Client.Size = New System.Drawing.Size(153, 21)
        Me.txtL_Client.TabIndex = 0
        Me.txtL_Client.Tag_Validating = ""
        Me.txtL_Client.Text2 = ""
        '
        'btnPalletNo
        '
        Me.btnPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnPalletNo.HelpCaption = Nothing
        Me.btnPalletNo.HelpURL = Nothing
        Me.btnPalletNo.Location = New System.Drawing.Point(5, 25)
        Me.btnPalletNo.Name = "btnPalletNo"
        Me.btnPalletNo.Size = New System.Drawing.Size(65, 20)
        Me.btnPalletNo.TabIndex = 91
        Me.btnPalletNo.Text = "Pallet"
        '
        'chkPrintLabel
        '
        Me.chkPrintLabel.Location = New System.Drawing.Point(5, 154)
        Me.chkPrintLabel.Name = "chkPrintLabel"
        Me.chkPrintLabel.Size = New System.Drawing.Size(116, 19)
        Me.chkPrintLabel.TabIndex = 99
        Me.chkPrintLabel.Text = "Print Label"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabLocation)
        Me.TabControl1.Controls.Add(Me.tabPallet)
        Me.TabControl1.Controls.Add(Me.tabItem)
        Me.TabControl1.Controls.Add(Me.tabSerial)
        Me.TabControl1.Controls.Add(Me.tabCarton)
        Me.TabControl1.Controls.Add(Me.tabOthers)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 105
        '
        'tabLocation
        '
        Me.tabLocation.Controls.Add(Me.pnlL_Destination)
        Me.tabLocation.Controls.Add(Me.pnlL_Source)
        Me.tabLocation.Controls.Add(Me.lblL_Warehouse)
        Me.tabLocation.Controls.Add(Me.txtL_Warehouse)
        Me.tabLocation.Controls.Add(Me.btnL_Client)
        Me.tabLocation.Controls.Add(Me.txtL_Client)
        Me.tabLocation.Controls.Add(Me.PanelB)
        Me.tabLocation.Controls.Add(Me.PanelA)
        Me.tabLocation.Controls.Add(Me.btnL_RelocateLocation)
        Me.tabLocation.Location = New System.Drawing.Point(0, 0)
        Me.tabLocation.Name = "tabLocation"
        Me.tabLocation.Size = New System.Drawing.Size(240, 245)
        Me.tabLocation.Text = "Location"
        '
        'pnlL_Destination
        '
        Me.pnlL_Destination.BackColor = System.Drawing.Color.Gold
        Me.pnlL_Destination.Controls.Add(Me.lblL_DestinationQtyStatus)
        Me.pnlL_Destination.Controls.Add(Me.btnL_GetDestinationInventory)
        Me.pnlL_Destination.Controls.Add(Me.btnL_DestinationLocation)
        Me.pnlL_Destination.Controls.Add(Me.txtL_DestinationLocation)
        Me.pnlL_Destination.Location = New System.Drawing.Point(0, 138)
        Me.pnlL_Destination.Name = "pnlL_Destination"
        Me.pnlL_Destination.Size = New System.Drawing.Size(239, 58)
        '
        'lblL_DestinationQtyStatus
        '
        Me.lblL_DestinationQtyStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblL_DestinationQtyStatus.Location = New System.Drawing.Point(17, 26)
        Me.lblL_DestinationQtyStatus.Name = "lblL_DestinationQtyStatus"
        Me.lblL_DestinationQtyStatus.Size = New System.Drawing.Size(61, 23)
        Me.lblL_DestinationQtyStatus.Text = "EMPTY"
        '
        'btnL_GetDestinationInventory
        '
        Me.btnL_GetDestinationInventory.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnL_GetDestinationInventory.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnL_GetDestinationInventory.HelpCaption = Nothing
        Me.btnL_GetDestinationInventory.HelpURL = Nothing
        Me.btnL_GetDestinationInventory.Location = New System.Drawing.Point(84, 26)
        Me.btnL_GetDestinationInventory.Name = "btnL_GetDestinationInventory"
        Me.btnL_GetDestinationInventory.Size = New System.Drawing.Size(153, 26)
        Me.btnL_GetDestinationInventory.TabIndex = 38
        Me.btnL_GetDestinationInventory.Text = "Get Dest Inventory"
        '
        'btnL_DestinationLocation
        '
        Me.btnL_DestinationLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnL_DestinationLocation.HelpCaption = Nothing
        Me.btnL_DestinationLocation.HelpURL = Nothing
        Me.btnL_DestinationLocation.Location = New System.Drawing.Point(3, 3)
        Me.btnL_DestinationLocation.Name = "btnL_DestinationLocation"
        Me.btnL_DestinationLocation.Size = New System.Drawing.Size(74, 20)
        Me.btnL_DestinationLocation.TabIndex = 30
        Me.btnL_DestinationLocation.Text = "Dest Loc"
        '
        'pnlL_Source
        '
        Me.pnlL_Source.BackColor = System.Drawing.Color.LightGreen
        Me.pnlL_Source.Controls.Add(Me.lblL_SourceQtyStatus)
        Me.pnlL_Source.Controls.Add(Me.btnL_GetSourceInventory)
        Me.pnlL_Source.Controls.Add(Me.btnL_SourceLocation)
        Me.pnlL_Source.Controls.Add(Me.txtL_SourceLocation)
        Me.pnlL_Source.Location = New System.Drawing.Point(0, 60)
        Me.pnlL_Source.Name = "pnlL_Source"
        Me.pnlL_Source.Size = New System.Drawing.Size(239, 62)
        '
        'lblL_SourceQtyStatus
        '
        Me.lblL_SourceQtyStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblL_SourceQtyStatus.Location = New System.Drawing.Point(17, 26)
        Me.lblL_SourceQtyStatus.Name = "lblL_SourceQtyStatus"
        Me.lblL_SourceQtyStatus.Size = New System.Drawing.Size(61, 23)
        Me.lblL_SourceQtyStatus.Text = "EMPTY"
        '
        'btnL_GetSourceInventory
        '
        Me.btnL_GetSourceInventory.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnL_GetSourceInventory.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnL_GetSourceInventory.HelpCaption = Nothing
        Me.btnL_GetSourceInventory.HelpURL = Nothing
        Me.btnL_GetSourceInventory.Location = New System.Drawing.Point(84, 30)
        Me.btnL_GetSourceInventory.Name = "btnL_GetSourceInventory"
        Me.btnL_GetSourceInventory.Size = New System.Drawing.Size(153, 26)
        Me.btnL_GetSourceInventory.TabIndex = 34
        Me.btnL_GetSourceInventory.Text = "Get Source Inventory"
        '
        'btnL_SourceLocation
        '
        Me.btnL_SourceLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnL_SourceLocation.HelpCaption = Nothing
        Me.btnL_SourceLocation.HelpURL = Nothing
        Me.btnL_SourceLocation.Location = New System.Drawing.Point(5, 3)
        Me.btnL_SourceLocation.Name = "btnL_SourceLocation"
        Me.btnL_SourceLocation.Size = New System.Drawing.Size(74, 20)
        Me.btnL_SourceLocation.TabIndex = 29
        Me.btnL_SourceLocation.Text = "Source Loc"
        '
        'btnL_RelocateLocation
        '
        Me.btnL_RelocateLocation.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnL_RelocateLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnL_RelocateLocation.HelpCaption = Nothing
        Me.btnL_RelocateLocation.HelpURL = Nothing
        Me.btnL_RelocateLocation.Location = New System.Drawing.Point(84, 202)
        Me.btnL_RelocateLocation.Name = "btnL_RelocateLocation"
        Me.btnL_RelocateLocation.Size = New System.Drawing.Size(74, 26)
        Me.btnL_RelocateLocation.TabIndex = 6
        Me.btnL_RelocateLocation.Text = "Relocate"
        '
        'tabPallet
        '
        Me.tabPallet.Controls.Add(Me.pnlP_Source)
        Me.tabPallet.Controls.Add(Me.pnlP_Destination)
        Me.tabPallet.Controls.Add(Me.rbP_Destination)
        Me.tabPallet.Controls.Add(Me.rbP_Source)
        Me.tabPallet.Controls.Add(Me.btnP_Grade)
        Me.tabPallet.Controls.Add(Me.txtP_Grade)
        Me.tabPallet.Controls.Add(Me.chkP_Grade)
        Me.tabPallet.Location = New System.Drawing.Point(0, 0)
        Me.tabPallet.Name = "tabPallet"
        Me.tabPallet.Size = New System.Drawing.Size(240, 245)
        Me.tabPallet.Text = "Pallet"
        '
        'pnlP_Source
        '
        Me.pnlP_Source.BackColor = System.Drawing.Color.LightGreen
        Me.pnlP_Source.Controls.Add(Me.btnP_SourceMoveToDestination)
        Me.pnlP_Source.Controls.Add(Me.lvwP_Source)
        Me.pnlP_Source.Location = New System.Drawing.Point(0, 36)
        Me.pnlP_Source.Name = "pnlP_Source"
        Me.pnlP_Source.Size = New System.Drawing.Size(120, 181)
        '
        'btnP_SourceMoveToDestination
        '
        Me.btnP_SourceMoveToDestination.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnP_SourceMoveToDestination.Location = New System.Drawing.Point(16, 150)
        Me.btnP_SourceMoveToDestination.Name = "btnP_SourceMoveToDestination"
        Me.btnP_SourceMoveToDestination.Size = New System.Drawing.Size(185, 20)
        Me.btnP_SourceMoveToDestination.TabIndex = 1
        Me.btnP_SourceMoveToDestination.Text = "Move to Dest Location"
        '
        'lvwP_Source
        '
        Me.lvwP_Source.Location = New System.Drawing.Point(0, 0)
        Me.lvwP_Source.Name = "lvwP_Source"
        Me.lvwP_Source.Size = New System.Drawing.Size(65, 137)
        Me.lvwP_Source.TabIndex = 0
        '
        'pnlP_Destination
        '
        Me.pnlP_Destination.BackColor = System.Drawing.Color.Gold
        Me.pnlP_Destination.Controls.Add(Me.btnP_DestinationAddPallet)
        Me.pnlP_Destination.Controls.Add(Me.txtP_DestinationPalletNo)
        Me.pnlP_Destination.Controls.Add(Me.lvwP_Destination)
        Me.pnlP_Destination.Location = New System.Drawing.Point(0, 36)
        Me.pnlP_Destination.Name = "pnlP_Destination"
        Me.pnlP_Destination.Size = New System.Drawing.Size(240, 181)
        '
        'btnP_DestinationAddPallet
        '
        Me.btnP_DestinationAddPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnP_DestinationAddPallet.HelpCaption = Nothing
        Me.btnP_DestinationAddPallet.HelpURL = Nothing
        Me.btnP_DestinationAddPallet.Location = New System.Drawing.Point(175, 150)
        Me.btnP_DestinationAddPallet.Name = "btnP_DestinationAddPallet"
        Me.btnP_DestinationAddPallet.Size = New System.Drawing.Size(45, 20)
        Me.btnP_DestinationAddPallet.TabIndex = 85
        Me.btnP_DestinationAddPallet.Text = "Add"
        '
        'txtP_DestinationPalletNo
        '
        Me.txtP_DestinationPalletNo.BackColor = System.Drawing.Color.White
        Me.txtP_DestinationPalletNo.EscCodeEnabled = False
        Me.txtP_DestinationPalletNo.HelpCaption = Nothing
        Me.txtP_DestinationPalletNo.HelpURL = Nothing
        Me.txtP_DestinationPalletNo.Location = New System.Drawing.Point(6, 150)
        Me.txtP_DestinationPalletNo.Name = "txtP_DestinationPalletNo"
        Me.txtP_DestinationPalletNo.Size = New System.Drawing.Size(165, 21)
        Me.txtP_DestinationPalletNo.TabIndex = 84
        Me.txtP_DestinationPalletNo.Tag_Validating = ""
        Me.txtP_DestinationPalletNo.Text2 = ""
        '
        'lvwP_Destination
        '
        Me.lvwP_Destination.Location = New System.Drawing.Point(0, 0)
        Me.lvwP_Destination.Name = "lvwP_Destination"
        Me.lvwP_Destination.Size = New System.Drawing.Size(72, 137)
        Me.lvwP_Destination.TabIndex = 0
        '
        'rbP_Destination
        '
        Me.rbP_Destination.Location = New System.Drawing.Point(136, 7)
        Me.rbP_Destination.Name = "rbP_Destination"
        Me.rbP_Destination.Size = New System.Drawing.Size(97, 18)
        Me.rbP_Destination.TabIndex = 2
        Me.rbP_Destination.TabStop = False
        Me.rbP_Destination.Text = "Dest Pallets"
        '
        'rbP_Source
        '
        Me.rbP_Source.Checked = True
        Me.rbP_Source.Location = New System.Drawing.Point(6, 7)
        Me.rbP_Source.Name = "rbP_Source"
        Me.rbP_Source.Size = New System.Drawing.Size(116, 18)
        Me.rbP_Source.TabIndex = 1
        Me.rbP_Source.Text = "Source Pallets"
        '
        'tabItem
        '
        Me.tabItem.Controls.Add(Me.pnlI_Source)
        Me.tabItem.Controls.Add(Me.pnlI_Destination)
        Me.tabItem.Controls.Add(Me.btnI_Grade)
        Me.tabItem.Controls.Add(Me.txtI_Grade)
        Me.tabItem.Controls.Add(Me.chkI_Grade)
        Me.tabItem.Controls.Add(Me.rbI_Destination)
        Me.tabItem.Controls.Add(Me.rbI_Source)
        Me.tabItem.Location = New System.Drawing.Point(0, 0)
        Me.tabItem.Name = "tabItem"
        Me.tabItem.Size = New System.Drawing.Size(240, 245)
        Me.tabItem.Text = "Item"
        '
        'pnlI_Source
        '
        Me.pnlI_Source.BackColor = System.Drawing.Color.LightGreen
        Me.pnlI_Source.Controls.Add(Me.txtI_SourceQtyToMove)
        Me.pnlI_Source.Controls.Add(Me.btnI_SourceGetPalletItems)
        Me.pnlI_Source.Controls.Add(Me.txtI_SourcePalletNo)
        Me.pnlI_Source.Controls.Add(Me.btnI_SourceMoveToDestination)
        Me.pnlI_Source.Controls.Add(Me.lvwI_Source)
        Me.pnlI_Source.Location = New System.Drawing.Point(0, 36)
        Me.pnlI_Source.Name = "pnlI_Source"
        Me.pnlI_Source.Size = New System.Drawing.Size(120, 181)
        '
        'txtI_SourceQtyToMove
        '
        Me.txtI_SourceQtyToMove.AllowNegative = False
        Me.txtI_SourceQtyToMove.AllowSpace = False
        Me.txtI_SourceQtyToMove.ClearIfInvalid = True
        Me.txtI_SourceQtyToMove.EscCodeEnabled = False
        Me.txtI_SourceQtyToMove.HelpCaption = Nothing
        Me.txtI_SourceQtyToMove.HelpURL = Nothing
        Me.txtI_SourceQtyToMove.Location = New System.Drawing.Point(152, 150)
        Me.txtI_SourceQtyToMove.Name = "txtI_SourceQtyToMove"
        Me.txtI_SourceQtyToMove.ShowInvalidNumericErrorMessage = True
        Me.txtI_SourceQtyToMove.Size = New System.Drawing.Size(66, 21)
        Me.txtI_SourceQtyToMove.TabIndex = 89
        Me.txtI_SourceQtyToMove.Tag_Validating = ""
        Me.txtI_SourceQtyToMove.Text2 = ""
        '
        'btnI_SourceGetPalletItems
        '
        Me.btnI_SourceGetPalletItems.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnI_SourceGetPalletItems.HelpCaption = Nothing
        Me.btnI_SourceGetPalletItems.HelpURL = Nothing
        Me.btnI_SourceGetPalletItems.Location = New System.Drawing.Point(174, 4)
        Me.btnI_SourceGetPalletItems.Name = "btnI_SourceGetPalletItems"
        Me.btnI_SourceGetPalletItems.Size = New System.Drawing.Size(45, 20)
        Me.btnI_SourceGetPalletItems.TabIndex = 88
        Me.btnI_SourceGetPalletItems.Text = "Get"
        '
        'txtI_SourcePalletNo
        '
        Me.txtI_SourcePalletNo.BackColor = System.Drawing.Color.White
        Me.txtI_SourcePalletNo.EscCodeEnabled = False
        Me.txtI_SourcePalletNo.HelpCaption = Nothing
        Me.txtI_SourcePalletNo.HelpURL = Nothing
        Me.txtI_SourcePalletNo.Location = New System.Drawing.Point(3, 4)
        Me.txtI_SourcePalletNo.Name = "txtI_SourcePalletNo"
        Me.txtI_SourcePalletNo.Size = New System.Drawing.Size(165, 21)
        Me.txtI_SourcePalletNo.TabIndex = 85
        Me.txtI_SourcePalletNo.Tag_Validating = ""
        Me.txtI_SourcePalletNo.Text2 = ""
        '
        'btnI_SourceMoveToDestination
        '
        Me.btnI_SourceMoveToDestination.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnI_SourceMoveToDestination.Location = New System.Drawing.Point(3, 150)
        Me.btnI_SourceMoveToDestination.Name = "btnI_SourceMoveToDestination"
        Me.btnI_SourceMoveToDestination.Size = New System.Drawing.Size(138, 20)
        Me.btnI_SourceMoveToDestination.TabIndex = 1
        Me.btnI_SourceMoveToDestination.Text = "Move to Dest Pallet"
        '
        'lvwI_Source
        '
        Me.lvwI_Source.Location = New System.Drawing.Point(0, 31)
        Me.lvwI_Source.Name = "lvwI_Source"
        Me.lvwI_Source.Size = New System.Drawing.Size(65, 106)
        Me.lvwI_Source.TabIndex = 0
        '
        'pnlI_Destination
        '
        Me.pnlI_Destination.BackColor = System.Drawing.Color.Gold
        Me.pnlI_Destination.Controls.Add(Me.btnI_DestinationNewPalletNo)
        Me.pnlI_Destination.Controls.Add(Me.btnI_DestinationGetPalletItems)
        Me.pnlI_Destination.Controls.Add(Me.txtI_DestinationPalletNo)
        Me.pnlI_Destination.Controls.Add(Me.lvwI_Destination)
        Me.pnlI_Destination.Location = New System.Drawing.Point(0, 36)
        Me.pnlI_Destination.Name = "pnlI_Destination"
        Me.pnlI_Destination.Size = New System.Drawing.Size(239, 181)
        '
        'btnI_DestinationNewPalletNo
        '
        Me.btnI_DestinationNewPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnI_DestinationNewPalletNo.HelpCaption = Nothing
        Me.btnI_DestinationNewPalletNo.HelpURL = Nothing
        Me.btnI_DestinationNewPalletNo.Location = New System.Drawing.Point(174, 4)
        Me.btnI_DestinationNewPalletNo.Name = "btnI_DestinationNewPalletNo"
        Me.btnI_DestinationNewPalletNo.Size = New System.Drawing.Size(20, 20)
        Me.btnI_DestinationNewPalletNo.TabIndex = 86
        Me.btnI_DestinationNewPalletNo.Text = "N"
        '
        'btnI_DestinationGetPalletItems
        '
        Me.btnI_DestinationGetPalletItems.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnI_DestinationGetPalletItems.HelpCaption = Nothing
        Me.btnI_DestinationGetPalletItems.HelpURL = Nothing
        Me.btnI_DestinationGetPalletItems.Location = New System.Drawing.Point(200, 4)
        Me.btnI_DestinationGetPalletItems.Name = "btnI_DestinationGetPalletItems"
        Me.btnI_DestinationGetPalletItems.Size = New System.Drawing.Size(34, 20)
        Me.btnI_DestinationGetPalletItems.TabIndex = 85
        Me.btnI_DestinationGetPalletItems.Text = "Get"
        '
        'txtI_DestinationPalletNo
        '
        Me.txtI_DestinationPalletNo.BackColor = System.Drawing.Color.White
        Me.txtI_DestinationPalletNo.EscCodeEnabled = False
        Me.txtI_DestinationPalletNo.HelpCaption = Nothing
        Me.txtI_DestinationPalletNo.HelpURL = Nothing
        Me.txtI_DestinationPalletNo.Location = New System.Drawing.Point(3, 4)
        Me.txtI_DestinationPalletNo.Name = "txtI_DestinationPalletNo"
        Me.txtI_DestinationPalletNo.Size = New System.Drawing.Size(165, 21)
        Me.txtI_DestinationPalletNo.TabIndex = 84
        Me.txtI_DestinationPalletNo.Tag_Validating = ""
        Me.txtI_DestinationPalletNo.Text2 = ""
        '
        'lvwI_Destination
        '
        Me.lvwI_Destination.Location = New System.Drawing.Point(0, 31)
        Me.lvwI_Destination.Name = "lvwI_Destination"
        Me.lvwI_Destination.Size = New System.Drawing.Size(72, 106)
        Me.lvwI_Destination.TabIndex = 0
        '
        'btnI_Grade
        '
        Me.btnI_Grade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnI_Grade.HelpCaption = Nothing
        Me.btnI_Grade.HelpURL = Nothing
        Me.btnI_Grade.Location = New System.Drawing.Point(34, 220)
        Me.btnI_Grade.Name = "btnI_Grade"
        Me.btnI_Grade.Size = New System.Drawing.Size(45, 20)
        Me.btnI_Grade.TabIndex = 87
        Me.btnI_Grade.Text = "Grade"
        '
        'txtI_Grade
        '
        Me.txtI_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtI_Grade.BackColor = System.Drawing.Color.White
        Me.txtI_Grade.EscCodeEnabled = False
        Me.txtI_Grade.HelpCaption = Nothing
        Me.txtI_Grade.HelpURL = Nothing
        Me.txtI_Grade.Location = New System.Drawing.Point(85, 220)
        Me.txtI_Grade.Name = "txtI_Grade"
        Me.txtI_Grade.Size = New System.Drawing.Size(148, 21)
        Me.txtI_Grade.TabIndex = 86
        Me.txtI_Grade.Tag_Validating = ""
        Me.txtI_Grade.Text2 = ""
        '
        'chkI_Grade
        '
        Me.chkI_Grade.Location = New System.Drawing.Point(5, 220)
        Me.chkI_Grade.Name = "chkI_Grade"
        Me.chkI_Grade.Size = New System.Drawing.Size(23, 20)
        Me.chkI_Grade.TabIndex = 85
        '
        'rbI_Destination
        '
        Me.rbI_Destination.Location = New System.Drawing.Point(136, 7)
        Me.rbI_Destination.Name = "rbI_Destination"
        Me.rbI_Destination.Size = New System.Drawing.Size(97, 18)
        Me.rbI_Destination.TabIndex = 4
        Me.rbI_Destination.TabStop = False
        Me.rbI_Destination.Text = "Dest Items"
        '
        'rbI_Source
        '
        Me.rbI_Source.Checked = True
        Me.rbI_Source.Location = New System.Drawing.Point(6, 7)
        Me.rbI_Source.Name = "rbI_Source"
        Me.rbI_Source.Size = New System.Drawing.Size(116, 18)
        Me.rbI_Source.TabIndex = 3
        Me.rbI_Source.Text = "Source Items"
        '
        'tabSerial
        '
        Me.tabSerial.Controls.Add(Me.pnlS_Destination)
        Me.tabSerial.Controls.Add(Me.pnlS_Source)
        Me.tabSerial.Controls.Add(Me.btnS_Grade)
        Me.tabSerial.Controls.Add(Me.txtS_Grade)
        Me.tabSerial.Controls.Add(Me.chkS_Grade)
        Me.tabSerial.Controls.Add(Me.rbS_Destination)
        Me.tabSerial.Controls.Add(Me.rbS_Source)
        Me.tabSerial.Location = New System.Drawing.Point(0, 0)
        Me.tabSerial.Name = "tabSerial"
        Me.tabSerial.Size = New System.Drawing.Size(232, 242)
        Me.tabSerial.Text = "Serial"
        '
        'pnlS_Destination
        '
        Me.pnlS_Destination.BackColor = System.Drawing.Color.Gold
        Me.pnlS_Destination.Controls.Add(Me.btnS_DestinationAddSerial)
        Me.pnlS_Destination.Controls.Add(Me.txtS_DestinationSerialNo)
        Me.pnlS_Destination.Controls.Add(Me.btnS_DestinationNewPalletNo)
        Me.pnlS_Destination.Controls.Add(Me.btnS_DestinationGetPalletSerials)
        Me.pnlS_Destination.Controls.Add(Me.txtS_DestinationPalletNo)
        Me.pnlS_Destination.Controls.Add(Me.lvwS_Destination)
        Me.pnlS_Destination.Location = New System.Drawing.Point(0, 36)
        Me.pnlS_Destination.Name = "pnlS_Destination"
        Me.pnlS_Destination.Size = New System.Drawing.Size(239, 181)
        '
        'btnS_DestinationAddSerial
        '
        Me.btnS_DestinationAddSerial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_DestinationAddSerial.HelpCaption = Nothing
        Me.btnS_DestinationAddSerial.HelpURL = Nothing
        Me.btnS_DestinationAddSerial.Location = New System.Drawing.Point(175, 150)
        Me.btnS_DestinationAddSerial.Name = "btnS_DestinationAddSerial"
        Me.btnS_DestinationAddSerial.Size = New System.Drawing.Size(45, 20)
        Me.btnS_DestinationAddSerial.TabIndex = 88
        Me.btnS_DestinationAddSerial.Text = "Add"
        '
        'txtS_DestinationSerialNo
        '
        Me.txtS_DestinationSerialNo.BackColor = System.Drawing.Color.White
        Me.txtS_DestinationSerialNo.EscCodeEnabled = False
        Me.txtS_DestinationSerialNo.HelpCaption = Nothing
        Me.txtS_DestinationSerialNo.HelpURL = Nothing
        Me.txtS_DestinationSerialNo.Location = New System.Drawing.Point(6, 150)
        Me.txtS_DestinationSerialNo.Name = "txtS_DestinationSerialNo"
        Me.txtS_DestinationSerialNo.Size = New System.Drawing.Size(165, 21)
        Me.txtS_DestinationSerialNo.TabIndex = 87
        Me.txtS_DestinationSerialNo.Tag_Validating = ""
        Me.txtS_DestinationSerialNo.Text2 = ""
        '
        'btnS_DestinationNewPalletNo
        '
        Me.btnS_DestinationNewPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_DestinationNewPalletNo.HelpCaption = Nothing
        Me.btnS_DestinationNewPalletNo.HelpURL = Nothing
        Me.btnS_DestinationNewPalletNo.Location = New System.Drawing.Point(174, 4)
        Me.btnS_DestinationNewPalletNo.Name = "btnS_DestinationNewPalletNo"
        Me.btnS_DestinationNewPalletNo.Size = New System.Drawing.Size(20, 20)
        Me.btnS_DestinationNewPalletNo.TabIndex = 86
        Me.btnS_DestinationNewPalletNo.Text = "N"
        '
        'btnS_DestinationGetPalletSerials
        '
        Me.btnS_DestinationGetPalletSerials.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_DestinationGetPalletSerials.HelpCaption = Nothing
        Me.btnS_DestinationGetPalletSerials.HelpURL = Nothing
        Me.btnS_DestinationGetPalletSerials.Location = New System.Drawing.Point(200, 4)
        Me.btnS_DestinationGetPalletSerials.Name = "btnS_DestinationGetPalletSerials"
        Me.btnS_DestinationGetPalletSerials.Size = New System.Drawing.Size(34, 20)
        Me.btnS_DestinationGetPalletSerials.TabIndex = 85
        Me.btnS_DestinationGetPalletSerials.Text = "Get"
        '
        'txtS_DestinationPalletNo
        '
        Me.txtS_DestinationPalletNo.BackColor = System.Drawing.Color.White
        Me.txtS_DestinationPalletNo.EscCodeEnabled = False
        Me.txtS_DestinationPalletNo.HelpCaption = Nothing
        Me.txtS_DestinationPalletNo.HelpURL = Nothing
        Me.txtS_DestinationPalletNo.Location = New System.Drawing.Point(3, 4)
        Me.txtS_DestinationPalletNo.Name = "txtS_DestinationPalletNo"
        Me.txtS_DestinationPalletNo.Size = New System.Drawing.Size(165, 21)
        Me.txtS_DestinationPalletNo.TabIndex = 84
        Me.txtS_DestinationPalletNo.Tag_Validating = ""
        Me.txtS_DestinationPalletNo.Text2 = ""
        '
        'lvwS_Destination
        '
        Me.lvwS_Destination.Location = New System.Drawing.Point(0, 31)
        Me.lvwS_Destination.Name = "lvwS_Destination"
        Me.lvwS_Destination.Size = New System.Drawing.Size(72, 106)
        Me.lvwS_Destination.TabIndex = 0
        '
        'pnlS_Source
        '
        Me.pnlS_Source.BackColor = System.Drawing.Color.LightGreen
        Me.pnlS_Source.Controls.Add(Me.btnS_SourceGetPalletSerials)
        Me.pnlS_Source.Controls.Add(Me.txtS_SourcePalletNo)
        Me.pnlS_Source.Controls.Add(Me.btnS_SourceMoveToDestination)
        Me.pnlS_Source.Controls.Add(Me.lvwS_Source)
        Me.pnlS_Source.Location = New System.Drawing.Point(0, 36)
        Me.pnlS_Source.Name = "pnlS_Source"
        Me.pnlS_Source.Size = New System.Drawing.Size(120, 181)
        '
        'btnS_SourceGetPalletSerials
        '
        Me.btnS_SourceGetPalletSerials.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_SourceGetPalletSerials.HelpCaption = Nothing
        Me.btnS_SourceGetPalletSerials.HelpURL = Nothing
        Me.btnS_SourceGetPalletSerials.Location = New System.Drawing.Point(174, 4)
        Me.btnS_SourceGetPalletSerials.Name = "btnS_SourceGetPalletSerials"
        Me.btnS_SourceGetPalletSerials.Size = New System.Drawing.Size(45, 20)
        Me.btnS_SourceGetPalletSerials.TabIndex = 88
        Me.btnS_SourceGetPalletSerials.Text = "Get"
        '
        'txtS_SourcePalletNo
        '
        Me.txtS_SourcePalletNo.BackColor = System.Drawing.Color.White
        Me.txtS_SourcePalletNo.EscCodeEnabled = False
        Me.txtS_SourcePalletNo.HelpCaption = Nothing
        Me.txtS_SourcePalletNo.HelpURL = Nothing
        Me.txtS_SourcePalletNo.Location = New System.Drawing.Point(3, 4)
        Me.txtS_SourcePalletNo.Name = "txtS_SourcePalletNo"
        Me.txtS_SourcePalletNo.Size = New System.Drawing.Size(165, 21)
        Me.txtS_SourcePalletNo.TabIndex = 85
        Me.txtS_SourcePalletNo.Tag_Validating = ""
        Me.txtS_SourcePalletNo.Text2 = ""
        '
        'btnS_SourceMoveToDestination
        '
        Me.btnS_SourceMoveToDestination.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_SourceMoveToDestination.Location = New System.Drawing.Point(3, 150)
        Me.btnS_SourceMoveToDestination.Name = "btnS_SourceMoveToDestination"
        Me.btnS_SourceMoveToDestination.Size = New System.Drawing.Size(138, 20)
        Me.btnS_SourceMoveToDestination.TabIndex = 1
        Me.btnS_SourceMoveToDestination.Text = "Move to Dest Pallet"
        '
        'lvwS_Source
        '
        Me.lvwS_Source.Location = New System.Drawing.Point(0, 31)
        Me.lvwS_Source.Name = "lvwS_Source"
        Me.lvwS_Source.Size = New System.Drawing.Size(65, 106)
        Me.lvwS_Source.TabIndex = 0
        '
        'btnS_Grade
        '
        Me.btnS_Grade.BackColor = System.Drawing.Color.Red
        Me.btnS_Grade.Enabled = False
        Me.btnS_Grade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_Grade.HelpCaption = Nothing
        Me.btnS_Grade.HelpURL = Nothing
        Me.btnS_Grade.Location = New System.Drawing.Point(34, 220)
        Me.btnS_Grade.Name = "btnS_Grade"
        Me.btnS_Grade.Size = New System.Drawing.Size(45, 20)
        Me.btnS_Grade.TabIndex = 90
        Me.btnS_Grade.Text = "Grade"
        Me.btnS_Grade.Visible = False
        '
        'txtS_Grade
        '
        Me.txtS_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_Grade.BackColor = System.Drawing.Color.Red
        Me.txtS_Grade.Enabled = False
        Me.txtS_Grade.EscCodeEnabled = False
        Me.txtS_Grade.HelpCaption = Nothing
        Me.txtS_Grade.HelpURL = Nothing
        Me.txtS_Grade.Location = New System.Drawing.Point(85, 220)
        Me.txtS_Grade.Name = "txtS_Grade"
        Me.txtS_Grade.Size = New System.Drawing.Size(140, 21)
        Me.txtS_Grade.TabIndex = 89
        Me.txtS_Grade.Tag_Validating = ""
        Me.txtS_Grade.Text2 = ""
        Me.txtS_Grade.Visible = False
        '
        'chkS_Grade
        '
        Me.chkS_Grade.BackColor = System.Drawing.Color.Red
        Me.chkS_Grade.Enabled = False
        Me.chkS_Grade.Location = New System.Drawing.Point(5, 220)
        Me.chkS_Grade.Name = "chkS_Grade"
        Me.chkS_Grade.Size = New System.Drawing.Size(23, 20)
        Me.chkS_Grade.TabIndex = 88
        Me.chkS_Grade.Visible = False
        '
        'rbS_Destination
        '
        Me.rbS_Destination.Location = New System.Drawing.Point(136, 7)
        Me.rbS_Destination.Name = "rbS_Destination"
        Me.rbS_Destination.Size = New System.Drawing.Size(97, 18)
        Me.rbS_Destination.TabIndex = 6
        Me.rbS_Destination.TabStop = False
        Me.rbS_Destination.Text = "Dest Items"
        '
        'rbS_Source
        '
        Me.rbS_Source.Checked = True
        Me.rbS_Source.Location = New System.Drawing.Point(6, 7)
        Me.rbS_Source.Name = "rbS_Source"
        Me.rbS_Source.Size = New System.Drawing.Size(116, 18)
        Me.rbS_Source.TabIndex = 5
        Me.rbS_Source.Text = "Source Items"
        '
        'tabCarton
        '
        Me.tabCarton.Location = New System.Drawing.Point(0, 0)
        Me.tabCarton.Name = "tabCarton"
        Me.tabCarton.Size = New System.Drawing.Size(232, 242)
        Me.tabCarton.Text = "Carton"
        '
        'tabOthers
        '
        Me.tabOthers.Controls.Add(Me.btnPalletNo)
        Me.tabOthers.Controls.Add(Me.txtPalletNo)
        Me.tabOthers.Controls.Add(Me.chkPrintLabel)
        Me.tabOthers.Controls.Add(Me.txtStatusMessage)
        Me.tabOthers.Location = New System.Drawing.Point(0, 0)
        Me.tabOthers.Name = "tabOthers"
        Me.tabOthers.Size = New System.Drawing.Size(232, 242)
        Me.tabOthers.Text = "Others"
        '
        'frmRelocate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmRelocate"
        Me.Text = "Relocate"
        Me.PanelA.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabLocation.ResumeLayout(False)
        Me.pnlL_Destination.ResumeLayout(False)
        Me.pnlL_Source.ResumeLayout(False)
        Me.tabPallet.ResumeLayout(False)
        Me.pnlP_Source.ResumeLayout(False)
        Me.pnlP_Destination.ResumeLayout(False)
        Me.tabItem.ResumeLayout(False)
        Me.pnlI_Source.ResumeLayout(False)
        Me.pnlI_Destination.ResumeLayout(False)
        Me.tabSerial.ResumeLayout(False)
        Me.pnlS_Destination.ResumeLayout(False)
        Me.pnlS_Source.ResumeLayout(False)
        Me.tabOthers.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
