Partial Class frmReplenishment
    Inherits WMS_RF3_ControlLibrary.CSForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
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
        Me.txtH_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.Label8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabLocFromDetails = New System.Windows.Forms.TabPage
        Me.lblLFD_ItemDescription = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLF_InputText = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLF_ItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLF_LocationFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLF_LocationFrom = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwLFD_Listview = New System.Windows.Forms.ListView
        Me.tabLocToDetails = New System.Windows.Forms.TabPage
        Me.txtLT_UOM = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblLTD_ItemDescription = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnLT_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.txtLT_ActualQty = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLT_ActualQty = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblLT_WOUOM = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLT_WOQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsLabel13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLT_InputText = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLT_ItemNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLT_LocationTo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblLT_LocationTo = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwLTD_Listview = New System.Windows.Forms.ListView
        Me.tabSerial = New System.Windows.Forms.TabPage
        Me.txtS_ReqQty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_TotalQty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnS_Done = New WMS_RF3_ControlLibrary.CSButton
        Me.btnS_Remove = New WMS_RF3_ControlLibrary.CSButton
        Me.txtS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwS_Listview = New System.Windows.Forms.ListView
        Me.tabHistory = New System.Windows.Forms.TabPage
        Me.btnHIST_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel15 = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwHIST_ListView = New System.Windows.Forms.ListView
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tabLocFromDetails.SuspendLayout()
        Me.tabLocToDetails.SuspendLayout()
        Me.tabSerial.SuspendLayout()
        Me.tabHistory.SuspendLayout()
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
        Me.TabControl1.Controls.Add(Me.tabLocFromDetails)
        Me.TabControl1.Controls.Add(Me.tabLocToDetails)
        Me.TabControl1.Controls.Add(Me.tabSerial)
        Me.TabControl1.Controls.Add(Me.tabHistory)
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
        Me.tabHeader.Controls.Add(Me.txtH_Status)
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
        'tabLocFromDetails
        '
        Me.tabLocFromDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tabLocFromDetails.Controls.Add(Me.lblLFD_ItemDescription)
        Me.tabLocFromDetails.Controls.Add(Me.txtLF_InputText)
        Me.tabLocFromDetails.Controls.Add(Me.lblLF_ItemNo)
        Me.tabLocFromDetails.Controls.Add(Me.txtLF_LocationFrom)
        Me.tabLocFromDetails.Controls.Add(Me.lblLF_LocationFrom)
        Me.tabLocFromDetails.Controls.Add(Me.lvwLFD_Listview)
        Me.tabLocFromDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabLocFromDetails.Name = "tabLocFromDetails"
        Me.tabLocFromDetails.Size = New System.Drawing.Size(240, 245)
        Me.tabLocFromDetails.Text = "From Trx"
        '
        'lblLFD_ItemDescription
        '
        Me.lblLFD_ItemDescription.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.lblLFD_ItemDescription.HelpCaption = Nothing
        Me.lblLFD_ItemDescription.HelpURL = Nothing
        Me.lblLFD_ItemDescription.Location = New System.Drawing.Point(7, 181)
        Me.lblLFD_ItemDescription.Name = "lblLFD_ItemDescription"
        Me.lblLFD_ItemDescription.Size = New System.Drawing.Size(230, 56)
        Me.lblLFD_ItemDescription.Text = "ItemDescription" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Line2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Line3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Line4"
        '
        'txtLF_InputText
        '
        Me.txtLF_InputText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_InputText.BackColor = System.Drawing.Color.White
        Me.txtLF_InputText.EscCodeEnabled = False
        Me.txtLF_InputText.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_InputText.HelpCaption = Nothing
        Me.txtLF_InputText.HelpURL = Nothing
        Me.txtLF_InputText.Location = New System.Drawing.Point(50, 159)
        Me.txtLF_InputText.Name = "txtLF_InputText"
        Me.txtLF_InputText.Size = New System.Drawing.Size(187, 19)
        Me.txtLF_InputText.TabIndex = 241
        Me.txtLF_InputText.Tag_Validating = ""
        '
        'lblLF_ItemNo
        '
        Me.lblLF_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLF_ItemNo.HelpCaption = Nothing
        Me.lblLF_ItemNo.HelpURL = Nothing
        Me.lblLF_ItemNo.Location = New System.Drawing.Point(3, 159)
        Me.lblLF_ItemNo.Name = "lblLF_ItemNo"
        Me.lblLF_ItemNo.Size = New System.Drawing.Size(68, 21)
        Me.lblLF_ItemNo.Text = "Item"
        '
        'txtLF_LocationFrom
        '
        Me.txtLF_LocationFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_LocationFrom.BackColor = System.Drawing.Color.White
        Me.txtLF_LocationFrom.EscCodeEnabled = True
        Me.txtLF_LocationFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_LocationFrom.HelpCaption = Nothing
        Me.txtLF_LocationFrom.HelpURL = Nothing
        Me.txtLF_LocationFrom.Location = New System.Drawing.Point(50, 135)
        Me.txtLF_LocationFrom.Name = "txtLF_LocationFrom"
        Me.txtLF_LocationFrom.Size = New System.Drawing.Size(187, 19)
        Me.txtLF_LocationFrom.TabIndex = 233
        Me.txtLF_LocationFrom.Tag_Validating = ""
        '
        'lblLF_LocationFrom
        '
        Me.lblLF_LocationFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLF_LocationFrom.HelpCaption = Nothing
        Me.lblLF_LocationFrom.HelpURL = Nothing
        Me.lblLF_LocationFrom.Location = New System.Drawing.Point(3, 135)
        Me.lblLF_LocationFrom.Name = "lblLF_LocationFrom"
        Me.lblLF_LocationFrom.Size = New System.Drawing.Size(68, 21)
        Me.lblLF_LocationFrom.Text = "Loc Fr"
        '
        'lvwLFD_Listview
        '
        Me.lvwLFD_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwLFD_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwLFD_Listview.FullRowSelect = True
        Me.lvwLFD_Listview.Location = New System.Drawing.Point(0, 0)
        Me.lvwLFD_Listview.Name = "lvwLFD_Listview"
        Me.lvwLFD_Listview.Size = New System.Drawing.Size(240, 130)
        Me.lvwLFD_Listview.TabIndex = 107
        Me.lvwLFD_Listview.View = System.Windows.Forms.View.Details
        '
        'tabLocToDetails
        '
        Me.tabLocToDetails.BackColor = System.Drawing.Color.Gold
        Me.tabLocToDetails.Controls.Add(Me.txtLT_UOM)
        Me.tabLocToDetails.Controls.Add(Me.lblLTD_ItemDescription)
        Me.tabLocToDetails.Controls.Add(Me.btnLT_UOM)
        Me.tabLocToDetails.Controls.Add(Me.txtLT_ActualQty)
        Me.tabLocToDetails.Controls.Add(Me.lblLT_ActualQty)
        Me.tabLocToDetails.Controls.Add(Me.lblLT_WOUOM)
        Me.tabLocToDetails.Controls.Add(Me.txtLT_WOQty)
        Me.tabLocToDetails.Controls.Add(Me.CsLabel13)
        Me.tabLocToDetails.Controls.Add(Me.txtLT_InputText)
        Me.tabLocToDetails.Controls.Add(Me.lblLT_ItemNo)
        Me.tabLocToDetails.Controls.Add(Me.txtLT_LocationTo)
        Me.tabLocToDetails.Controls.Add(Me.lblLT_LocationTo)
        Me.tabLocToDetails.Controls.Add(Me.lvwLTD_Listview)
        Me.tabLocToDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabLocToDetails.Name = "tabLocToDetails"
        Me.tabLocToDetails.Size = New System.Drawing.Size(240, 245)
        Me.tabLocToDetails.Text = "To Trx"
        '
        'txtLT_UOM
        '
        Me.txtLT_UOM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_UOM.EscCodeEnabled = False
        Me.txtLT_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_UOM.HelpCaption = Nothing
        Me.txtLT_UOM.HelpURL = Nothing
        Me.txtLT_UOM.Location = New System.Drawing.Point(182, 195)
        Me.txtLT_UOM.Name = "txtLT_UOM"
        Me.txtLT_UOM.Size = New System.Drawing.Size(55, 19)
        Me.txtLT_UOM.TabIndex = 281
        Me.txtLT_UOM.Tag_Validating = ""
        '
        'lblLTD_ItemDescription
        '
        Me.lblLTD_ItemDescription.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.lblLTD_ItemDescription.HelpCaption = Nothing
        Me.lblLTD_ItemDescription.HelpURL = Nothing
        Me.lblLTD_ItemDescription.Location = New System.Drawing.Point(5, 216)
        Me.lblLTD_ItemDescription.Name = "lblLTD_ItemDescription"
        Me.lblLTD_ItemDescription.Size = New System.Drawing.Size(230, 29)
        Me.lblLTD_ItemDescription.Text = "ItemDescription" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Line2"
        '
        'btnLT_UOM
        '
        Me.btnLT_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnLT_UOM.HelpCaption = Nothing
        Me.btnLT_UOM.HelpURL = Nothing
        Me.btnLT_UOM.Location = New System.Drawing.Point(149, 195)
        Me.btnLT_UOM.Name = "btnLT_UOM"
        Me.btnLT_UOM.Size = New System.Drawing.Size(30, 19)
        Me.btnLT_UOM.TabIndex = 275
        Me.btnLT_UOM.Text = "UOM"
        '
        'txtLT_ActualQty
        '
        Me.txtLT_ActualQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_ActualQty.BackColor = System.Drawing.Color.White
        Me.txtLT_ActualQty.EscCodeEnabled = False
        Me.txtLT_ActualQty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_ActualQty.HelpCaption = Nothing
        Me.txtLT_ActualQty.HelpURL = Nothing
        Me.txtLT_ActualQty.Location = New System.Drawing.Point(50, 195)
        Me.txtLT_ActualQty.Name = "txtLT_ActualQty"
        Me.txtLT_ActualQty.Size = New System.Drawing.Size(93, 19)
        Me.txtLT_ActualQty.TabIndex = 272
        Me.txtLT_ActualQty.Tag_Validating = ""
        '
        'lblLT_ActualQty
        '
        Me.lblLT_ActualQty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_ActualQty.HelpCaption = Nothing
        Me.lblLT_ActualQty.HelpURL = Nothing
        Me.lblLT_ActualQty.Location = New System.Drawing.Point(3, 195)
        Me.lblLT_ActualQty.Name = "lblLT_ActualQty"
        Me.lblLT_ActualQty.Size = New System.Drawing.Size(68, 21)
        Me.lblLT_ActualQty.Text = "Act Qty"
        '
        'lblLT_WOUOM
        '
        Me.lblLT_WOUOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLT_WOUOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_WOUOM.HelpCaption = Nothing
        Me.lblLT_WOUOM.HelpURL = Nothing
        Me.lblLT_WOUOM.Location = New System.Drawing.Point(148, 178)
        Me.lblLT_WOUOM.Name = "lblLT_WOUOM"
        Me.lblLT_WOUOM.Size = New System.Drawing.Size(61, 16)
        Me.lblLT_WOUOM.Text = "uom"
        '
        'txtLT_WOQty
        '
        Me.txtLT_WOQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_WOQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLT_WOQty.EscCodeEnabled = False
        Me.txtLT_WOQty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_WOQty.HelpCaption = Nothing
        Me.txtLT_WOQty.HelpURL = Nothing
        Me.txtLT_WOQty.Location = New System.Drawing.Point(50, 175)
        Me.txtLT_WOQty.Name = "txtLT_WOQty"
        Me.txtLT_WOQty.ReadOnly = True
        Me.txtLT_WOQty.Size = New System.Drawing.Size(93, 19)
        Me.txtLT_WOQty.TabIndex = 266
        Me.txtLT_WOQty.Tag_Validating = ""
        '
        'CsLabel13
        '
        Me.CsLabel13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel13.HelpCaption = Nothing
        Me.CsLabel13.HelpURL = Nothing
        Me.CsLabel13.Location = New System.Drawing.Point(5, 177)
        Me.CsLabel13.Name = "CsLabel13"
        Me.CsLabel13.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel13.Text = "Qty"
        '
        'txtLT_InputText
        '
        Me.txtLT_InputText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_InputText.BackColor = System.Drawing.Color.White
        Me.txtLT_InputText.EscCodeEnabled = False
        Me.txtLT_InputText.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_InputText.HelpCaption = Nothing
        Me.txtLT_InputText.HelpURL = Nothing
        Me.txtLT_InputText.Location = New System.Drawing.Point(50, 155)
        Me.txtLT_InputText.Name = "txtLT_InputText"
        Me.txtLT_InputText.Size = New System.Drawing.Size(187, 19)
        Me.txtLT_InputText.TabIndex = 254
        Me.txtLT_InputText.Tag_Validating = ""
        '
        'lblLT_ItemNo
        '
        Me.lblLT_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_ItemNo.HelpCaption = Nothing
        Me.lblLT_ItemNo.HelpURL = Nothing
        Me.lblLT_ItemNo.Location = New System.Drawing.Point(3, 159)
        Me.lblLT_ItemNo.Name = "lblLT_ItemNo"
        Me.lblLT_ItemNo.Size = New System.Drawing.Size(68, 21)
        Me.lblLT_ItemNo.Text = "Item"
        '
        'txtLT_LocationTo
        '
        Me.txtLT_LocationTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_LocationTo.BackColor = System.Drawing.Color.White
        Me.txtLT_LocationTo.EscCodeEnabled = False
        Me.txtLT_LocationTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_LocationTo.HelpCaption = Nothing
        Me.txtLT_LocationTo.HelpURL = Nothing
        Me.txtLT_LocationTo.Location = New System.Drawing.Point(50, 135)
        Me.txtLT_LocationTo.Name = "txtLT_LocationTo"
        Me.txtLT_LocationTo.Size = New System.Drawing.Size(187, 19)
        Me.txtLT_LocationTo.TabIndex = 251
        Me.txtLT_LocationTo.Tag_Validating = ""
        '
        'lblLT_LocationTo
        '
        Me.lblLT_LocationTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_LocationTo.HelpCaption = Nothing
        Me.lblLT_LocationTo.HelpURL = Nothing
        Me.lblLT_LocationTo.Location = New System.Drawing.Point(3, 135)
        Me.lblLT_LocationTo.Name = "lblLT_LocationTo"
        Me.lblLT_LocationTo.Size = New System.Drawing.Size(68, 21)
        Me.lblLT_LocationTo.Text = "Loc To"
        '
        'lvwLTD_Listview
        '
        Me.lvwLTD_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwLTD_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwLTD_Listview.FullRowSelect = True
        Me.lvwLTD_Listview.Location = New System.Drawing.Point(0, 0)
        Me.lvwLTD_Listview.Name = "lvwLTD_Listview"
        Me.lvwLTD_Listview.Size = New System.Drawing.Size(240, 130)
        Me.lvwLTD_Listview.TabIndex = 108
        Me.lvwLTD_Listview.View = System.Windows.Forms.View.Details
        '
        'tabSerial
        '
        Me.tabSerial.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tabSerial.Controls.Add(Me.txtS_ReqQty)
        Me.tabSerial.Controls.Add(Me.CsLabel14)
        Me.tabSerial.Controls.Add(Me.txtS_TotalQty)
        Me.tabSerial.Controls.Add(Me.CsLabel12)
        Me.tabSerial.Controls.Add(Me.btnS_Done)
        Me.tabSerial.Controls.Add(Me.btnS_Remove)
        Me.tabSerial.Controls.Add(Me.txtS_SerialNo)
        Me.tabSerial.Controls.Add(Me.CsLabel11)
        Me.tabSerial.Controls.Add(Me.lvwS_Listview)
        Me.tabSerial.Location = New System.Drawing.Point(0, 0)
        Me.tabSerial.Name = "tabSerial"
        Me.tabSerial.Size = New System.Drawing.Size(240, 245)
        Me.tabSerial.Text = "Serials"
        '
        'txtS_ReqQty
        '
        Me.txtS_ReqQty.AllowNegative = False
        Me.txtS_ReqQty.AllowSpace = False
        Me.txtS_ReqQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS_ReqQty.ClearIfInvalid = True
        Me.txtS_ReqQty.EscCodeEnabled = False
        Me.txtS_ReqQty.HelpCaption = Nothing
        Me.txtS_ReqQty.HelpURL = Nothing
        Me.txtS_ReqQty.Location = New System.Drawing.Point(37, 221)
        Me.txtS_ReqQty.Name = "txtS_ReqQty"
        Me.txtS_ReqQty.ReadOnly = True
        Me.txtS_ReqQty.ShowInvalidNumbersInRed = True
        Me.txtS_ReqQty.ShowInvalidNumericErrorMessage = True
        Me.txtS_ReqQty.ShowNegativeNumbersInRead = True
        Me.txtS_ReqQty.Size = New System.Drawing.Size(47, 21)
        Me.txtS_ReqQty.TabIndex = 264
        Me.txtS_ReqQty.Tag_Validating = ""
        '
        'CsLabel14
        '
        Me.CsLabel14.HelpCaption = Nothing
        Me.CsLabel14.HelpURL = Nothing
        Me.CsLabel14.Location = New System.Drawing.Point(1, 224)
        Me.CsLabel14.Name = "CsLabel14"
        Me.CsLabel14.Size = New System.Drawing.Size(42, 14)
        Me.CsLabel14.Text = "Req"
        '
        'txtS_TotalQty
        '
        Me.txtS_TotalQty.AllowNegative = False
        Me.txtS_TotalQty.AllowSpace = False
        Me.txtS_TotalQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS_TotalQty.ClearIfInvalid = True
        Me.txtS_TotalQty.EscCodeEnabled = False
        Me.txtS_TotalQty.HelpCaption = Nothing
        Me.txtS_TotalQty.HelpURL = Nothing
        Me.txtS_TotalQty.Location = New System.Drawing.Point(186, 221)
        Me.txtS_TotalQty.Name = "txtS_TotalQty"
        Me.txtS_TotalQty.ReadOnly = True
        Me.txtS_TotalQty.ShowInvalidNumbersInRed = True
        Me.txtS_TotalQty.ShowInvalidNumericErrorMessage = True
        Me.txtS_TotalQty.ShowNegativeNumbersInRead = True
        Me.txtS_TotalQty.Size = New System.Drawing.Size(47, 21)
        Me.txtS_TotalQty.TabIndex = 261
        Me.txtS_TotalQty.Tag_Validating = ""
        '
        'CsLabel12
        '
        Me.CsLabel12.HelpCaption = Nothing
        Me.CsLabel12.HelpURL = Nothing
        Me.CsLabel12.Location = New System.Drawing.Point(138, 224)
        Me.CsLabel12.Name = "CsLabel12"
        Me.CsLabel12.Size = New System.Drawing.Size(42, 14)
        Me.CsLabel12.Text = "Total"
        '
        'btnS_Done
        '
        Me.btnS_Done.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_Done.HelpCaption = Nothing
        Me.btnS_Done.HelpURL = Nothing
        Me.btnS_Done.Location = New System.Drawing.Point(168, 37)
        Me.btnS_Done.Name = "btnS_Done"
        Me.btnS_Done.Size = New System.Drawing.Size(65, 21)
        Me.btnS_Done.TabIndex = 259
        Me.btnS_Done.Text = "Done"
        '
        'btnS_Remove
        '
        Me.btnS_Remove.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_Remove.HelpCaption = Nothing
        Me.btnS_Remove.HelpURL = Nothing
        Me.btnS_Remove.Location = New System.Drawing.Point(3, 37)
        Me.btnS_Remove.Name = "btnS_Remove"
        Me.btnS_Remove.Size = New System.Drawing.Size(65, 21)
        Me.btnS_Remove.TabIndex = 258
        Me.btnS_Remove.Text = "Remove"
        '
        'txtS_SerialNo
        '
        Me.txtS_SerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_SerialNo.BackColor = System.Drawing.Color.White
        Me.txtS_SerialNo.EscCodeEnabled = False
        Me.txtS_SerialNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtS_SerialNo.HelpCaption = Nothing
        Me.txtS_SerialNo.HelpURL = Nothing
        Me.txtS_SerialNo.Location = New System.Drawing.Point(46, 7)
        Me.txtS_SerialNo.Name = "txtS_SerialNo"
        Me.txtS_SerialNo.Size = New System.Drawing.Size(187, 19)
        Me.txtS_SerialNo.TabIndex = 255
        Me.txtS_SerialNo.Tag_Validating = ""
        '
        'CsLabel11
        '
        Me.CsLabel11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel11.HelpCaption = Nothing
        Me.CsLabel11.HelpURL = Nothing
        Me.CsLabel11.Location = New System.Drawing.Point(7, 7)
        Me.CsLabel11.Name = "CsLabel11"
        Me.CsLabel11.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel11.Text = "Ser #"
        '
        'lvwS_Listview
        '
        Me.lvwS_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwS_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwS_Listview.FullRowSelect = True
        Me.lvwS_Listview.Location = New System.Drawing.Point(0, 64)
        Me.lvwS_Listview.Name = "lvwS_Listview"
        Me.lvwS_Listview.Size = New System.Drawing.Size(240, 151)
        Me.lvwS_Listview.TabIndex = 109
        Me.lvwS_Listview.View = System.Windows.Forms.View.Details
        '
        'tabHistory
        '
        Me.tabHistory.Controls.Add(Me.btnHIST_Clear)
        Me.tabHistory.Controls.Add(Me.CsLabel15)
        Me.tabHistory.Controls.Add(Me.lvwHIST_ListView)
        Me.tabHistory.Location = New System.Drawing.Point(0, 0)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.Size = New System.Drawing.Size(232, 242)
        Me.tabHistory.Text = "History"
        '
        'btnHIST_Clear
        '
        Me.btnHIST_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnHIST_Clear.HelpCaption = Nothing
        Me.btnHIST_Clear.HelpURL = Nothing
        Me.btnHIST_Clear.Location = New System.Drawing.Point(168, 3)
        Me.btnHIST_Clear.Name = "btnHIST_Clear"
        Me.btnHIST_Clear.Size = New System.Drawing.Size(65, 21)
        Me.btnHIST_Clear.TabIndex = 260
        Me.btnHIST_Clear.Text = "Clear"
        '
        'CsLabel15
        '
        Me.CsLabel15.HelpCaption = Nothing
        Me.CsLabel15.HelpURL = Nothing
        Me.CsLabel15.Location = New System.Drawing.Point(7, 4)
        Me.CsLabel15.Name = "CsLabel15"
        Me.CsLabel15.Size = New System.Drawing.Size(73, 14)
        Me.CsLabel15.Text = "Trx History"
        '
        'lvwHIST_ListView
        '
        Me.lvwHIST_ListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwHIST_ListView.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwHIST_ListView.FullRowSelect = True
        Me.lvwHIST_ListView.Location = New System.Drawing.Point(0, 26)
        Me.lvwHIST_ListView.Name = "lvwHIST_ListView"
        Me.lvwHIST_ListView.Size = New System.Drawing.Size(232, 216)
        Me.lvwHIST_ListView.TabIndex = 109
        Me.lvwHIST_ListView.View = System.Windows.Forms.View.Details
        '
        'frmReplenishment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReplenishment"
        Me.Text = "Replenishment"
        Me.TabControl1.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tabLocFromDetails.ResumeLayout(False)
        Me.tabLocToDetails.ResumeLayout(False)
        Me.tabSerial.ResumeLayout(False)
        Me.tabHistory.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
