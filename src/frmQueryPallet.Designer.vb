<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryPallet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpgGeneral = New System.Windows.Forms.TabPage
        Me.btnPalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblZone = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtZone = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblLocation = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLocation = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblWarehouse = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtWarehouse = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnClient = New WMS_RF3_ControlLibrary.CSButton
        Me.txtClient = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnQuery = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnClear = New WMS_RF3_ControlLibrary.CSButton
        Me.tpgPalletItems = New System.Windows.Forms.TabPage
        Me.ListView_PI_Details = New System.Windows.Forms.ListView
        Me.chkShowDetails = New System.Windows.Forms.CheckBox
        Me.btnFind_PI = New WMS_RF3_ControlLibrary.CSButton
        Me.txtToFind_PI = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.ListView_PI = New System.Windows.Forms.ListView
        Me.tpgPalletCartons = New System.Windows.Forms.TabPage
        Me.btnSelect_PC = New WMS_RF3_ControlLibrary.CSButton
        Me.btnFind_PC = New WMS_RF3_ControlLibrary.CSButton
        Me.txtToFind_PC = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.ListView_PC = New System.Windows.Forms.ListView
        Me.tpgCartonDetail = New System.Windows.Forms.TabPage
        Me.lbl_CD = New System.Windows.Forms.Label
        Me.Listview_CD = New System.Windows.Forms.ListView
        Me.tpgCartonSerials = New System.Windows.Forms.TabPage
        Me.lbl_CS = New System.Windows.Forms.Label
        Me.ListView_CS = New System.Windows.Forms.ListView
        Me.tpgPalletSerials = New System.Windows.Forms.TabPage
        Me.Listview_PS = New System.Windows.Forms.ListView
        Me.TabControl1.SuspendLayout()
        Me.tpgGeneral.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tpgPalletItems.SuspendLayout()
        Me.tpgPalletCartons.SuspendLayout()
        Me.tpgCartonDetail.SuspendLayout()
        Me.tpgCartonSerials.SuspendLayout()
        Me.tpgPalletSerials.SuspendLayout()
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
        Me.MenuItem2.Text = "Query"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpgGeneral)
        Me.TabControl1.Controls.Add(Me.tpgPalletItems)
        Me.TabControl1.Controls.Add(Me.tpgPalletCartons)
        Me.TabControl1.Controls.Add(Me.tpgCartonDetail)
        Me.TabControl1.Controls.Add(Me.tpgCartonSerials)
        Me.TabControl1.Controls.Add(Me.tpgPalletSerials)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 265)
        Me.TabControl1.TabIndex = 42
        '
        'tpgGeneral
        '
        Me.tpgGeneral.Controls.Add(Me.btnPalletNo)
        Me.tpgGeneral.Controls.Add(Me.Panel1)
        Me.tpgGeneral.Controls.Add(Me.txtPalletNo)
        Me.tpgGeneral.Controls.Add(Me.btnClient)
        Me.tpgGeneral.Controls.Add(Me.txtClient)
        Me.tpgGeneral.Controls.Add(Me.PanelB)
        Me.tpgGeneral.Controls.Add(Me.PanelA)
        Me.tpgGeneral.Location = New System.Drawing.Point(0, 0)
        Me.tpgGeneral.Name = "tpgGeneral"
        Me.tpgGeneral.Size = New System.Drawing.Size(240, 242)
        Me.tpgGeneral.Text = "General"
        '
        'btnPalletNo
        '
        Me.btnPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnPalletNo.HelpCaption = Nothing
        Me.btnPalletNo.HelpURL = Nothing
        Me.btnPalletNo.Location = New System.Drawing.Point(6, 34)
        Me.btnPalletNo.Name = "btnPalletNo"
        Me.btnPalletNo.Size = New System.Drawing.Size(67, 20)
        Me.btnPalletNo.TabIndex = 47
        Me.btnPalletNo.Text = "Pallet"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblZone)
        Me.Panel1.Controls.Add(Me.txtZone)
        Me.Panel1.Controls.Add(Me.lblLocation)
        Me.Panel1.Controls.Add(Me.txtLocation)
        Me.Panel1.Controls.Add(Me.lblWarehouse)
        Me.Panel1.Controls.Add(Me.txtWarehouse)
        Me.Panel1.Location = New System.Drawing.Point(8, 64)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 136)
        '
        'lblZone
        '
        Me.lblZone.HelpCaption = Nothing
        Me.lblZone.HelpURL = Nothing
        Me.lblZone.Location = New System.Drawing.Point(7, 73)
        Me.lblZone.Name = "lblZone"
        Me.lblZone.Size = New System.Drawing.Size(55, 17)
        Me.lblZone.Text = "Zone"
        '
        'txtZone
        '
        Me.txtZone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtZone.EscCodeEnabled = False
        Me.txtZone.HelpCaption = Nothing
        Me.txtZone.HelpURL = Nothing
        Me.txtZone.Location = New System.Drawing.Point(68, 70)
        Me.txtZone.Name = "txtZone"
        Me.txtZone.ReadOnly = True
        Me.txtZone.Size = New System.Drawing.Size(155, 21)
        Me.txtZone.TabIndex = 9
        Me.txtZone.Tag_Validating = ""
        '
        'lblLocation
        '
        Me.lblLocation.HelpCaption = Nothing
        Me.lblLocation.HelpURL = Nothing
        Me.lblLocation.Location = New System.Drawing.Point(7, 44)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(55, 17)
        Me.lblLocation.Text = "Location"
        '
        'txtLocation
        '
        Me.txtLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLocation.EscCodeEnabled = False
        Me.txtLocation.HelpCaption = Nothing
        Me.txtLocation.HelpURL = Nothing
        Me.txtLocation.Location = New System.Drawing.Point(68, 41)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        Me.txtLocation.Size = New System.Drawing.Size(155, 21)
        Me.txtLocation.TabIndex = 6
        Me.txtLocation.Tag_Validating = ""
        '
        'lblWarehouse
        '
        Me.lblWarehouse.HelpCaption = Nothing
        Me.lblWarehouse.HelpURL = Nothing
        Me.lblWarehouse.Location = New System.Drawing.Point(7, 17)
        Me.lblWarehouse.Name = "lblWarehouse"
        Me.lblWarehouse.Size = New System.Drawing.Size(55, 17)
        Me.lblWarehouse.Text = "WH"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtWarehouse.EscCodeEnabled = False
        Me.txtWarehouse.HelpCaption = Nothing
        Me.txtWarehouse.HelpURL = Nothing
        Me.txtWarehouse.Location = New System.Drawing.Point(68, 14)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(155, 21)
        Me.txtWarehouse.TabIndex = 3
        Me.txtWarehouse.Tag_Validating = ""
        '
        'txtPalletNo
        '
        Me.txtPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPalletNo.EscCodeEnabled = False
        Me.txtPalletNo.HelpCaption = Nothing
        Me.txtPalletNo.HelpURL = Nothing
        Me.txtPalletNo.Location = New System.Drawing.Point(77, 33)
        Me.txtPalletNo.Name = "txtPalletNo"
        Me.txtPalletNo.Size = New System.Drawing.Size(156, 21)
        Me.txtPalletNo.TabIndex = 43
        Me.txtPalletNo.Tag_Validating = ""
        '
        'btnClient
        '
        Me.btnClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClient.HelpCaption = Nothing
        Me.btnClient.HelpURL = Nothing
        Me.btnClient.Location = New System.Drawing.Point(6, 7)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(67, 20)
        Me.btnClient.TabIndex = 42
        Me.btnClient.Text = "Client"
        '
        'txtClient
        '
        Me.txtClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClient.EscCodeEnabled = False
        Me.txtClient.HelpCaption = Nothing
        Me.txtClient.HelpURL = Nothing
        Me.txtClient.Location = New System.Drawing.Point(77, 6)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(156, 21)
        Me.txtClient.TabIndex = 41
        Me.txtClient.Tag_Validating = ""
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnQuery)
        Me.PanelB.Location = New System.Drawing.Point(179, 209)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(52, 30)
        '
        'btnQuery
        '
        Me.btnQuery.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnQuery.HelpCaption = Nothing
        Me.btnQuery.HelpURL = Nothing
        Me.btnQuery.Location = New System.Drawing.Point(0, 0)
        Me.btnQuery.Name = "btnQuery"
        Me.btnQuery.Size = New System.Drawing.Size(50, 21)
        Me.btnQuery.TabIndex = 45
        Me.btnQuery.Text = "Query"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnClear)
        Me.PanelA.Location = New System.Drawing.Point(8, 209)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(51, 30)
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClear.HelpCaption = Nothing
        Me.btnClear.HelpURL = Nothing
        Me.btnClear.Location = New System.Drawing.Point(0, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(50, 21)
        Me.btnClear.TabIndex = 46
        Me.btnClear.Text = "Clear"
        '
        'tpgPalletItems
        '
        Me.tpgPalletItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tpgPalletItems.Controls.Add(Me.ListView_PI_Details)
        Me.tpgPalletItems.Controls.Add(Me.chkShowDetails)
        Me.tpgPalletItems.Controls.Add(Me.btnFind_PI)
        Me.tpgPalletItems.Controls.Add(Me.txtToFind_PI)
        Me.tpgPalletItems.Controls.Add(Me.ListView_PI)
        Me.tpgPalletItems.Location = New System.Drawing.Point(0, 0)
        Me.tpgPalletItems.Name = "tpgPalletItems"
        Me.tpgPalletItems.Size = New System.Drawing.Size(240, 242)
        Me.tpgPalletItems.Text = "Items"
        '
        'ListView_PI_Details
        '
        Me.ListView_PI_Details.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_PI_Details.Location = New System.Drawing.Point(0, 0)
        Me.ListView_PI_Details.Name = "ListView_PI_Details"
        Me.ListView_PI_Details.Size = New System.Drawing.Size(240, 209)
        Me.ListView_PI_Details.TabIndex = 63
        '
        'chkShowDetails
        '
        Me.chkShowDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowDetails.Location = New System.Drawing.Point(177, 215)
        Me.chkShowDetails.Name = "chkShowDetails"
        Me.chkShowDetails.Size = New System.Drawing.Size(47, 20)
        Me.chkShowDetails.TabIndex = 62
        Me.chkShowDetails.Text = "Det"
        '
        'btnFind_PI
        '
        Me.btnFind_PI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFind_PI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnFind_PI.HelpCaption = Nothing
        Me.btnFind_PI.HelpURL = Nothing
        Me.btnFind_PI.Location = New System.Drawing.Point(113, 215)
        Me.btnFind_PI.Name = "btnFind_PI"
        Me.btnFind_PI.Size = New System.Drawing.Size(20, 20)
        Me.btnFind_PI.TabIndex = 61
        Me.btnFind_PI.Text = "?"
        '
        'txtToFind_PI
        '
        Me.txtToFind_PI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtToFind_PI.EscCodeEnabled = False
        Me.txtToFind_PI.HelpCaption = Nothing
        Me.txtToFind_PI.HelpURL = Nothing
        Me.txtToFind_PI.Location = New System.Drawing.Point(7, 215)
        Me.txtToFind_PI.Name = "txtToFind_PI"
        Me.txtToFind_PI.Size = New System.Drawing.Size(100, 21)
        Me.txtToFind_PI.TabIndex = 60
        Me.txtToFind_PI.Tag_Validating = ""
        '
        'ListView_PI
        '
        Me.ListView_PI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_PI.Location = New System.Drawing.Point(0, 0)
        Me.ListView_PI.Name = "ListView_PI"
        Me.ListView_PI.Size = New System.Drawing.Size(240, 209)
        Me.ListView_PI.TabIndex = 57
        '
        'tpgPalletCartons
        '
        Me.tpgPalletCartons.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tpgPalletCartons.Controls.Add(Me.btnSelect_PC)
        Me.tpgPalletCartons.Controls.Add(Me.btnFind_PC)
        Me.tpgPalletCartons.Controls.Add(Me.txtToFind_PC)
        Me.tpgPalletCartons.Controls.Add(Me.ListView_PC)
        Me.tpgPalletCartons.Location = New System.Drawing.Point(0, 0)
        Me.tpgPalletCartons.Name = "tpgPalletCartons"
        Me.tpgPalletCartons.Size = New System.Drawing.Size(240, 242)
        Me.tpgPalletCartons.Text = "Cartons"
        '
        'btnSelect_PC
        '
        Me.btnSelect_PC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect_PC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSelect_PC.HelpCaption = Nothing
        Me.btnSelect_PC.HelpURL = Nothing
        Me.btnSelect_PC.Location = New System.Drawing.Point(183, 218)
        Me.btnSelect_PC.Name = "btnSelect_PC"
        Me.btnSelect_PC.Size = New System.Drawing.Size(50, 21)
        Me.btnSelect_PC.TabIndex = 59
        Me.btnSelect_PC.Text = "Select"
        '
        'btnFind_PC
        '
        Me.btnFind_PC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFind_PC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnFind_PC.HelpCaption = Nothing
        Me.btnFind_PC.HelpURL = Nothing
        Me.btnFind_PC.Location = New System.Drawing.Point(113, 218)
        Me.btnFind_PC.Name = "btnFind_PC"
        Me.btnFind_PC.Size = New System.Drawing.Size(20, 20)
        Me.btnFind_PC.TabIndex = 58
        Me.btnFind_PC.Text = "?"
        '
        'txtToFind_PC
        '
        Me.txtToFind_PC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtToFind_PC.EscCodeEnabled = False
        Me.txtToFind_PC.HelpCaption = Nothing
        Me.txtToFind_PC.HelpURL = Nothing
        Me.txtToFind_PC.Location = New System.Drawing.Point(7, 218)
        Me.txtToFind_PC.Name = "txtToFind_PC"
        Me.txtToFind_PC.Size = New System.Drawing.Size(100, 21)
        Me.txtToFind_PC.TabIndex = 57
        Me.txtToFind_PC.Tag_Validating = ""
        '
        'ListView_PC
        '
        Me.ListView_PC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_PC.Location = New System.Drawing.Point(0, 0)
        Me.ListView_PC.Name = "ListView_PC"
        Me.ListView_PC.Size = New System.Drawing.Size(240, 209)
        Me.ListView_PC.TabIndex = 56
        '
        'tpgCartonDetail
        '
        Me.tpgCartonDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tpgCartonDetail.Controls.Add(Me.lbl_CD)
        Me.tpgCartonDetail.Controls.Add(Me.Listview_CD)
        Me.tpgCartonDetail.Location = New System.Drawing.Point(0, 0)
        Me.tpgCartonDetail.Name = "tpgCartonDetail"
        Me.tpgCartonDetail.Size = New System.Drawing.Size(240, 242)
        Me.tpgCartonDetail.Text = "Ctn Details"
        '
        'lbl_CD
        '
        Me.lbl_CD.Location = New System.Drawing.Point(7, 212)
        Me.lbl_CD.Name = "lbl_CD"
        Me.lbl_CD.Size = New System.Drawing.Size(226, 20)
        Me.lbl_CD.Text = "Label1"
        '
        'Listview_CD
        '
        Me.Listview_CD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Listview_CD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Listview_CD.Location = New System.Drawing.Point(0, 0)
        Me.Listview_CD.Name = "Listview_CD"
        Me.Listview_CD.Size = New System.Drawing.Size(240, 209)
        Me.Listview_CD.TabIndex = 53
        '
        'tpgCartonSerials
        '
        Me.tpgCartonSerials.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tpgCartonSerials.Controls.Add(Me.lbl_CS)
        Me.tpgCartonSerials.Controls.Add(Me.ListView_CS)
        Me.tpgCartonSerials.Location = New System.Drawing.Point(0, 0)
        Me.tpgCartonSerials.Name = "tpgCartonSerials"
        Me.tpgCartonSerials.Size = New System.Drawing.Size(240, 242)
        Me.tpgCartonSerials.Text = "Ctn Serials"
        '
        'lbl_CS
        '
        Me.lbl_CS.Location = New System.Drawing.Point(7, 212)
        Me.lbl_CS.Name = "lbl_CS"
        Me.lbl_CS.Size = New System.Drawing.Size(226, 20)
        Me.lbl_CS.Text = "Label1"
        '
        'ListView_CS
        '
        Me.ListView_CS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_CS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ListView_CS.Location = New System.Drawing.Point(0, 0)
        Me.ListView_CS.Name = "ListView_CS"
        Me.ListView_CS.Size = New System.Drawing.Size(240, 209)
        Me.ListView_CS.TabIndex = 54
        '
        'tpgPalletSerials
        '
        Me.tpgPalletSerials.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tpgPalletSerials.Controls.Add(Me.Listview_PS)
        Me.tpgPalletSerials.Location = New System.Drawing.Point(0, 0)
        Me.tpgPalletSerials.Name = "tpgPalletSerials"
        Me.tpgPalletSerials.Size = New System.Drawing.Size(240, 242)
        Me.tpgPalletSerials.Text = "Plt Serials"
        '
        'Listview_PS
        '
        Me.Listview_PS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Listview_PS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Listview_PS.Location = New System.Drawing.Point(0, 0)
        Me.Listview_PS.Name = "Listview_PS"
        Me.Listview_PS.Size = New System.Drawing.Size(240, 242)
        Me.Listview_PS.TabIndex = 55
        '
        'frmQueryPallet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.Name = "frmQueryPallet"
        Me.Text = "Query Pallet"
        Me.TabControl1.ResumeLayout(False)
        Me.tpgGeneral.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tpgPalletItems.ResumeLayout(False)
        Me.tpgPalletCartons.ResumeLayout(False)
        Me.tpgCartonDetail.ResumeLayout(False)
        Me.tpgCartonSerials.ResumeLayout(False)
        Me.tpgPalletSerials.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgGeneral As System.Windows.Forms.TabPage
    Friend WithEvents txtPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents tpgCartonDetail As System.Windows.Forms.TabPage
    Friend WithEvents tpgPalletCartons As System.Windows.Forms.TabPage
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents Listview_CD As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblZone As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtZone As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblLocation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLocation As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblWarehouse As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtWarehouse As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnFind_PC As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtToFind_PC As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents ListView_PC As System.Windows.Forms.ListView
    Friend WithEvents btnSelect_PC As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnQuery As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnClear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tpgCartonSerials As System.Windows.Forms.TabPage
    Friend WithEvents ListView_CS As System.Windows.Forms.ListView
    Friend WithEvents lbl_CD As System.Windows.Forms.Label
    Friend WithEvents lbl_CS As System.Windows.Forms.Label
    Friend WithEvents tpgPalletItems As System.Windows.Forms.TabPage
    Friend WithEvents ListView_PI As System.Windows.Forms.ListView
    Friend WithEvents btnFind_PI As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtToFind_PI As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents chkShowDetails As System.Windows.Forms.CheckBox
    Friend WithEvents ListView_PI_Details As System.Windows.Forms.ListView
    Friend WithEvents tpgPalletSerials As System.Windows.Forms.TabPage
    Friend WithEvents Listview_PS As System.Windows.Forms.ListView

End Class
