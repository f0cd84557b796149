Option Explicit On 

Imports System.Data.SqlClient
Imports System.Text
Imports WMS_RF3.RF_FUNCTIONS30
Imports WMS_RF3.RF_FUNCTIONS_RALVIMEX

Partial Public Class frmSetup
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetup))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.lblLabeled1 = New System.Windows.Forms.Label With {.Name = "lblLabeled1", .Text = "RECEIPT CARTON LABEL"}
        Me.lblLabeled2 = New System.Windows.Forms.Label With {.Name = "lblLabeled2", .Text = "RECEIPT PALLET LABEL"}
        Me.lblLabeled3 = New System.Windows.Forms.Label With {.Name = "lblLabeled3", .Text = "SERIALISED PALLET LABEL"}
        Me.lblLabeled4 = New System.Windows.Forms.Label With {.Name = "lblLabeled4", .Text = "PICKING DESPATCH PALLET LABEL"}
        Me.lblLabeled5 = New System.Windows.Forms.Label With {.Name = "lblLabeled5", .Text = "LOCATION LABEL"}
        Me.lblLabeled6 = New System.Windows.Forms.Label With {.Name = "lblLabeled6", .Text = "ITEM LABEL"}
        Me.tabConnection = New System.Windows.Forms.TabPage
        Me.lblAppInfo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtSQLConnectTimeout = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblSQLConnectTimeout = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnSQLClear = New WMS_RF3_ControlLibrary.CSButton
        Me.btnSQLPopup = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.txtSQLTCPPort = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblSQLTCPPort = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblSQLPassword = New WMS_RF3_ControlLibrary.CSLabel
        Me.chkShowPassword = New System.Windows.Forms.CheckBox
        Me.btnSQLTestConnection = New WMS_RF3_ControlLibrary.CSButton
        Me.btnSQLApply = New WMS_RF3_ControlLibrary.CSButton
        Me.txtSQLPassword = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblSQLUserID = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtSQLUserID = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblSQLDatabase = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtSQLDatabase = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtSQLServer = New WMS_RF3_ControlLibrary.CSTextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tabActivation = New System.Windows.Forms.TabPage
        Me.CsLabel1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnActivate = New WMS_RF3_ControlLibrary.CSButton
        Me.txtDeviceName = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtDeviceID = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblDeviceID = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnDeviceName = New WMS_RF3_ControlLibrary.CSButton
        Me.lblDeviceName = New WMS_RF3_ControlLibrary.CSLabel
        Me.tabSetting = New System.Windows.Forms.TabPage
        Me.CsLabel2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.chkEscCode = New System.Windows.Forms.CheckBox
        Me.cboMenuType = New System.Windows.Forms.ComboBox
        Me.lblMenuType = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblScreenFormFactor = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboScreenFormFactor = New System.Windows.Forms.ComboBox
        Me.chkClearAfterError = New System.Windows.Forms.CheckBox
        Me.lblDateFormat = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboDateFormat = New System.Windows.Forms.ComboBox
        Me.tabReports = New System.Windows.Forms.TabPage
        Me.rbRptOff = New System.Windows.Forms.RadioButton
        Me.btnRptApply = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwRpt = New System.Windows.Forms.ListView
        Me.lblRptProcess = New WMS_RF3_ControlLibrary.CSLabel
        Me.rbRptAlternate = New System.Windows.Forms.RadioButton
        Me.rbRptStandard = New System.Windows.Forms.RadioButton
        Me.txtRptName = New WMS_RF3_ControlLibrary.CSTextBox
        Me.tabZebraNetBridge = New System.Windows.Forms.TabPage
        Me.txtZebraPrinterPort = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblZebraPrinterPort = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnZebraApply = New WMS_RF3_ControlLibrary.CSButton
        Me.txtZebraPrinterIP = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblZebraPrinterIP = New WMS_RF3_ControlLibrary.CSLabel
        Me.chkZebraNetBridgePrinting = New System.Windows.Forms.CheckBox
        Me.tabGS1 = New System.Windows.Forms.TabPage
        Me.chkGS1Flag37 = New System.Windows.Forms.CheckBox
        Me.chkGS1Enabled = New System.Windows.Forms.CheckBox
        Me.btnGS1Apply = New WMS_RF3_ControlLibrary.CSButton
        Me.btnGS1ResetDefault = New WMS_RF3_ControlLibrary.CSButton
        Me.lblGS1FNC1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtGS1FNC1Char = New WMS_RF3_ControlLibrary.CSTextBox
        Me.lblGS1Prefix = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtGS1Prefix = New WMS_RF3_ControlLibrary.CSTextBox
        Me.tabLanguage = New System.Windows.Forms.TabPage
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnLangRefresh = New WMS_RF3_ControlLibrary.CSButton
        Me.tabDebug = New System.Windows.Forms.TabPage
        Me.panelDebug = New System.Windows.Forms.Panel
        Me.lblDebugForm = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtDebugForm = New WMS_RF3_ControlLibrary.CSTextBox
        Me.cboDebugPlatform = New System.Windows.Forms.ComboBox
        Me.lblDebugPlatform = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnDebugApply = New WMS_RF3_ControlLibrary.CSButton
        Me.lblDebugUserPassword = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblDebugUserID = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtDebugUserPassword = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtDebugUserID = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.chkDebug = New System.Windows.Forms.CheckBox
        Me.tabInit = New System.Windows.Forms.TabPage
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnInit = New System.Windows.Forms.Button
        Me.chkEnableBtnInit = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.colNo = New System.Windows.Forms.ColumnHeader
        Me.colSQLServer = New System.Windows.Forms.ColumnHeader
        Me.colSQLDatabase = New System.Windows.Forms.ColumnHeader
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabConnection.SuspendLayout()
        Me.tabActivation.SuspendLayout()
        Me.tabSetting.SuspendLayout()
        Me.tabReports.SuspendLayout()
        Me.tabZebraNetBridge.SuspendLayout()
        Me.tabGS1.SuspendLayout()
        Me.tabLanguage.SuspendLayout()
        Me.tabDebug.SuspendLayout()
        Me.panelDebug.SuspendLayout()
        Me.tabInit.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabConnection)
        Me.TabControl1.Controls.Add(Me.tabActivation)
        Me.TabControl1.Controls.Add(Me.tabSetting)
        Me.TabControl1.Controls.Add(Me.tabReports)
        Me.TabControl1.Controls.Add(Me.tabZebraNetBridge)
        Me.TabControl1.Controls.Add(Me.tabGS1)
        Me.TabControl1.Controls.Add(Me.tabLanguage)
        Me.TabControl1.Controls.Add(Me.tabDebug)
        Me.TabControl1.Controls.Add(Me.tabInit)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 1
        '
        'tabConnection
        '
        Me.tabConnection.Controls.Add(Me.lblAppInfo)
        Me.tabConnection.Controls.Add(Me.txtSQLConnectTimeout)
        Me.tabConnection.Controls.Add(Me.lblSQLConnectTimeout)
        Me.tabConnection.Controls.Add(Me.btnSQLClear)
        Me.tabConnection.Controls.Add(Me.btnSQLPopup)
        Me.tabConnection.Controls.Add(Me.PanelB)
        Me.tabConnection.Controls.Add(Me.PanelA)
        Me.tabConnection.Controls.Add(Me.txtSQLTCPPort)
        Me.tabConnection.Controls.Add(Me.lblSQLTCPPort)
        Me.tabConnection.Controls.Add(Me.lblSQLPassword)
        Me.tabConnection.Controls.Add(Me.chkShowPassword)
        Me.tabConnection.Controls.Add(Me.btnSQLTestConnection)
        Me.tabConnection.Controls.Add(Me.btnSQLApply)
        Me.tabConnection.Controls.Add(Me.txtSQLPassword)
        Me.tabConnection.Controls.Add(Me.lblSQLUserID)
        Me.tabConnection.Controls.Add(Me.txtSQLUserID)
        Me.tabConnection.Controls.Add(Me.lblSQLDatabase)
        Me.tabConnection.Controls.Add(Me.txtSQLDatabase)
        Me.tabConnection.Controls.Add(Me.txtSQLServer)
        Me.tabConnection.Controls.Add(Me.PictureBox1)
        Me.tabConnection.Location = New System.Drawing.Point(0, 0)
        Me.tabConnection.Name = "tabConnection"
        Me.tabConnection.Size = New System.Drawing.Size(240, 245)
        Me.tabConnection.Text = "Connections"
        '
        'lblAppInfo
        '
        Me.lblAppInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAppInfo.HelpCaption = Nothing
        Me.lblAppInfo.HelpURL = Nothing
        Me.lblAppInfo.Location = New System.Drawing.Point(52, 228)
        Me.lblAppInfo.Name = "lblAppInfo"
        Me.lblAppInfo.Size = New System.Drawing.Size(134, 17)
        Me.lblAppInfo.Text = "Version 3.1.26"
        Me.lblAppInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtSQLConnectTimeout
        '
        Me.txtSQLConnectTimeout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLConnectTimeout.EscCodeEnabled = False
        Me.txtSQLConnectTimeout.HelpCaption = Nothing
        Me.txtSQLConnectTimeout.HelpURL = Nothing
        Me.txtSQLConnectTimeout.Location = New System.Drawing.Point(77, 138)
        Me.txtSQLConnectTimeout.Name = "txtSQLConnectTimeout"
        Me.txtSQLConnectTimeout.Size = New System.Drawing.Size(42, 21)
        Me.txtSQLConnectTimeout.TabIndex = 49
        Me.txtSQLConnectTimeout.Tag_Validating = ""
        Me.txtSQLConnectTimeout.Text = "10"
        '
        'lblSQLConnectTimeout
        '
        Me.lblSQLConnectTimeout.HelpCaption = Nothing
        Me.lblSQLConnectTimeout.HelpURL = Nothing
        Me.lblSQLConnectTimeout.Location = New System.Drawing.Point(5, 140)
        Me.lblSQLConnectTimeout.Name = "lblSQLConnectTimeout"
        Me.lblSQLConnectTimeout.Size = New System.Drawing.Size(68, 20)
        Me.lblSQLConnectTimeout.Text = "Timeout"
        '
        'btnSQLClear
        '
        Me.btnSQLClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSQLClear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSQLClear.HelpCaption = Nothing
        Me.btnSQLClear.HelpURL = Nothing
        Me.btnSQLClear.Location = New System.Drawing.Point(161, 113)
        Me.btnSQLClear.Name = "btnSQLClear"
        Me.btnSQLClear.Size = New System.Drawing.Size(72, 20)
        Me.btnSQLClear.TabIndex = 40
        Me.btnSQLClear.Text = "Clear"
        '
        'btnSQLPopup
        '
        Me.btnSQLPopup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSQLPopup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSQLPopup.HelpCaption = Nothing
        Me.btnSQLPopup.HelpURL = Nothing
        Me.btnSQLPopup.Location = New System.Drawing.Point(5, 3)
        Me.btnSQLPopup.Name = "btnSQLPopup"
        Me.btnSQLPopup.Size = New System.Drawing.Size(66, 20)
        Me.btnSQLPopup.TabIndex = 33
        Me.btnSQLPopup.Text = "SQL Server"
        '
        'PanelB
        '
        Me.PanelB.Location = New System.Drawing.Point(192, 198)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(39, 33)
        '
        'PanelA
        '
        Me.PanelA.Location = New System.Drawing.Point(7, 198)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(39, 33)
        '
        'txtSQLTCPPort
        '
        Me.txtSQLTCPPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLTCPPort.EscCodeEnabled = False
        Me.txtSQLTCPPort.HelpCaption = Nothing
        Me.txtSQLTCPPort.HelpURL = Nothing
        Me.txtSQLTCPPort.Location = New System.Drawing.Point(77, 111)
        Me.txtSQLTCPPort.Name = "txtSQLTCPPort"
        Me.txtSQLTCPPort.Size = New System.Drawing.Size(42, 21)
        Me.txtSQLTCPPort.TabIndex = 27
        Me.txtSQLTCPPort.Tag_Validating = ""
        Me.txtSQLTCPPort.Text = "1433"
        '
        'lblSQLTCPPort
        '
        Me.lblSQLTCPPort.HelpCaption = Nothing
        Me.lblSQLTCPPort.HelpURL = Nothing
        Me.lblSQLTCPPort.Location = New System.Drawing.Point(3, 113)
        Me.lblSQLTCPPort.Name = "lblSQLTCPPort"
        Me.lblSQLTCPPort.Size = New System.Drawing.Size(68, 20)
        Me.lblSQLTCPPort.Text = "TCP Port"
        '
        'lblSQLPassword
        '
        Me.lblSQLPassword.HelpCaption = Nothing
        Me.lblSQLPassword.HelpURL = Nothing
        Me.lblSQLPassword.Location = New System.Drawing.Point(3, 84)
        Me.lblSQLPassword.Name = "lblSQLPassword"
        Me.lblSQLPassword.Size = New System.Drawing.Size(68, 20)
        Me.lblSQLPassword.Text = "Password"
        '
        'chkShowPassword
        '
        Me.chkShowPassword.Font = New System.Drawing.Font("Tahoma", 1.0!, System.Drawing.FontStyle.Regular)
        Me.chkShowPassword.Location = New System.Drawing.Point(212, 84)
        Me.chkShowPassword.Name = "chkShowPassword"
        Me.chkShowPassword.Size = New System.Drawing.Size(19, 20)
        Me.chkShowPassword.TabIndex = 21
        '
        'btnSQLTestConnection
        '
        Me.btnSQLTestConnection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSQLTestConnection.HelpCaption = Nothing
        Me.btnSQLTestConnection.HelpURL = Nothing
        Me.btnSQLTestConnection.Location = New System.Drawing.Point(7, 165)
        Me.btnSQLTestConnection.Name = "btnSQLTestConnection"
        Me.btnSQLTestConnection.Size = New System.Drawing.Size(114, 20)
        Me.btnSQLTestConnection.TabIndex = 15
        Me.btnSQLTestConnection.Text = "Test Connection"
        '
        'btnSQLApply
        '
        Me.btnSQLApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSQLApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSQLApply.HelpCaption = Nothing
        Me.btnSQLApply.HelpURL = Nothing
        Me.btnSQLApply.Location = New System.Drawing.Point(161, 165)
        Me.btnSQLApply.Name = "btnSQLApply"
        Me.btnSQLApply.Size = New System.Drawing.Size(72, 20)
        Me.btnSQLApply.TabIndex = 13
        Me.btnSQLApply.Text = "Apply"
        '
        'txtSQLPassword
        '
        Me.txtSQLPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLPassword.EscCodeEnabled = False
        Me.txtSQLPassword.HelpCaption = Nothing
        Me.txtSQLPassword.HelpURL = Nothing
        Me.txtSQLPassword.Location = New System.Drawing.Point(77, 84)
        Me.txtSQLPassword.Name = "txtSQLPassword"
        Me.txtSQLPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSQLPassword.Size = New System.Drawing.Size(129, 21)
        Me.txtSQLPassword.TabIndex = 11
        Me.txtSQLPassword.Tag_Validating = ""
        '
        'lblSQLUserID
        '
        Me.lblSQLUserID.HelpCaption = Nothing
        Me.lblSQLUserID.HelpURL = Nothing
        Me.lblSQLUserID.Location = New System.Drawing.Point(3, 58)
        Me.lblSQLUserID.Name = "lblSQLUserID"
        Me.lblSQLUserID.Size = New System.Drawing.Size(68, 21)
        Me.lblSQLUserID.Text = "User ID"
        '
        'txtSQLUserID
        '
        Me.txtSQLUserID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLUserID.EscCodeEnabled = False
        Me.txtSQLUserID.HelpCaption = Nothing
        Me.txtSQLUserID.HelpURL = Nothing
        Me.txtSQLUserID.Location = New System.Drawing.Point(77, 57)
        Me.txtSQLUserID.Name = "txtSQLUserID"
        Me.txtSQLUserID.Size = New System.Drawing.Size(154, 21)
        Me.txtSQLUserID.TabIndex = 8
        Me.txtSQLUserID.Tag_Validating = ""
        Me.txtSQLUserID.Text = "wmsdbo"
        '
        'lblSQLDatabase
        '
        Me.lblSQLDatabase.HelpCaption = Nothing
        Me.lblSQLDatabase.HelpURL = Nothing
        Me.lblSQLDatabase.Location = New System.Drawing.Point(3, 31)
        Me.lblSQLDatabase.Name = "lblSQLDatabase"
        Me.lblSQLDatabase.Size = New System.Drawing.Size(68, 21)
        Me.lblSQLDatabase.Text = "Database"
        '
        'txtSQLDatabase
        '
        Me.txtSQLDatabase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLDatabase.EscCodeEnabled = False
        Me.txtSQLDatabase.HelpCaption = Nothing
        Me.txtSQLDatabase.HelpURL = Nothing
        Me.txtSQLDatabase.Location = New System.Drawing.Point(77, 30)
        Me.txtSQLDatabase.Name = "txtSQLDatabase"
        Me.txtSQLDatabase.Size = New System.Drawing.Size(154, 21)
        Me.txtSQLDatabase.TabIndex = 5
        Me.txtSQLDatabase.Tag_Validating = ""
        Me.txtSQLDatabase.Text = "CYSAZOWMS"
        '
        'txtSQLServer
        '
        Me.txtSQLServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLServer.EscCodeEnabled = False
        Me.txtSQLServer.HelpCaption = Nothing
        Me.txtSQLServer.HelpURL = Nothing
        Me.txtSQLServer.Location = New System.Drawing.Point(77, 3)
        Me.txtSQLServer.Name = "txtSQLServer"
        Me.txtSQLServer.Size = New System.Drawing.Size(154, 21)
        Me.txtSQLServer.TabIndex = 2
        Me.txtSQLServer.Tag_Validating = ""
        Me.txtSQLServer.Text = "192.168.2.66"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(52, 191)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(134, 37)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'tabActivation
        '
        Me.tabActivation.Controls.Add(Me.CsLabel1)
        Me.tabActivation.Controls.Add(Me.btnActivate)
        Me.tabActivation.Controls.Add(Me.txtDeviceName)
        Me.tabActivation.Controls.Add(Me.txtDeviceID)
        Me.tabActivation.Controls.Add(Me.lblDeviceID)
        Me.tabActivation.Controls.Add(Me.btnDeviceName)
        Me.tabActivation.Controls.Add(Me.lblDeviceName)
        Me.tabActivation.Location = New System.Drawing.Point(0, 0)
        Me.tabActivation.Name = "tabActivation"
        Me.tabActivation.Size = New System.Drawing.Size(240, 245)
        Me.tabActivation.Text = "Activation"
        '
        'CsLabel1
        '
        Me.CsLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CsLabel1.HelpCaption = Nothing
        Me.CsLabel1.HelpURL = Nothing
        Me.CsLabel1.Location = New System.Drawing.Point(7, 171)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(218, 64)
        Me.CsLabel1.Text = "The RF device must first be activated" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "against the database" & _
            " before it" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "can be used for sending transac" & _
            "tions" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to that particular database." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CsLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnActivate
        '
        Me.btnActivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActivate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnActivate.HelpCaption = Nothing
        Me.btnActivate.HelpURL = Nothing
        Me.btnActivate.Location = New System.Drawing.Point(43, 122)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(133, 27)
        Me.btnActivate.TabIndex = 29
        Me.btnActivate.Text = "Activate Device"
        '
        'txtDeviceName
        '
        Me.txtDeviceName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeviceName.BackColor = System.Drawing.Color.White
        Me.txtDeviceName.EscCodeEnabled = False
        Me.txtDeviceName.HelpCaption = Nothing
        Me.txtDeviceName.HelpURL = Nothing
        Me.txtDeviceName.Location = New System.Drawing.Point(7, 29)
        Me.txtDeviceName.Name = "txtDeviceName"
        Me.txtDeviceName.Size = New System.Drawing.Size(218, 21)
        Me.txtDeviceName.TabIndex = 26
        Me.txtDeviceName.Tag_Validating = ""
        '
        'txtDeviceID
        '
        Me.txtDeviceID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeviceID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDeviceID.EscCodeEnabled = False
        Me.txtDeviceID.HelpCaption = Nothing
        Me.txtDeviceID.HelpURL = Nothing
        Me.txtDeviceID.Location = New System.Drawing.Point(7, 70)
        Me.txtDeviceID.Multiline = True
        Me.txtDeviceID.Name = "txtDeviceID"
        Me.txtDeviceID.ReadOnly = True
        Me.txtDeviceID.Size = New System.Drawing.Size(218, 34)
        Me.txtDeviceID.TabIndex = 27
        Me.txtDeviceID.Tag_Validating = ""
        Me.txtDeviceID.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2"
        '
        'lblDeviceID
        '
        Me.lblDeviceID.HelpCaption = Nothing
        Me.lblDeviceID.HelpURL = Nothing
        Me.lblDeviceID.Location = New System.Drawing.Point(6, 52)
        Me.lblDeviceID.Name = "lblDeviceID"
        Me.lblDeviceID.Size = New System.Drawing.Size(139, 19)
        Me.lblDeviceID.Text = "Device ID"
        '
        'btnDeviceName
        '
        Me.btnDeviceName.Enabled = False
        Me.btnDeviceName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnDeviceName.HelpCaption = Nothing
        Me.btnDeviceName.HelpURL = Nothing
        Me.btnDeviceName.Location = New System.Drawing.Point(135, 2)
        Me.btnDeviceName.Name = "btnDeviceName"
        Me.btnDeviceName.Size = New System.Drawing.Size(90, 21)
        Me.btnDeviceName.TabIndex = 28
        Me.btnDeviceName.Text = "Change Name"
        '
        'lblDeviceName
        '
        Me.lblDeviceName.HelpCaption = Nothing
        Me.lblDeviceName.HelpURL = Nothing
        Me.lblDeviceName.Location = New System.Drawing.Point(7, 4)
        Me.lblDeviceName.Name = "lblDeviceName"
        Me.lblDeviceName.Size = New System.Drawing.Size(90, 19)
        Me.lblDeviceName.Text = "Device Name"
        '
        'tabSetting
        '
        Me.tabSetting.Controls.Add(Me.CsLabel2)
        Me.tabSetting.Controls.Add(Me.chkEscCode)
        Me.tabSetting.Controls.Add(Me.cboMenuType)
        Me.tabSetting.Controls.Add(Me.lblMenuType)
        Me.tabSetting.Controls.Add(Me.lblScreenFormFactor)
        Me.tabSetting.Controls.Add(Me.cboScreenFormFactor)
        Me.tabSetting.Controls.Add(Me.chkClearAfterError)
        Me.tabSetting.Controls.Add(Me.lblDateFormat)
        Me.tabSetting.Controls.Add(Me.cboDateFormat)
        Me.tabSetting.Location = New System.Drawing.Point(0, 0)
        Me.tabSetting.Name = "tabSetting"
        Me.tabSetting.Size = New System.Drawing.Size(232, 242)
        Me.tabSetting.Text = "Settings"
        '
        'CsLabel2
        '
        Me.CsLabel2.ForeColor = System.Drawing.Color.Red
        Me.CsLabel2.HelpCaption = Nothing
        Me.CsLabel2.HelpURL = Nothing
        Me.CsLabel2.Location = New System.Drawing.Point(11, 175)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(219, 40)
        Me.CsLabel2.Text = "Note: Changes will only take effect " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "after you restart the WMS RF pr" & _
            "ogram."
        '
        'chkEscCode
        '
        Me.chkEscCode.Location = New System.Drawing.Point(9, 103)
        Me.chkEscCode.Name = "chkEscCode"
        Me.chkEscCode.Size = New System.Drawing.Size(222, 29)
        Me.chkEscCode.TabIndex = 6
        Me.chkEscCode.Text = "Barcodes contain Escape Codes"
        '
        'cboMenuType
        '
        Me.cboMenuType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMenuType.DisplayMember = "0"
        Me.cboMenuType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMenuType.Items.Add("STANDARD")
        Me.cboMenuType.Items.Add("")
        Me.cboMenuType.Items.Add("RALVIMEX_EU")
        Me.cboMenuType.Location = New System.Drawing.Point(99, 11)
        Me.cboMenuType.Name = "cboMenuType"
        Me.cboMenuType.Size = New System.Drawing.Size(123, 22)
        Me.cboMenuType.TabIndex = 1
        '
        'lblMenuType
        '
        Me.lblMenuType.HelpCaption = Nothing
        Me.lblMenuType.HelpURL = Nothing
        Me.lblMenuType.Location = New System.Drawing.Point(9, 11)
        Me.lblMenuType.Name = "lblMenuType"
        Me.lblMenuType.Size = New System.Drawing.Size(83, 22)
        Me.lblMenuType.Text = "Menu Type"
        '
        'lblScreenFormFactor
        '
        Me.lblScreenFormFactor.HelpCaption = Nothing
        Me.lblScreenFormFactor.HelpURL = Nothing
        Me.lblScreenFormFactor.Location = New System.Drawing.Point(11, 66)
        Me.lblScreenFormFactor.Name = "lblScreenFormFactor"
        Me.lblScreenFormFactor.Size = New System.Drawing.Size(83, 34)
        Me.lblScreenFormFactor.Text = "Screen Form" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Factor"
        '
        'cboScreenFormFactor
        '
        Me.cboScreenFormFactor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboScreenFormFactor.DisplayMember = "0"
        Me.cboScreenFormFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScreenFormFactor.Items.Add("240X320")
        Me.cboScreenFormFactor.Items.Add("240X400")
        Me.cboScreenFormFactor.Items.Add("320X320")
        Me.cboScreenFormFactor.Items.Add("480X640")
        Me.cboScreenFormFactor.Items.Add("480X800")
        Me.cboScreenFormFactor.Location = New System.Drawing.Point(99, 66)
        Me.cboScreenFormFactor.Name = "cboScreenFormFactor"
        Me.cboScreenFormFactor.Size = New System.Drawing.Size(123, 22)
        Me.cboScreenFormFactor.TabIndex = 3
        '
        'chkClearAfterError
        '
        Me.chkClearAfterError.Enabled = False
        Me.chkClearAfterError.ForeColor = System.Drawing.Color.Red
        Me.chkClearAfterError.Location = New System.Drawing.Point(9, 218)
        Me.chkClearAfterError.Name = "chkClearAfterError"
        Me.chkClearAfterError.Size = New System.Drawing.Size(222, 24)
        Me.chkClearAfterError.TabIndex = 4
        Me.chkClearAfterError.Text = "Clear Textboxes After Error Trxs"
        Me.chkClearAfterError.Visible = False
        '
        'lblDateFormat
        '
        Me.lblDateFormat.BackColor = System.Drawing.Color.Red
        Me.lblDateFormat.HelpCaption = Nothing
        Me.lblDateFormat.HelpURL = Nothing
        Me.lblDateFormat.Location = New System.Drawing.Point(10, 39)
        Me.lblDateFormat.Name = "lblDateFormat"
        Me.lblDateFormat.Size = New System.Drawing.Size(83, 19)
        Me.lblDateFormat.Text = "Date Format"
        Me.lblDateFormat.Visible = False
        '
        'cboDateFormat
        '
        Me.cboDateFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDateFormat.BackColor = System.Drawing.Color.Red
        Me.cboDateFormat.DisplayMember = "0"
        Me.cboDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateFormat.Items.Add("dd-MM-yyyy")
        Me.cboDateFormat.Items.Add("MM-dd-yyyy")
        Me.cboDateFormat.Items.Add("yyyy-MM-dd")
        Me.cboDateFormat.Items.Add("dd-MMM-yyyy")
        Me.cboDateFormat.Items.Add("MMM-dd-yyyy")
        Me.cboDateFormat.Location = New System.Drawing.Point(99, 39)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(123, 22)
        Me.cboDateFormat.TabIndex = 2
        Me.cboDateFormat.Visible = False
        '
        'tabReports
        '
        Me.tabReports.Controls.Add(Me.rbRptOff)
        Me.tabReports.Controls.Add(Me.btnRptApply)
        Me.tabReports.Controls.Add(Me.lvwRpt)
        Me.tabReports.Controls.Add(Me.lblRptProcess)
        Me.tabReports.Controls.Add(Me.rbRptAlternate)
        Me.tabReports.Controls.Add(Me.rbRptStandard)
        Me.tabReports.Controls.Add(Me.txtRptName)
        Me.tabReports.Location = New System.Drawing.Point(0, 0)
        Me.tabReports.Name = "tabReports"
        Me.tabReports.Size = New System.Drawing.Size(232, 242)
        Me.tabReports.Text = "Reports"
        '
        'rbRptOff
        '
        Me.rbRptOff.Location = New System.Drawing.Point(179, 170)
        Me.rbRptOff.Name = "rbRptOff"
        Me.rbRptOff.Size = New System.Drawing.Size(57, 25)
        Me.rbRptOff.TabIndex = 8
        Me.rbRptOff.TabStop = False
        Me.rbRptOff.Text = "Off"
        '
        'btnRptApply
        '
        Me.btnRptApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnRptApply.HelpCaption = Nothing
        Me.btnRptApply.HelpURL = Nothing
        Me.btnRptApply.Location = New System.Drawing.Point(179, 222)
        Me.btnRptApply.Name = "btnRptApply"
        Me.btnRptApply.Size = New System.Drawing.Size(58, 18)
        Me.btnRptApply.TabIndex = 6
        Me.btnRptApply.Text = "Apply"
        '
        'lvwRpt
        '
        Me.lvwRpt.Location = New System.Drawing.Point(0, 0)
        Me.lvwRpt.Name = "lvwRpt"
        Me.lvwRpt.Size = New System.Drawing.Size(240, 137)
        Me.lvwRpt.TabIndex = 5
        '
        'lblRptProcess
        '
        Me.lblRptProcess.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblRptProcess.HelpCaption = Nothing
        Me.lblRptProcess.HelpURL = Nothing
        Me.lblRptProcess.Location = New System.Drawing.Point(4, 150)
        Me.lblRptProcess.Name = "lblRptProcess"
        Me.lblRptProcess.Size = New System.Drawing.Size(232, 15)
        Me.lblRptProcess.Text = "lblRptProcess"
        Me.lblRptProcess.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'rbRptAlternate
        '
        Me.rbRptAlternate.Location = New System.Drawing.Point(84, 170)
        Me.rbRptAlternate.Name = "rbRptAlternate"
        Me.rbRptAlternate.Size = New System.Drawing.Size(80, 25)
        Me.rbRptAlternate.TabIndex = 3
        Me.rbRptAlternate.TabStop = False
        Me.rbRptAlternate.Text = "Alternate"
        '
        'rbRptStandard
        '
        Me.rbRptStandard.Checked = True
        Me.rbRptStandard.Location = New System.Drawing.Point(0, 170)
        Me.rbRptStandard.Name = "rbRptStandard"
        Me.rbRptStandard.Size = New System.Drawing.Size(78, 25)
        Me.rbRptStandard.TabIndex = 2
        Me.rbRptStandard.Text = "Standard"
        '
        'txtRptName
        '
        Me.txtRptName.EscCodeEnabled = False
        Me.txtRptName.HelpCaption = Nothing
        Me.txtRptName.HelpURL = Nothing
        Me.txtRptName.Location = New System.Drawing.Point(3, 195)
        Me.txtRptName.Name = "txtRptName"
        Me.txtRptName.Size = New System.Drawing.Size(234, 21)
        Me.txtRptName.TabIndex = 0
        Me.txtRptName.Tag_Validating = ""
        '
        'tabZebraNetBridge
        '
        Me.tabZebraNetBridge.Controls.Add(Me.txtZebraPrinterPort)
        Me.tabZebraNetBridge.Controls.Add(Me.lblZebraPrinterPort)
        Me.tabZebraNetBridge.Controls.Add(Me.btnZebraApply)
        Me.tabZebraNetBridge.Controls.Add(Me.txtZebraPrinterIP)
        Me.tabZebraNetBridge.Controls.Add(Me.lblZebraPrinterIP)
        Me.tabZebraNetBridge.Controls.Add(Me.chkZebraNetBridgePrinting)
        Me.tabZebraNetBridge.Location = New System.Drawing.Point(0, 0)
        Me.tabZebraNetBridge.Name = "tabZebraNetBridge"
        Me.tabZebraNetBridge.Size = New System.Drawing.Size(232, 242)
        Me.tabZebraNetBridge.Text = "Zebra "
        '
        'txtZebraPrinterPort
        '
        Me.txtZebraPrinterPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZebraPrinterPort.EscCodeEnabled = False
        Me.txtZebraPrinterPort.HelpCaption = Nothing
        Me.txtZebraPrinterPort.HelpURL = Nothing
        Me.txtZebraPrinterPort.Location = New System.Drawing.Point(175, 104)
        Me.txtZebraPrinterPort.Name = "txtZebraPrinterPort"
        Me.txtZebraPrinterPort.Size = New System.Drawing.Size(50, 21)
        Me.txtZebraPrinterPort.TabIndex = 10
        Me.txtZebraPrinterPort.Tag_Validating = ""
        Me.txtZebraPrinterPort.Text = "9100"
        '
        'lblZebraPrinterPort
        '
        Me.lblZebraPrinterPort.HelpCaption = Nothing
        Me.lblZebraPrinterPort.HelpURL = Nothing
        Me.lblZebraPrinterPort.Location = New System.Drawing.Point(11, 104)
        Me.lblZebraPrinterPort.Name = "lblZebraPrinterPort"
        Me.lblZebraPrinterPort.Size = New System.Drawing.Size(147, 21)
        Me.lblZebraPrinterPort.Text = "Zebra Printer TCP Port No"
        '
        'btnZebraApply
        '
        Me.btnZebraApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnZebraApply.HelpCaption = Nothing
        Me.btnZebraApply.HelpURL = Nothing
        Me.btnZebraApply.Location = New System.Drawing.Point(175, 155)
        Me.btnZebraApply.Name = "btnZebraApply"
        Me.btnZebraApply.Size = New System.Drawing.Size(58, 18)
        Me.btnZebraApply.TabIndex = 7
        Me.btnZebraApply.Text = "Apply"
        '
        'txtZebraPrinterIP
        '
        Me.txtZebraPrinterIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZebraPrinterIP.EscCodeEnabled = False
        Me.txtZebraPrinterIP.HelpCaption = Nothing
        Me.txtZebraPrinterIP.HelpURL = Nothing
        Me.txtZebraPrinterIP.Location = New System.Drawing.Point(11, 65)
        Me.txtZebraPrinterIP.Name = "txtZebraPrinterIP"
        Me.txtZebraPrinterIP.Size = New System.Drawing.Size(214, 21)
        Me.txtZebraPrinterIP.TabIndex = 3
        Me.txtZebraPrinterIP.Tag_Validating = ""
        Me.txtZebraPrinterIP.Text = "10.65.106.165"
        '
        'lblZebraPrinterIP
        '
        Me.lblZebraPrinterIP.HelpCaption = Nothing
        Me.lblZebraPrinterIP.HelpURL = Nothing
        Me.lblZebraPrinterIP.Location = New System.Drawing.Point(11, 50)
        Me.lblZebraPrinterIP.Name = "lblZebraPrinterIP"
        Me.lblZebraPrinterIP.Size = New System.Drawing.Size(164, 21)
        Me.lblZebraPrinterIP.Text = "Zebra Printer IP Address"
        '
        'chkZebraNetBridgePrinting
        '
        Me.chkZebraNetBridgePrinting.Location = New System.Drawing.Point(11, 7)
        Me.chkZebraNetBridgePrinting.Name = "chkZebraNetBridgePrinting"
        Me.chkZebraNetBridgePrinting.Size = New System.Drawing.Size(222, 24)
        Me.chkZebraNetBridgePrinting.TabIndex = 1
        Me.chkZebraNetBridgePrinting.Text = "Use Zebra NetBridge Printing"
        '
        'tabGS1
        '
        Me.tabGS1.Controls.Add(Me.chkGS1Flag37)
        Me.tabGS1.Controls.Add(Me.chkGS1Enabled)
        Me.tabGS1.Controls.Add(Me.btnGS1Apply)
        Me.tabGS1.Controls.Add(Me.btnGS1ResetDefault)
        Me.tabGS1.Controls.Add(Me.lblGS1FNC1)
        Me.tabGS1.Controls.Add(Me.txtGS1FNC1Char)
        Me.tabGS1.Controls.Add(Me.lblGS1Prefix)
        Me.tabGS1.Controls.Add(Me.txtGS1Prefix)
        Me.tabGS1.Location = New System.Drawing.Point(0, 0)
        Me.tabGS1.Name = "tabGS1"
        Me.tabGS1.Size = New System.Drawing.Size(232, 242)
        Me.tabGS1.Text = "GS1-128"
        '
        'chkGS1Flag37
        '
        Me.chkGS1Flag37.Location = New System.Drawing.Point(19, 145)
        Me.chkGS1Flag37.Name = "chkGS1Flag37"
        Me.chkGS1Flag37.Size = New System.Drawing.Size(196, 24)
        Me.chkGS1Flag37.TabIndex = 23
        Me.chkGS1Flag37.Text = "Process AI37 as 4-digit number"
        '
        'chkGS1Enabled
        '
        Me.chkGS1Enabled.Location = New System.Drawing.Point(19, 20)
        Me.chkGS1Enabled.Name = "chkGS1Enabled"
        Me.chkGS1Enabled.Size = New System.Drawing.Size(196, 24)
        Me.chkGS1Enabled.TabIndex = 20
        Me.chkGS1Enabled.Text = "Enable GS1-128 Processing"
        '
        'btnGS1Apply
        '
        Me.btnGS1Apply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnGS1Apply.HelpCaption = Nothing
        Me.btnGS1Apply.HelpURL = Nothing
        Me.btnGS1Apply.Location = New System.Drawing.Point(157, 191)
        Me.btnGS1Apply.Name = "btnGS1Apply"
        Me.btnGS1Apply.Size = New System.Drawing.Size(58, 25)
        Me.btnGS1Apply.TabIndex = 17
        Me.btnGS1Apply.Text = "Apply"
        '
        'btnGS1ResetDefault
        '
        Me.btnGS1ResetDefault.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnGS1ResetDefault.HelpCaption = Nothing
        Me.btnGS1ResetDefault.HelpURL = Nothing
        Me.btnGS1ResetDefault.Location = New System.Drawing.Point(19, 191)
        Me.btnGS1ResetDefault.Name = "btnGS1ResetDefault"
        Me.btnGS1ResetDefault.Size = New System.Drawing.Size(113, 25)
        Me.btnGS1ResetDefault.TabIndex = 16
        Me.btnGS1ResetDefault.Text = "Reset to Default"
        '
        'lblGS1FNC1
        '
        Me.lblGS1FNC1.HelpCaption = Nothing
        Me.lblGS1FNC1.HelpURL = Nothing
        Me.lblGS1FNC1.Location = New System.Drawing.Point(19, 104)
        Me.lblGS1FNC1.Name = "lblGS1FNC1"
        Me.lblGS1FNC1.Size = New System.Drawing.Size(113, 14)
        Me.lblGS1FNC1.Text = "FNC1 Character"
        '
        'txtGS1FNC1Char
        '
        Me.txtGS1FNC1Char.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGS1FNC1Char.EscCodeEnabled = False
        Me.txtGS1FNC1Char.HelpCaption = Nothing
        Me.txtGS1FNC1Char.HelpURL = Nothing
        Me.txtGS1FNC1Char.Location = New System.Drawing.Point(157, 104)
        Me.txtGS1FNC1Char.Name = "txtGS1FNC1Char"
        Me.txtGS1FNC1Char.Size = New System.Drawing.Size(50, 21)
        Me.txtGS1FNC1Char.TabIndex = 13
        Me.txtGS1FNC1Char.Tag_Validating = ""
        Me.txtGS1FNC1Char.Text = "="
        '
        'lblGS1Prefix
        '
        Me.lblGS1Prefix.HelpCaption = Nothing
        Me.lblGS1Prefix.HelpURL = Nothing
        Me.lblGS1Prefix.Location = New System.Drawing.Point(19, 67)
        Me.lblGS1Prefix.Name = "lblGS1Prefix"
        Me.lblGS1Prefix.Size = New System.Drawing.Size(113, 14)
        Me.lblGS1Prefix.Text = "GS1-128 Prefix Seq"
        '
        'txtGS1Prefix
        '
        Me.txtGS1Prefix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGS1Prefix.EscCodeEnabled = False
        Me.txtGS1Prefix.HelpCaption = Nothing
        Me.txtGS1Prefix.HelpURL = Nothing
        Me.txtGS1Prefix.Location = New System.Drawing.Point(157, 67)
        Me.txtGS1Prefix.Name = "txtGS1Prefix"
        Me.txtGS1Prefix.Size = New System.Drawing.Size(50, 21)
        Me.txtGS1Prefix.TabIndex = 11
        Me.txtGS1Prefix.Tag_Validating = ""
        Me.txtGS1Prefix.Text = "]C1"
        '
        'tabLanguage
        '
        Me.tabLanguage.Controls.Add(Me.Label12)
        Me.tabLanguage.Controls.Add(Me.Label13)
        Me.tabLanguage.Controls.Add(Me.btnLangRefresh)
        Me.tabLanguage.Location = New System.Drawing.Point(0, 0)
        Me.tabLanguage.Name = "tabLanguage"
        Me.tabLanguage.Size = New System.Drawing.Size(232, 242)
        Me.tabLanguage.Text = "Language"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(21, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(198, 20)
        Me.Label12.Text = "Refresh Language Captions"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(20, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(199, 147)
        Me.Label13.Text = resources.GetString("Label13.Text")
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnLangRefresh
        '
        Me.btnLangRefresh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnLangRefresh.HelpCaption = Nothing
        Me.btnLangRefresh.HelpURL = Nothing
        Me.btnLangRefresh.Location = New System.Drawing.Point(32, 204)
        Me.btnLangRefresh.Name = "btnLangRefresh"
        Me.btnLangRefresh.Size = New System.Drawing.Size(175, 27)
        Me.btnLangRefresh.TabIndex = 0
        Me.btnLangRefresh.Text = "Refresh"
        '
        'tabDebug
        '
        Me.tabDebug.Controls.Add(Me.panelDebug)
        Me.tabDebug.Controls.Add(Me.chkDebug)
        Me.tabDebug.Location = New System.Drawing.Point(0, 0)
        Me.tabDebug.Name = "tabDebug"
        Me.tabDebug.Size = New System.Drawing.Size(232, 242)
        Me.tabDebug.Text = "Debug"
        '
        'panelDebug
        '
        Me.panelDebug.Controls.Add(Me.lblDebugForm)
        Me.panelDebug.Controls.Add(Me.txtDebugForm)
        Me.panelDebug.Controls.Add(Me.cboDebugPlatform)
        Me.panelDebug.Controls.Add(Me.lblDebugPlatform)
        Me.panelDebug.Controls.Add(Me.btnDebugApply)
        Me.panelDebug.Controls.Add(Me.lblDebugUserPassword)
        Me.panelDebug.Controls.Add(Me.lblDebugUserID)
        Me.panelDebug.Controls.Add(Me.txtDebugUserPassword)
        Me.panelDebug.Controls.Add(Me.txtDebugUserID)
        Me.panelDebug.Location = New System.Drawing.Point(17, 19)
        Me.panelDebug.Name = "panelDebug"
        Me.panelDebug.Size = New System.Drawing.Size(204, 226)
        '
        'lblDebugForm
        '
        Me.lblDebugForm.HelpCaption = Nothing
        Me.lblDebugForm.HelpURL = Nothing
        Me.lblDebugForm.Location = New System.Drawing.Point(17, 107)
        Me.lblDebugForm.Name = "lblDebugForm"
        Me.lblDebugForm.Size = New System.Drawing.Size(174, 14)
        Me.lblDebugForm.Text = "DEBUG Form (optional)"
        '
        'txtDebugForm
        '
        Me.txtDebugForm.EscCodeEnabled = False
        Me.txtDebugForm.HelpCaption = Nothing
        Me.txtDebugForm.HelpURL = Nothing
        Me.txtDebugForm.Location = New System.Drawing.Point(17, 124)
        Me.txtDebugForm.Name = "txtDebugForm"
        Me.txtDebugForm.Size = New System.Drawing.Size(177, 21)
        Me.txtDebugForm.TabIndex = 2
        Me.txtDebugForm.Tag_Validating = ""
        '
        'cboDebugPlatform
        '
        Me.cboDebugPlatform.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDebugPlatform.DisplayMember = "0"
        Me.cboDebugPlatform.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDebugPlatform.Items.Add("")
        Me.cboDebugPlatform.Items.Add("WINMOBILE")
        Me.cboDebugPlatform.Items.Add("WINCE")
        Me.cboDebugPlatform.Items.Add("PPC")
        Me.cboDebugPlatform.Location = New System.Drawing.Point(17, 172)
        Me.cboDebugPlatform.Name = "cboDebugPlatform"
        Me.cboDebugPlatform.Size = New System.Drawing.Size(177, 22)
        Me.cboDebugPlatform.TabIndex = 3
        '
        'lblDebugPlatform
        '
        Me.lblDebugPlatform.HelpCaption = Nothing
        Me.lblDebugPlatform.HelpURL = Nothing
        Me.lblDebugPlatform.Location = New System.Drawing.Point(15, 157)
        Me.lblDebugPlatform.Name = "lblDebugPlatform"
        Me.lblDebugPlatform.Size = New System.Drawing.Size(176, 13)
        Me.lblDebugPlatform.Text = "DEBUG Platform"
        '
        'btnDebugApply
        '
        Me.btnDebugApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnDebugApply.HelpCaption = Nothing
        Me.btnDebugApply.HelpURL = Nothing
        Me.btnDebugApply.Location = New System.Drawing.Point(106, 200)
        Me.btnDebugApply.Name = "btnDebugApply"
        Me.btnDebugApply.Size = New System.Drawing.Size(88, 20)
        Me.btnDebugApply.TabIndex = 4
        Me.btnDebugApply.Text = "Apply"
        '
        'lblDebugUserPassword
        '
        Me.lblDebugUserPassword.HelpCaption = Nothing
        Me.lblDebugUserPassword.HelpURL = Nothing
        Me.lblDebugUserPassword.Location = New System.Drawing.Point(17, 53)
        Me.lblDebugUserPassword.Name = "lblDebugUserPassword"
        Me.lblDebugUserPassword.Size = New System.Drawing.Size(176, 13)
        Me.lblDebugUserPassword.Text = "DEBUG User Password"
        '
        'lblDebugUserID
        '
        Me.lblDebugUserID.HelpCaption = Nothing
        Me.lblDebugUserID.HelpURL = Nothing
        Me.lblDebugUserID.Location = New System.Drawing.Point(17, 4)
        Me.lblDebugUserID.Name = "lblDebugUserID"
        Me.lblDebugUserID.Size = New System.Drawing.Size(174, 14)
        Me.lblDebugUserID.Text = "DEBUG User ID"
        '
        'txtDebugUserPassword
        '
        Me.txtDebugUserPassword.EscCodeEnabled = False
        Me.txtDebugUserPassword.HelpCaption = Nothing
        Me.txtDebugUserPassword.HelpURL = Nothing
        Me.txtDebugUserPassword.Location = New System.Drawing.Point(17, 69)
        Me.txtDebugUserPassword.Name = "txtDebugUserPassword"
        Me.txtDebugUserPassword.Size = New System.Drawing.Size(176, 21)
        Me.txtDebugUserPassword.TabIndex = 1
        Me.txtDebugUserPassword.Tag_Validating = ""
        Me.txtDebugUserPassword.Text = "txtDebugUserPassword"
        '
        'txtDebugUserID
        '
        Me.txtDebugUserID.EscCodeEnabled = False
        Me.txtDebugUserID.HelpCaption = Nothing
        Me.txtDebugUserID.HelpURL = Nothing
        Me.txtDebugUserID.Location = New System.Drawing.Point(17, 21)
        Me.txtDebugUserID.Name = "txtDebugUserID"
        Me.txtDebugUserID.Size = New System.Drawing.Size(177, 21)
        Me.txtDebugUserID.TabIndex = 0
        Me.txtDebugUserID.Tag_Validating = ""
        Me.txtDebugUserID.Text = "txtDebugUserID"
        '
        'chkDebug
        '
        Me.chkDebug.Location = New System.Drawing.Point(20, 0)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(191, 20)
        Me.chkDebug.TabIndex = 0
        Me.chkDebug.Text = "Enable DEBUG Mode"
        '
        'tabInit
        '
        Me.tabInit.Controls.Add(Me.Label11)
        Me.tabInit.Controls.Add(Me.btnInit)
        Me.tabInit.Controls.Add(Me.chkEnableBtnInit)
        Me.tabInit.Controls.Add(Me.Label10)
        Me.tabInit.Location = New System.Drawing.Point(0, 0)
        Me.tabInit.Name = "tabInit"
        Me.tabInit.Size = New System.Drawing.Size(232, 242)
        Me.tabInit.Text = "Initialise"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(22, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(198, 20)
        Me.Label11.Text = "Re-Initialise User Settings"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnInit
        '
        Me.btnInit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnInit.Location = New System.Drawing.Point(50, 194)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(138, 38)
        Me.btnInit.TabIndex = 2
        Me.btnInit.Text = "Reinitialise "
        '
        'chkEnableBtnInit
        '
        Me.chkEnableBtnInit.Location = New System.Drawing.Point(22, 161)
        Me.chkEnableBtnInit.Name = "chkEnableBtnInit"
        Me.chkEnableBtnInit.Size = New System.Drawing.Size(195, 27)
        Me.chkEnableBtnInit.TabIndex = 1
        Me.chkEnableBtnInit.Text = "Yes. I want to reinitialise."
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(21, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(199, 124)
        Me.Label10.Text = resources.GetString("Label10.Text")
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'colNo
        '
        Me.colNo.Text = "#"
        Me.colNo.Width = 20
        '
        'colSQLServer
        '
        Me.colSQLServer.Text = "SQL Server"
        Me.colSQLServer.Width = 110
        '
        'colSQLDatabase
        '
        Me.colSQLDatabase.Text = "Database"
        Me.colSQLDatabase.Width = 100
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Menu"
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.Text = "Setup"
        Me.TabControl1.ResumeLayout(False)
        Me.tabConnection.ResumeLayout(False)
        Me.tabActivation.ResumeLayout(False)
        Me.tabSetting.ResumeLayout(False)
        Me.tabReports.ResumeLayout(False)
        Me.tabZebraNetBridge.ResumeLayout(False)
        Me.tabGS1.ResumeLayout(False)
        Me.tabLanguage.ResumeLayout(False)
        Me.tabDebug.ResumeLayout(False)
        Me.panelDebug.ResumeLayout(False)
        Me.tabInit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
