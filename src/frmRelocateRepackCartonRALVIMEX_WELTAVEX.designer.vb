<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelocateRepackCartonRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabOuter = New System.Windows.Forms.TabPage()
        Me.btnO_NewOuterCartonNo = New WMS_RF3_ControlLibrary.CSButton()
        Me.CsLabel1 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtO_OuterCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnO_ItemNo = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtO_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnO_PalletNo = New WMS_RF3_ControlLibrary.CSButton()
        Me.btnO_NewPalletNo = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtO_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.txtO_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnO_Location = New WMS_RF3_ControlLibrary.CSButton()
        Me.btnO_Client = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtO_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.btnO_Details = New WMS_RF3_ControlLibrary.CSButton()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.btnO_Clear = New WMS_RF3_ControlLibrary.CSButton()
        Me.btnO_Grade = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtO_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnO_CreateOuterCarton = New WMS_RF3_ControlLibrary.CSButton()
        Me.tabInner = New System.Windows.Forms.TabPage()
        Me.CsLabel3 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtI_OuterCartonQty = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lvwI_InnerCartonList = New System.Windows.Forms.ListView()
        Me.btnI_AddInnerCarton = New WMS_RF3_ControlLibrary.CSButton()
        Me.CsLabel2 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtI_InnerCartonQty = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnI_InnerCartonNo = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtI_InnerCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.chkI_PrintLabel = New System.Windows.Forms.CheckBox()
        Me.tabUnpack = New System.Windows.Forms.TabPage()
        Me.CsLabel5 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtU_OuterCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnU_UnpackCarton = New WMS_RF3_ControlLibrary.CSButton()
        Me.CsLabel4 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtU_UnpackCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabOuter.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tabInner.SuspendLayout()
        Me.tabUnpack.SuspendLayout()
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabOuter)
        Me.TabControl1.Controls.Add(Me.tabInner)
        Me.TabControl1.Controls.Add(Me.tabUnpack)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tabOuter
        '
        Me.tabOuter.Controls.Add(Me.btnO_NewOuterCartonNo)
        Me.tabOuter.Controls.Add(Me.CsLabel1)
        Me.tabOuter.Controls.Add(Me.txtO_OuterCartonNo)
        Me.tabOuter.Controls.Add(Me.btnO_ItemNo)
        Me.tabOuter.Controls.Add(Me.txtO_ItemNo)
        Me.tabOuter.Controls.Add(Me.btnO_PalletNo)
        Me.tabOuter.Controls.Add(Me.btnO_NewPalletNo)
        Me.tabOuter.Controls.Add(Me.txtO_PalletNo)
        Me.tabOuter.Controls.Add(Me.txtO_Location)
        Me.tabOuter.Controls.Add(Me.btnO_Location)
        Me.tabOuter.Controls.Add(Me.btnO_Client)
        Me.tabOuter.Controls.Add(Me.txtO_Client)
        Me.tabOuter.Controls.Add(Me.PanelB)
        Me.tabOuter.Controls.Add(Me.PanelA)
        Me.tabOuter.Controls.Add(Me.btnO_Grade)
        Me.tabOuter.Controls.Add(Me.txtO_Grade)
        Me.tabOuter.Controls.Add(Me.btnO_CreateOuterCarton)
        Me.tabOuter.Location = New System.Drawing.Point(0, 0)
        Me.tabOuter.Name = "tabOuter"
        Me.tabOuter.Size = New System.Drawing.Size(240, 245)
        Me.tabOuter.Text = "Outer Carton"
        '
        'btnO_NewOuterCartonNo
        '
        Me.btnO_NewOuterCartonNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnO_NewOuterCartonNo.HelpCaption = Nothing
        Me.btnO_NewOuterCartonNo.HelpURL = Nothing
        Me.btnO_NewOuterCartonNo.Location = New System.Drawing.Point(61, 142)
        Me.btnO_NewOuterCartonNo.Name = "btnO_NewOuterCartonNo"
        Me.btnO_NewOuterCartonNo.Size = New System.Drawing.Size(18, 20)
        Me.btnO_NewOuterCartonNo.TabIndex = 132
        Me.btnO_NewOuterCartonNo.Text = "N"
        '
        'CsLabel1
        '
        Me.CsLabel1.HelpCaption = Nothing
        Me.CsLabel1.HelpURL = Nothing
        Me.CsLabel1.Location = New System.Drawing.Point(5, 138)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(73, 29)
        Me.CsLabel1.Text = "Outer Carton #"
        '
        'txtO_OuterCartonNo
        '
        Me.txtO_OuterCartonNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtO_OuterCartonNo.HelpCaption = Nothing
        Me.txtO_OuterCartonNo.HelpURL = Nothing
        Me.txtO_OuterCartonNo.Location = New System.Drawing.Point(84, 141)
        Me.txtO_OuterCartonNo.Name = "txtO_OuterCartonNo"
        Me.txtO_OuterCartonNo.Size = New System.Drawing.Size(153, 21)
        Me.txtO_OuterCartonNo.TabIndex = 5
        Me.txtO_OuterCartonNo.Tag_Validating = ""
        '
        'btnO_ItemNo
        '
        Me.btnO_ItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnO_ItemNo.HelpCaption = Nothing
        Me.btnO_ItemNo.HelpURL = Nothing
        Me.btnO_ItemNo.Location = New System.Drawing.Point(5, 88)
        Me.btnO_ItemNo.Name = "btnO_ItemNo"
        Me.btnO_ItemNo.Size = New System.Drawing.Size(73, 20)
        Me.btnO_ItemNo.TabIndex = 129
        Me.btnO_ItemNo.Text = "Item"
        '
        'txtO_ItemNo
        '
        Me.txtO_ItemNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtO_ItemNo.HelpCaption = Nothing
        Me.txtO_ItemNo.HelpURL = Nothing
        Me.txtO_ItemNo.Location = New System.Drawing.Point(84, 87)
        Me.txtO_ItemNo.Name = "txtO_ItemNo"
        Me.txtO_ItemNo.Size = New System.Drawing.Size(153, 21)
        Me.txtO_ItemNo.TabIndex = 3
        Me.txtO_ItemNo.Tag_Validating = ""
        '
        'btnO_PalletNo
        '
        Me.btnO_PalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnO_PalletNo.HelpCaption = Nothing
        Me.btnO_PalletNo.HelpURL = Nothing
        Me.btnO_PalletNo.Location = New System.Drawing.Point(5, 61)
        Me.btnO_PalletNo.Name = "btnO_PalletNo"
        Me.btnO_PalletNo.Size = New System.Drawing.Size(46, 20)
        Me.btnO_PalletNo.TabIndex = 127
        Me.btnO_PalletNo.Text = "Pallet"
        '
        'btnO_NewPalletNo
        '
        Me.btnO_NewPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnO_NewPalletNo.HelpCaption = Nothing
        Me.btnO_NewPalletNo.HelpURL = Nothing
        Me.btnO_NewPalletNo.Location = New System.Drawing.Point(61, 61)
        Me.btnO_NewPalletNo.Name = "btnO_NewPalletNo"
        Me.btnO_NewPalletNo.Size = New System.Drawing.Size(18, 20)
        Me.btnO_NewPalletNo.TabIndex = 126
        Me.btnO_NewPalletNo.Text = "N"
        '
        'txtO_PalletNo
        '
        Me.txtO_PalletNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtO_PalletNo.HelpCaption = Nothing
        Me.txtO_PalletNo.HelpURL = Nothing
        Me.txtO_PalletNo.Location = New System.Drawing.Point(84, 60)
        Me.txtO_PalletNo.Name = "txtO_PalletNo"
        Me.txtO_PalletNo.Size = New System.Drawing.Size(153, 21)
        Me.txtO_PalletNo.TabIndex = 2
        Me.txtO_PalletNo.Tag_Validating = ""
        Me.txtO_PalletNo.Text = "123456789012345678"
        '
        'txtO_Location
        '
        Me.txtO_Location.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtO_Location.HelpCaption = Nothing
        Me.txtO_Location.HelpURL = Nothing
        Me.txtO_Location.Location = New System.Drawing.Point(84, 33)
        Me.txtO_Location.Name = "txtO_Location"
        Me.txtO_Location.Size = New System.Drawing.Size(153, 21)
        Me.txtO_Location.TabIndex = 1
        Me.txtO_Location.Tag_Validating = ""
        '
        'btnO_Location
        '
        Me.btnO_Location.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnO_Location.HelpCaption = Nothing
        Me.btnO_Location.HelpURL = Nothing
        Me.btnO_Location.Location = New System.Drawing.Point(5, 33)
        Me.btnO_Location.Name = "btnO_Location"
        Me.btnO_Location.Size = New System.Drawing.Size(73, 20)
        Me.btnO_Location.TabIndex = 123
        Me.btnO_Location.Text = "Location"
        '
        'btnO_Client
        '
        Me.btnO_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnO_Client.HelpCaption = Nothing
        Me.btnO_Client.HelpURL = Nothing
        Me.btnO_Client.Location = New System.Drawing.Point(5, 7)
        Me.btnO_Client.Name = "btnO_Client"
        Me.btnO_Client.Size = New System.Drawing.Size(73, 20)
        Me.btnO_Client.TabIndex = 122
        Me.btnO_Client.Text = "Client"
        '
        'txtO_Client
        '
        Me.txtO_Client.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtO_Client.HelpCaption = Nothing
        Me.txtO_Client.HelpURL = Nothing
        Me.txtO_Client.Location = New System.Drawing.Point(84, 7)
        Me.txtO_Client.Name = "txtO_Client"
        Me.txtO_Client.Size = New System.Drawing.Size(153, 21)
        Me.txtO_Client.TabIndex = 0
        Me.txtO_Client.Tag_Validating = ""
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnO_Details)
        Me.PanelB.Location = New System.Drawing.Point(180, 208)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(57, 31)
        '
        'btnO_Details
        '
        Me.btnO_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnO_Details.HelpCaption = Nothing
        Me.btnO_Details.HelpURL = Nothing
        Me.btnO_Details.Location = New System.Drawing.Point(3, 3)
        Me.btnO_Details.Name = "btnO_Details"
        Me.btnO_Details.Size = New System.Drawing.Size(49, 26)
        Me.btnO_Details.TabIndex = 23
        Me.btnO_Details.Text = "Details"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnO_Clear)
        Me.PanelA.Location = New System.Drawing.Point(0, 208)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(58, 31)
        '
        'btnO_Clear
        '
        Me.btnO_Clear.HelpCaption = Nothing
        Me.btnO_Clear.HelpURL = Nothing
        Me.btnO_Clear.Location = New System.Drawing.Point(4, 2)
        Me.btnO_Clear.Name = "btnO_Clear"
        Me.btnO_Clear.Size = New System.Drawing.Size(49, 26)
        Me.btnO_Clear.TabIndex = 21
        Me.btnO_Clear.Text = "Clear"
        '
        'btnO_Grade
        '
        Me.btnO_Grade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnO_Grade.HelpCaption = Nothing
        Me.btnO_Grade.HelpURL = Nothing
        Me.btnO_Grade.Location = New System.Drawing.Point(5, 115)
        Me.btnO_Grade.Name = "btnO_Grade"
        Me.btnO_Grade.Size = New System.Drawing.Size(74, 20)
        Me.btnO_Grade.TabIndex = 109
        Me.btnO_Grade.Text = "Grade"
        '
        'txtO_Grade
        '
        Me.txtO_Grade.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtO_Grade.BackColor = System.Drawing.Color.White
        Me.txtO_Grade.HelpCaption = Nothing
        Me.txtO_Grade.HelpURL = Nothing
        Me.txtO_Grade.Location = New System.Drawing.Point(84, 114)
        Me.txtO_Grade.Name = "txtO_Grade"
        Me.txtO_Grade.Size = New System.Drawing.Size(153, 21)
        Me.txtO_Grade.TabIndex = 4
        Me.txtO_Grade.Tag_Validating = ""
        '
        'btnO_CreateOuterCarton
        '
        Me.btnO_CreateOuterCarton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnO_CreateOuterCarton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnO_CreateOuterCarton.HelpCaption = Nothing
        Me.btnO_CreateOuterCarton.HelpURL = Nothing
        Me.btnO_CreateOuterCarton.Location = New System.Drawing.Point(116, 168)
        Me.btnO_CreateOuterCarton.Name = "btnO_CreateOuterCarton"
        Me.btnO_CreateOuterCarton.Size = New System.Drawing.Size(121, 26)
        Me.btnO_CreateOuterCarton.TabIndex = 106
        Me.btnO_CreateOuterCarton.Text = "Create Outer Carton"
        '
        'tabInner
        '
        Me.tabInner.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tabInner.Controls.Add(Me.CsLabel3)
        Me.tabInner.Controls.Add(Me.txtI_OuterCartonQty)
        Me.tabInner.Controls.Add(Me.lvwI_InnerCartonList)
        Me.tabInner.Controls.Add(Me.btnI_AddInnerCarton)
        Me.tabInner.Controls.Add(Me.CsLabel2)
        Me.tabInner.Controls.Add(Me.txtI_InnerCartonQty)
        Me.tabInner.Controls.Add(Me.btnI_InnerCartonNo)
        Me.tabInner.Controls.Add(Me.txtI_InnerCartonNo)
        Me.tabInner.Controls.Add(Me.chkI_PrintLabel)
        Me.tabInner.Location = New System.Drawing.Point(0, 0)
        Me.tabInner.Name = "tabInner"
        Me.tabInner.Size = New System.Drawing.Size(240, 245)
        Me.tabInner.Text = "Inner Cartons"
        '
        'CsLabel3
        '
        Me.CsLabel3.HelpCaption = Nothing
        Me.CsLabel3.HelpURL = Nothing
        Me.CsLabel3.Location = New System.Drawing.Point(103, 70)
        Me.CsLabel3.Name = "CsLabel3"
        Me.CsLabel3.Size = New System.Drawing.Size(59, 16)
        Me.CsLabel3.Text = "Total Qty"
        Me.CsLabel3.Visible = False
        '
        'txtI_OuterCartonQty
        '
        Me.txtI_OuterCartonQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtI_OuterCartonQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtI_OuterCartonQty.HelpCaption = Nothing
        Me.txtI_OuterCartonQty.HelpURL = Nothing
        Me.txtI_OuterCartonQty.Location = New System.Drawing.Point(164, 68)
        Me.txtI_OuterCartonQty.Name = "txtI_OuterCartonQty"
        Me.txtI_OuterCartonQty.ReadOnly = True
        Me.txtI_OuterCartonQty.Size = New System.Drawing.Size(69, 21)
        Me.txtI_OuterCartonQty.TabIndex = 120
        Me.txtI_OuterCartonQty.Tag_Validating = ""
        Me.txtI_OuterCartonQty.Visible = False
        '
        'lvwI_InnerCartonList
        '
        Me.lvwI_InnerCartonList.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lvwI_InnerCartonList.Location = New System.Drawing.Point(0, 95)
        Me.lvwI_InnerCartonList.Name = "lvwI_InnerCartonList"
        Me.lvwI_InnerCartonList.Size = New System.Drawing.Size(240, 149)
        Me.lvwI_InnerCartonList.TabIndex = 118
        Me.lvwI_InnerCartonList.View = System.Windows.Forms.View.Details
        '
        'btnI_AddInnerCarton
        '
        Me.btnI_AddInnerCarton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnI_AddInnerCarton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnI_AddInnerCarton.HelpCaption = Nothing
        Me.btnI_AddInnerCarton.HelpURL = Nothing
        Me.btnI_AddInnerCarton.Location = New System.Drawing.Point(165, 32)
        Me.btnI_AddInnerCarton.Name = "btnI_AddInnerCarton"
        Me.btnI_AddInnerCarton.Size = New System.Drawing.Size(70, 21)
        Me.btnI_AddInnerCarton.TabIndex = 117
        Me.btnI_AddInnerCarton.Text = "Add Carton"
        '
        'CsLabel2
        '
        Me.CsLabel2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel2.HelpCaption = Nothing
        Me.CsLabel2.HelpURL = Nothing
        Me.CsLabel2.Location = New System.Drawing.Point(9, 28)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(59, 28)
        Me.CsLabel2.Text = "Inner Carton Qty"
        '
        'txtI_InnerCartonQty
        '
        Me.txtI_InnerCartonQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtI_InnerCartonQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtI_InnerCartonQty.HelpCaption = Nothing
        Me.txtI_InnerCartonQty.HelpURL = Nothing
        Me.txtI_InnerCartonQty.Location = New System.Drawing.Point(82, 32)
        Me.txtI_InnerCartonQty.Name = "txtI_InnerCartonQty"
        Me.txtI_InnerCartonQty.ReadOnly = True
        Me.txtI_InnerCartonQty.Size = New System.Drawing.Size(69, 21)
        Me.txtI_InnerCartonQty.TabIndex = 115
        Me.txtI_InnerCartonQty.Tag_Validating = ""
        '
        'btnI_InnerCartonNo
        '
        Me.btnI_InnerCartonNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnI_InnerCartonNo.HelpCaption = Nothing
        Me.btnI_InnerCartonNo.HelpURL = Nothing
        Me.btnI_InnerCartonNo.Location = New System.Drawing.Point(3, 7)
        Me.btnI_InnerCartonNo.Name = "btnI_InnerCartonNo"
        Me.btnI_InnerCartonNo.Size = New System.Drawing.Size(73, 20)
        Me.btnI_InnerCartonNo.TabIndex = 113
        Me.btnI_InnerCartonNo.Text = "Inner Ctn #"
        '
        'txtI_InnerCartonNo
        '
        Me.txtI_InnerCartonNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtI_InnerCartonNo.HelpCaption = Nothing
        Me.txtI_InnerCartonNo.HelpURL = Nothing
        Me.txtI_InnerCartonNo.Location = New System.Drawing.Point(82, 6)
        Me.txtI_InnerCartonNo.Name = "txtI_InnerCartonNo"
        Me.txtI_InnerCartonNo.Size = New System.Drawing.Size(153, 21)
        Me.txtI_InnerCartonNo.TabIndex = 112
        Me.txtI_InnerCartonNo.Tag_Validating = ""
        '
        'chkI_PrintLabel
        '
        Me.chkI_PrintLabel.Location = New System.Drawing.Point(3, 70)
        Me.chkI_PrintLabel.Name = "chkI_PrintLabel"
        Me.chkI_PrintLabel.Size = New System.Drawing.Size(94, 19)
        Me.chkI_PrintLabel.TabIndex = 111
        Me.chkI_PrintLabel.Text = "Print Label"
        Me.chkI_PrintLabel.Visible = False
        '
        'tabUnpack
        '
        Me.tabUnpack.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tabUnpack.Controls.Add(Me.CsLabel5)
        Me.tabUnpack.Controls.Add(Me.txtU_OuterCartonNo)
        Me.tabUnpack.Controls.Add(Me.btnU_UnpackCarton)
        Me.tabUnpack.Controls.Add(Me.CsLabel4)
        Me.tabUnpack.Controls.Add(Me.txtU_UnpackCartonNo)
        Me.tabUnpack.Location = New System.Drawing.Point(0, 0)
        Me.tabUnpack.Name = "tabUnpack"
        Me.tabUnpack.Size = New System.Drawing.Size(240, 245)
        Me.tabUnpack.Text = "Unpack Carton"
        '
        'CsLabel5
        '
        Me.CsLabel5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel5.HelpCaption = Nothing
        Me.CsLabel5.HelpURL = Nothing
        Me.CsLabel5.Location = New System.Drawing.Point(15, 10)
        Me.CsLabel5.Name = "CsLabel5"
        Me.CsLabel5.Size = New System.Drawing.Size(59, 28)
        Me.CsLabel5.Text = "Outer Carton #"
        '
        'txtU_OuterCartonNo
        '
        Me.txtU_OuterCartonNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_OuterCartonNo.HelpCaption = Nothing
        Me.txtU_OuterCartonNo.HelpURL = Nothing
        Me.txtU_OuterCartonNo.Location = New System.Drawing.Point(80, 17)
        Me.txtU_OuterCartonNo.Name = "txtU_OuterCartonNo"
        Me.txtU_OuterCartonNo.Size = New System.Drawing.Size(153, 21)
        Me.txtU_OuterCartonNo.TabIndex = 0
        Me.txtU_OuterCartonNo.Tag_Validating = ""
        '
        'btnU_UnpackCarton
        '
        Me.btnU_UnpackCarton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnU_UnpackCarton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnU_UnpackCarton.HelpCaption = Nothing
        Me.btnU_UnpackCarton.HelpURL = Nothing
        Me.btnU_UnpackCarton.Location = New System.Drawing.Point(140, 90)
        Me.btnU_UnpackCarton.Name = "btnU_UnpackCarton"
        Me.btnU_UnpackCarton.Size = New System.Drawing.Size(93, 21)
        Me.btnU_UnpackCarton.TabIndex = 118
        Me.btnU_UnpackCarton.Text = "Unpack Carton"
        '
        'CsLabel4
        '
        Me.CsLabel4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel4.HelpCaption = Nothing
        Me.CsLabel4.HelpURL = Nothing
        Me.CsLabel4.Location = New System.Drawing.Point(15, 44)
        Me.CsLabel4.Name = "CsLabel4"
        Me.CsLabel4.Size = New System.Drawing.Size(59, 28)
        Me.CsLabel4.Text = "Inner Carton #"
        '
        'txtU_UnpackCartonNo
        '
        Me.txtU_UnpackCartonNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_UnpackCartonNo.HelpCaption = Nothing
        Me.txtU_UnpackCartonNo.HelpURL = Nothing
        Me.txtU_UnpackCartonNo.Location = New System.Drawing.Point(80, 44)
        Me.txtU_UnpackCartonNo.Name = "txtU_UnpackCartonNo"
        Me.txtU_UnpackCartonNo.Size = New System.Drawing.Size(153, 21)
        Me.txtU_UnpackCartonNo.TabIndex = 1
        Me.txtU_UnpackCartonNo.Tag_Validating = ""
        '
        'frmRelocateRepackCartonRALVIMEX_WELTAVEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmRelocateRepackCartonRALVIMEX_WELTAVEX"
        Me.Text = "Repack Carton (WELTAVEX)"
        Me.TabControl1.ResumeLayout(False)
        Me.tabOuter.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tabInner.ResumeLayout(False)
        Me.tabUnpack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabOuter As System.Windows.Forms.TabPage
    Friend WithEvents tabInner As System.Windows.Forms.TabPage
    Friend WithEvents btnO_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtO_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnO_CreateOuterCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents btnO_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents btnO_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnO_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtO_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents tabUnpack As System.Windows.Forms.TabPage
    Friend WithEvents btnO_Location As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtO_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtO_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnO_NewPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnO_PalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtO_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnO_ItemNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtO_OuterCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnI_InnerCartonNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtI_InnerCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents chkI_PrintLabel As System.Windows.Forms.CheckBox
    Friend WithEvents lvwI_InnerCartonList As System.Windows.Forms.ListView
    Friend WithEvents btnI_AddInnerCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtI_InnerCartonQty As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtI_OuterCartonQty As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnU_UnpackCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_UnpackCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnO_NewOuterCartonNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_OuterCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
End Class
