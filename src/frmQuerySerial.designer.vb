Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuerySerial
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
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
        Me.components = New System.ComponentModel.Container()
        Dim tpgCartonDetail As System.Windows.Forms.TabPage
        Me.btnFind_CD = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtToFind_CD = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.Listview_CD = New System.Windows.Forms.ListView()
        Dim tpgPalletDetail As System.Windows.Forms.TabPage
        Me.btnSelect_PD = New WMS_RF3_ControlLibrary.CSButton()
        Me.btnFind_PD = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtToFind_PD = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.ListView_PD = New System.Windows.Forms.ListView()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpgGeneral = New System.Windows.Forms.TabPage()
        Me.btnItemNo = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtItemNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.btnSerialNo = New WMS_RF3_ControlLibrary.CSButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox()
        Me.Label6 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtCartonNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtStatus = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.Label4 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtLocation = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.Label3 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtWarehouse = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.Label2 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtPalletNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.txtSerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnClient = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtClient = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.btnQuery = New WMS_RF3_ControlLibrary.CSButton()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.btnClear = New WMS_RF3_ControlLibrary.CSButton()
        Me.tpgInfo = New System.Windows.Forms.TabPage()
        Me.CsLabel8 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtSONo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.CsLabel7 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtPickWONo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.CsLabel6 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtItemClass = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.CsLabel1 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtBatchNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.CsLabel2 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtGrade = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.CsLabel3 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtItemColor = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.CsLabel4 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtItemSize = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.CsLabel5 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtLotNo = New WMS_RF3_ControlLibrary.CSTextBox()
        tpgCartonDetail = New System.Windows.Forms.TabPage()
        tpgPalletDetail = New System.Windows.Forms.TabPage()
        tpgCartonDetail.SuspendLayout()
        tpgPalletDetail.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpgGeneral.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tpgInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tpgCartonDetail
        '
        tpgCartonDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        tpgCartonDetail.Controls.Add(Me.btnFind_CD)
        tpgCartonDetail.Controls.Add(Me.txtToFind_CD)
        tpgCartonDetail.Controls.Add(Me.Listview_CD)
        tpgCartonDetail.Location = New System.Drawing.Point(0, 0)
        tpgCartonDetail.Name = "tpgCartonDetail"
        tpgCartonDetail.Size = New System.Drawing.Size(232, 239)
        '
        'btnFind_CD
        '
        Me.btnFind_CD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind_CD.HelpCaption = Nothing
        Me.btnFind_CD.HelpURL = Nothing
        Me.btnFind_CD.Location = New System.Drawing.Point(205, 216)
        Me.btnFind_CD.Name = "btnFind_CD"
        Me.btnFind_CD.Size = New System.Drawing.Size(20, 20)
        Me.btnFind_CD.TabIndex = 55
        Me.btnFind_CD.Text = "?"
        '
        'txtToFind_CD
        '
        Me.txtToFind_CD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtToFind_CD.EscCodeEnabled = False
        Me.txtToFind_CD.HelpCaption = Nothing
        Me.txtToFind_CD.HelpURL = Nothing
        Me.txtToFind_CD.Location = New System.Drawing.Point(7, 215)
        Me.txtToFind_CD.Name = "txtToFind_CD"
        Me.txtToFind_CD.Size = New System.Drawing.Size(192, 21)
        Me.txtToFind_CD.TabIndex = 54
        Me.txtToFind_CD.Tag_Validating = ""
        '
        'Listview_CD
        '
        Me.Listview_CD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Listview_CD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Listview_CD.Location = New System.Drawing.Point(0, 0)
        Me.Listview_CD.Name = "Listview_CD"
        Me.Listview_CD.Size = New System.Drawing.Size(232, 206)
        Me.Listview_CD.TabIndex = 53
        '
        'tpgPalletDetail
        '
        tpgPalletDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        tpgPalletDetail.Controls.Add(Me.btnSelect_PD)
        tpgPalletDetail.Controls.Add(Me.btnFind_PD)
        tpgPalletDetail.Controls.Add(Me.txtToFind_PD)
        tpgPalletDetail.Controls.Add(Me.ListView_PD)
        tpgPalletDetail.Location = New System.Drawing.Point(0, 0)
        tpgPalletDetail.Name = "tpgPalletDetail"
        tpgPalletDetail.Size = New System.Drawing.Size(232, 239)
        '
        'btnSelect_PD
        '
        Me.btnSelect_PD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect_PD.HelpCaption = Nothing
        Me.btnSelect_PD.HelpURL = Nothing
        Me.btnSelect_PD.Location = New System.Drawing.Point(167, 212)
        Me.btnSelect_PD.Name = "btnSelect_PD"
        Me.btnSelect_PD.Size = New System.Drawing.Size(50, 21)
        Me.btnSelect_PD.TabIndex = 59
        Me.btnSelect_PD.Text = "Select"
        '
        'btnFind_PD
        '
        Me.btnFind_PD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFind_PD.HelpCaption = Nothing
        Me.btnFind_PD.HelpURL = Nothing
        Me.btnFind_PD.Location = New System.Drawing.Point(113, 214)
        Me.btnFind_PD.Name = "btnFind_PD"
        Me.btnFind_PD.Size = New System.Drawing.Size(20, 20)
        Me.btnFind_PD.TabIndex = 58
        Me.btnFind_PD.Text = "?"
        '
        'txtToFind_PD
        '
        Me.txtToFind_PD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtToFind_PD.EscCodeEnabled = False
        Me.txtToFind_PD.HelpCaption = Nothing
        Me.txtToFind_PD.HelpURL = Nothing
        Me.txtToFind_PD.Location = New System.Drawing.Point(7, 212)
        Me.txtToFind_PD.Name = "txtToFind_PD"
        Me.txtToFind_PD.Size = New System.Drawing.Size(100, 21)
        Me.txtToFind_PD.TabIndex = 57
        Me.txtToFind_PD.Tag_Validating = ""
        '
        'ListView_PD
        '
        Me.ListView_PD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_PD.Location = New System.Drawing.Point(0, 0)
        Me.ListView_PD.Name = "ListView_PD"
        Me.ListView_PD.Size = New System.Drawing.Size(232, 203)
        Me.ListView_PD.TabIndex = 56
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
        Me.TabControl1.Controls.Add(Me.tpgInfo)
        Me.TabControl1.Controls.Add(tpgCartonDetail)
        Me.TabControl1.Controls.Add(tpgPalletDetail)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 265)
        Me.TabControl1.TabIndex = 42
        '
        'tpgGeneral
        '
        Me.tpgGeneral.Controls.Add(Me.btnItemNo)
        Me.tpgGeneral.Controls.Add(Me.txtItemNo)
        Me.tpgGeneral.Controls.Add(Me.btnSerialNo)
        Me.tpgGeneral.Controls.Add(Me.Panel1)
        Me.tpgGeneral.Controls.Add(Me.txtSerialNo)
        Me.tpgGeneral.Controls.Add(Me.btnClient)
        Me.tpgGeneral.Controls.Add(Me.txtClient)
        Me.tpgGeneral.Controls.Add(Me.PanelB)
        Me.tpgGeneral.Controls.Add(Me.PanelA)
        Me.tpgGeneral.Location = New System.Drawing.Point(0, 0)
        Me.tpgGeneral.Name = "tpgGeneral"
        Me.tpgGeneral.Size = New System.Drawing.Size(240, 242)
        Me.tpgGeneral.Text = "General Info"
        '
        'btnItemNo
        '
        Me.btnItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnItemNo.HelpCaption = Nothing
        Me.btnItemNo.HelpURL = Nothing
        Me.btnItemNo.Location = New System.Drawing.Point(6, 54)
        Me.btnItemNo.Name = "btnItemNo"
        Me.btnItemNo.Size = New System.Drawing.Size(57, 20)
        Me.btnItemNo.TabIndex = 51
        Me.btnItemNo.Text = "Item"
        '
        'txtItemNo
        '
        Me.txtItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemNo.BackColor = System.Drawing.Color.White
        Me.txtItemNo.EscCodeEnabled = False
        Me.txtItemNo.HelpCaption = Nothing
        Me.txtItemNo.HelpURL = Nothing
        Me.txtItemNo.Location = New System.Drawing.Point(69, 55)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(170, 21)
        Me.txtItemNo.TabIndex = 2
        Me.txtItemNo.Tag_Validating = ""
        '
        'btnSerialNo
        '
        Me.btnSerialNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSerialNo.HelpCaption = Nothing
        Me.btnSerialNo.HelpURL = Nothing
        Me.btnSerialNo.Location = New System.Drawing.Point(6, 30)
        Me.btnSerialNo.Name = "btnSerialNo"
        Me.btnSerialNo.Size = New System.Drawing.Size(57, 20)
        Me.btnSerialNo.TabIndex = 46
        Me.btnSerialNo.Text = "Serial #"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.txtItemDescription)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtCartonNo)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtStatus)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtLocation)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtWarehouse)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtPalletNo)
        Me.Panel1.Location = New System.Drawing.Point(0, 80)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(256, 160)
        '
        'txtItemDescription
        '
        Me.txtItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtItemDescription.EscCodeEnabled = False
        Me.txtItemDescription.HelpCaption = Nothing
        Me.txtItemDescription.HelpURL = Nothing
        Me.txtItemDescription.Location = New System.Drawing.Point(6, 4)
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.ReadOnly = True
        Me.txtItemDescription.Size = New System.Drawing.Size(225, 21)
        Me.txtItemDescription.TabIndex = 6
        Me.txtItemDescription.Tag_Validating = ""
        Me.txtItemDescription.WordWrap = False
        '
        'Label6
        '
        Me.Label6.HelpCaption = Nothing
        Me.Label6.HelpURL = Nothing
        Me.Label6.Location = New System.Drawing.Point(8, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 17)
        Me.Label6.Text = "Carton #"
        '
        'txtCartonNo
        '
        Me.txtCartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCartonNo.EscCodeEnabled = False
        Me.txtCartonNo.HelpCaption = Nothing
        Me.txtCartonNo.HelpURL = Nothing
        Me.txtCartonNo.Location = New System.Drawing.Point(69, 54)
        Me.txtCartonNo.Name = "txtCartonNo"
        Me.txtCartonNo.ReadOnly = True
        Me.txtCartonNo.Size = New System.Drawing.Size(162, 21)
        Me.txtCartonNo.TabIndex = 1
        Me.txtCartonNo.Tag_Validating = ""
        '
        'Label5
        '
        Me.Label5.HelpCaption = Nothing
        Me.Label5.HelpURL = Nothing
        Me.Label5.Location = New System.Drawing.Point(8, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 17)
        Me.Label5.Text = "Status"
        '
        'txtStatus
        '
        Me.txtStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtStatus.EscCodeEnabled = False
        Me.txtStatus.HelpCaption = Nothing
        Me.txtStatus.HelpURL = Nothing
        Me.txtStatus.Location = New System.Drawing.Point(69, 31)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(162, 21)
        Me.txtStatus.TabIndex = 0
        Me.txtStatus.Tag_Validating = ""
        '
        'Label4
        '
        Me.Label4.HelpCaption = Nothing
        Me.Label4.HelpURL = Nothing
        Me.Label4.Location = New System.Drawing.Point(8, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 17)
        Me.Label4.Text = "Location"
        '
        'txtLocation
        '
        Me.txtLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLocation.EscCodeEnabled = False
        Me.txtLocation.HelpCaption = Nothing
        Me.txtLocation.HelpURL = Nothing
        Me.txtLocation.Location = New System.Drawing.Point(69, 128)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        Me.txtLocation.Size = New System.Drawing.Size(162, 21)
        Me.txtLocation.TabIndex = 4
        Me.txtLocation.Tag_Validating = ""
        '
        'Label3
        '
        Me.Label3.HelpCaption = Nothing
        Me.Label3.HelpURL = Nothing
        Me.Label3.Location = New System.Drawing.Point(8, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 17)
        Me.Label3.Text = "WH"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtWarehouse.EscCodeEnabled = False
        Me.txtWarehouse.HelpCaption = Nothing
        Me.txtWarehouse.HelpURL = Nothing
        Me.txtWarehouse.Location = New System.Drawing.Point(69, 103)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(162, 21)
        Me.txtWarehouse.TabIndex = 3
        Me.txtWarehouse.Tag_Validating = ""
        '
        'Label2
        '
        Me.Label2.HelpCaption = Nothing
        Me.Label2.HelpURL = Nothing
        Me.Label2.Location = New System.Drawing.Point(8, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 17)
        Me.Label2.Text = "Pallet #"
        '
        'txtPalletNo
        '
        Me.txtPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPalletNo.EscCodeEnabled = False
        Me.txtPalletNo.HelpCaption = Nothing
        Me.txtPalletNo.HelpURL = Nothing
        Me.txtPalletNo.Location = New System.Drawing.Point(69, 78)
        Me.txtPalletNo.Name = "txtPalletNo"
        Me.txtPalletNo.ReadOnly = True
        Me.txtPalletNo.Size = New System.Drawing.Size(162, 21)
        Me.txtPalletNo.TabIndex = 2
        Me.txtPalletNo.Tag_Validating = ""
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSerialNo.EscCodeEnabled = False
        Me.txtSerialNo.HelpCaption = Nothing
        Me.txtSerialNo.HelpURL = Nothing
        Me.txtSerialNo.Location = New System.Drawing.Point(69, 30)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(170, 21)
        Me.txtSerialNo.TabIndex = 1
        Me.txtSerialNo.Tag_Validating = ""
        '
        'btnClient
        '
        Me.btnClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClient.HelpCaption = Nothing
        Me.btnClient.HelpURL = Nothing
        Me.btnClient.Location = New System.Drawing.Point(6, 7)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(57, 20)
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
        Me.txtClient.Location = New System.Drawing.Point(69, 6)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(170, 21)
        Me.txtClient.TabIndex = 0
        Me.txtClient.Tag_Validating = ""
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnQuery)
        Me.PanelB.Location = New System.Drawing.Point(210, 209)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(47, 30)
        '
        'btnQuery
        '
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
        Me.btnClear.HelpCaption = Nothing
        Me.btnClear.HelpURL = Nothing
        Me.btnClear.Location = New System.Drawing.Point(0, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(50, 21)
        Me.btnClear.TabIndex = 46
        Me.btnClear.Text = "Clear"
        '
        'tpgInfo
        '
        Me.tpgInfo.Controls.Add(Me.CsLabel8)
        Me.tpgInfo.Controls.Add(Me.txtSONo)
        Me.tpgInfo.Controls.Add(Me.CsLabel7)
        Me.tpgInfo.Controls.Add(Me.txtPickWONo)
        Me.tpgInfo.Controls.Add(Me.CsLabel6)
        Me.tpgInfo.Controls.Add(Me.txtItemClass)
        Me.tpgInfo.Controls.Add(Me.CsLabel1)
        Me.tpgInfo.Controls.Add(Me.txtBatchNo)
        Me.tpgInfo.Controls.Add(Me.CsLabel2)
        Me.tpgInfo.Controls.Add(Me.txtGrade)
        Me.tpgInfo.Controls.Add(Me.CsLabel3)
        Me.tpgInfo.Controls.Add(Me.txtItemColor)
        Me.tpgInfo.Controls.Add(Me.CsLabel4)
        Me.tpgInfo.Controls.Add(Me.txtItemSize)
        Me.tpgInfo.Controls.Add(Me.CsLabel5)
        Me.tpgInfo.Controls.Add(Me.txtLotNo)
        Me.tpgInfo.Location = New System.Drawing.Point(0, 0)
        Me.tpgInfo.Name = "tpgInfo"
        Me.tpgInfo.Size = New System.Drawing.Size(240, 242)
        Me.tpgInfo.Text = "Item Info"
        '
        'CsLabel8
        '
        Me.CsLabel8.HelpCaption = Nothing
        Me.CsLabel8.HelpURL = Nothing
        Me.CsLabel8.Location = New System.Drawing.Point(10, 205)
        Me.CsLabel8.Name = "CsLabel8"
        Me.CsLabel8.Size = New System.Drawing.Size(55, 17)
        Me.CsLabel8.Text = "SO #"
        '
        'txtSONo
        '
        Me.txtSONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSONo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSONo.EscCodeEnabled = False
        Me.txtSONo.HelpCaption = Nothing
        Me.txtSONo.HelpURL = Nothing
        Me.txtSONo.Location = New System.Drawing.Point(71, 205)
        Me.txtSONo.Name = "txtSONo"
        Me.txtSONo.ReadOnly = True
        Me.txtSONo.Size = New System.Drawing.Size(162, 21)
        Me.txtSONo.TabIndex = 24
        Me.txtSONo.Tag_Validating = ""
        '
        'CsLabel7
        '
        Me.CsLabel7.HelpCaption = Nothing
        Me.CsLabel7.HelpURL = Nothing
        Me.CsLabel7.Location = New System.Drawing.Point(10, 178)
        Me.CsLabel7.Name = "CsLabel7"
        Me.CsLabel7.Size = New System.Drawing.Size(55, 17)
        Me.CsLabel7.Text = "Pick WO"
        '
        'txtPickWONo
        '
        Me.txtPickWONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPickWONo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPickWONo.EscCodeEnabled = False
        Me.txtPickWONo.HelpCaption = Nothing
        Me.txtPickWONo.HelpURL = Nothing
        Me.txtPickWONo.Location = New System.Drawing.Point(71, 178)
        Me.txtPickWONo.Name = "txtPickWONo"
        Me.txtPickWONo.ReadOnly = True
        Me.txtPickWONo.Size = New System.Drawing.Size(162, 21)
        Me.txtPickWONo.TabIndex = 21
        Me.txtPickWONo.Tag_Validating = ""
        '
        'CsLabel6
        '
        Me.CsLabel6.HelpCaption = Nothing
        Me.CsLabel6.HelpURL = Nothing
        Me.CsLabel6.Location = New System.Drawing.Point(10, 131)
        Me.CsLabel6.Name = "CsLabel6"
        Me.CsLabel6.Size = New System.Drawing.Size(55, 17)
        Me.CsLabel6.Text = "Class"
        '
        'txtItemClass
        '
        Me.txtItemClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtItemClass.EscCodeEnabled = False
        Me.txtItemClass.HelpCaption = Nothing
        Me.txtItemClass.HelpURL = Nothing
        Me.txtItemClass.Location = New System.Drawing.Point(71, 131)
        Me.txtItemClass.Name = "txtItemClass"
        Me.txtItemClass.ReadOnly = True
        Me.txtItemClass.Size = New System.Drawing.Size(162, 21)
        Me.txtItemClass.TabIndex = 18
        Me.txtItemClass.Tag_Validating = ""
        '
        'CsLabel1
        '
        Me.CsLabel1.HelpCaption = Nothing
        Me.CsLabel1.HelpURL = Nothing
        Me.CsLabel1.Location = New System.Drawing.Point(10, 30)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(55, 17)
        Me.CsLabel1.Text = "Batch #"
        '
        'txtBatchNo
        '
        Me.txtBatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBatchNo.EscCodeEnabled = False
        Me.txtBatchNo.HelpCaption = Nothing
        Me.txtBatchNo.HelpURL = Nothing
        Me.txtBatchNo.Location = New System.Drawing.Point(71, 30)
        Me.txtBatchNo.Name = "txtBatchNo"
        Me.txtBatchNo.ReadOnly = True
        Me.txtBatchNo.Size = New System.Drawing.Size(162, 21)
        Me.txtBatchNo.TabIndex = 9
        Me.txtBatchNo.Tag_Validating = ""
        '
        'CsLabel2
        '
        Me.CsLabel2.HelpCaption = Nothing
        Me.CsLabel2.HelpURL = Nothing
        Me.CsLabel2.Location = New System.Drawing.Point(10, 7)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(55, 17)
        Me.CsLabel2.Text = "Grade"
        '
        'txtGrade
        '
        Me.txtGrade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtGrade.EscCodeEnabled = False
        Me.txtGrade.HelpCaption = Nothing
        Me.txtGrade.HelpURL = Nothing
        Me.txtGrade.Location = New System.Drawing.Point(71, 7)
        Me.txtGrade.Name = "txtGrade"
        Me.txtGrade.ReadOnly = True
        Me.txtGrade.Size = New System.Drawing.Size(162, 21)
        Me.txtGrade.TabIndex = 7
        Me.txtGrade.Tag_Validating = ""
        '
        'CsLabel3
        '
        Me.CsLabel3.HelpCaption = Nothing
        Me.CsLabel3.HelpURL = Nothing
        Me.CsLabel3.Location = New System.Drawing.Point(10, 104)
        Me.CsLabel3.Name = "CsLabel3"
        Me.CsLabel3.Size = New System.Drawing.Size(55, 17)
        Me.CsLabel3.Text = "Color"
        '
        'txtItemColor
        '
        Me.txtItemColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtItemColor.EscCodeEnabled = False
        Me.txtItemColor.HelpCaption = Nothing
        Me.txtItemColor.HelpURL = Nothing
        Me.txtItemColor.Location = New System.Drawing.Point(71, 104)
        Me.txtItemColor.Name = "txtItemColor"
        Me.txtItemColor.ReadOnly = True
        Me.txtItemColor.Size = New System.Drawing.Size(162, 21)
        Me.txtItemColor.TabIndex = 14
        Me.txtItemColor.Tag_Validating = ""
        '
        'CsLabel4
        '
        Me.CsLabel4.HelpCaption = Nothing
        Me.CsLabel4.HelpURL = Nothing
        Me.CsLabel4.Location = New System.Drawing.Point(10, 79)
        Me.CsLabel4.Name = "CsLabel4"
        Me.CsLabel4.Size = New System.Drawing.Size(55, 17)
        Me.CsLabel4.Text = "Size"
        '
        'txtItemSize
        '
        Me.txtItemSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtItemSize.EscCodeEnabled = False
        Me.txtItemSize.HelpCaption = Nothing
        Me.txtItemSize.HelpURL = Nothing
        Me.txtItemSize.Location = New System.Drawing.Point(71, 79)
        Me.txtItemSize.Name = "txtItemSize"
        Me.txtItemSize.ReadOnly = True
        Me.txtItemSize.Size = New System.Drawing.Size(162, 21)
        Me.txtItemSize.TabIndex = 12
        Me.txtItemSize.Tag_Validating = ""
        '
        'CsLabel5
        '
        Me.CsLabel5.HelpCaption = Nothing
        Me.CsLabel5.HelpURL = Nothing
        Me.CsLabel5.Location = New System.Drawing.Point(10, 54)
        Me.CsLabel5.Name = "CsLabel5"
        Me.CsLabel5.Size = New System.Drawing.Size(55, 17)
        Me.CsLabel5.Text = "Lot #"
        '
        'txtLotNo
        '
        Me.txtLotNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLotNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLotNo.EscCodeEnabled = False
        Me.txtLotNo.HelpCaption = Nothing
        Me.txtLotNo.HelpURL = Nothing
        Me.txtLotNo.Location = New System.Drawing.Point(71, 54)
        Me.txtLotNo.Name = "txtLotNo"
        Me.txtLotNo.ReadOnly = True
        Me.txtLotNo.Size = New System.Drawing.Size(162, 21)
        Me.txtLotNo.TabIndex = 10
        Me.txtLotNo.Tag_Validating = ""
        '
        'frmQuerySerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.Name = "frmQuerySerial"
        Me.Text = "Query Serial"
        tpgCartonDetail.ResumeLayout(False)
        tpgPalletDetail.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpgGeneral.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tpgInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgGeneral As System.Windows.Forms.TabPage
    Friend WithEvents txtSerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents Listview_CD As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtPalletNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnFind_CD As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtToFind_CD As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtStatus As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLocation As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtWarehouse As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents ListView_PD As System.Windows.Forms.ListView
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnQuery As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnClear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtCartonNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents btnSelect_PD As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnFind_PD As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtToFind_PD As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnSerialNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnItemNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtItemNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents tpgInfo As System.Windows.Forms.TabPage
    Friend WithEvents CsLabel1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtBatchNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsLabel2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtGrade As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsLabel3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtItemColor As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsLabel4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtItemSize As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsLabel5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLotNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsLabel6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtItemClass As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsLabel8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtSONo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsLabel7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtPickWONo As WMS_RF3_ControlLibrary.CSTextBox
End Class
