<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapProductBarcode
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
        Me.components = New System.ComponentModel.Container
        Me.tpgBarcode = New System.Windows.Forms.TabPage
        Me.btnB_Refresh = New WMS_RF3_ControlLibrary.CSButton
        Me.btnB_UnMap = New WMS_RF3_ControlLibrary.CSButton
        Me.chkB_ShowDetails = New System.Windows.Forms.CheckBox
        Me.ListView_B = New System.Windows.Forms.ListView
        Me.ListView_BDetails = New System.Windows.Forms.ListView
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpgGeneral = New System.Windows.Forms.TabPage
        Me.btnG_CountryOrigin = New WMS_RF3_ControlLibrary.CSButton
        Me.txtG_CountryOrigin = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnG_SKUNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtG_SKUNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnG_ItemClass = New WMS_RF3_ControlLibrary.CSButton
        Me.btnG_ItemColor = New WMS_RF3_ControlLibrary.CSButton
        Me.btnG_ItemSize = New WMS_RF3_ControlLibrary.CSButton
        Me.txtG_ItemSize = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtG_ItemColor = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtG_ItemClass = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtG_LuomQty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.CsLabel16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtG_SKUUom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnG_UOM = New WMS_RF3_ControlLibrary.CSButton
        Me.txtG_ItemDescription = New WMS_RF3_ControlLibrary.MultiLineTextBox
        Me.btnG_ItemNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtG_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnG_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtG_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnG_Map = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnG_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.tpgBarcode.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpgGeneral.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.SuspendLayout()
        '
        'tpgBarcode
        '
        Me.tpgBarcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tpgBarcode.Controls.Add(Me.btnB_Refresh)
        Me.tpgBarcode.Controls.Add(Me.btnB_UnMap)
        Me.tpgBarcode.Controls.Add(Me.chkB_ShowDetails)
        Me.tpgBarcode.Controls.Add(Me.ListView_B)
        Me.tpgBarcode.Controls.Add(Me.ListView_BDetails)
        Me.tpgBarcode.Location = New System.Drawing.Point(0, 0)
        Me.tpgBarcode.Name = "tpgBarcode"
        Me.tpgBarcode.Size = New System.Drawing.Size(240, 242)
        Me.tpgBarcode.Text = "SKU/Barcode"
        '
        'btnB_Refresh
        '
        Me.btnB_Refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnB_Refresh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnB_Refresh.HelpCaption = Nothing
        Me.btnB_Refresh.HelpURL = Nothing
        Me.btnB_Refresh.Location = New System.Drawing.Point(7, 211)
        Me.btnB_Refresh.Name = "btnB_Refresh"
        Me.btnB_Refresh.Size = New System.Drawing.Size(78, 21)
        Me.btnB_Refresh.TabIndex = 66
        Me.btnB_Refresh.Text = "Refresh"
        '
        'btnB_UnMap
        '
        Me.btnB_UnMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnB_UnMap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnB_UnMap.HelpCaption = Nothing
        Me.btnB_UnMap.HelpURL = Nothing
        Me.btnB_UnMap.Location = New System.Drawing.Point(155, 211)
        Me.btnB_UnMap.Name = "btnB_UnMap"
        Me.btnB_UnMap.Size = New System.Drawing.Size(78, 21)
        Me.btnB_UnMap.TabIndex = 65
        Me.btnB_UnMap.Text = "UnMap"
        '
        'chkB_ShowDetails
        '
        Me.chkB_ShowDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkB_ShowDetails.Location = New System.Drawing.Point(190, 0)
        Me.chkB_ShowDetails.Name = "chkB_ShowDetails"
        Me.chkB_ShowDetails.Size = New System.Drawing.Size(47, 20)
        Me.chkB_ShowDetails.TabIndex = 63
        Me.chkB_ShowDetails.Text = "Det"
        '
        'ListView_B
        '
        Me.ListView_B.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_B.Location = New System.Drawing.Point(0, 25)
        Me.ListView_B.Name = "ListView_B"
        Me.ListView_B.Size = New System.Drawing.Size(240, 180)
        Me.ListView_B.TabIndex = 56
        Me.ListView_B.View = System.Windows.Forms.View.Details
        '
        'ListView_BDetails
        '
        Me.ListView_BDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_BDetails.Location = New System.Drawing.Point(0, 25)
        Me.ListView_BDetails.Name = "ListView_BDetails"
        Me.ListView_BDetails.Size = New System.Drawing.Size(240, 217)
        Me.ListView_BDetails.TabIndex = 64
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
        Me.MenuItem2.Text = "Map"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpgGeneral)
        Me.TabControl1.Controls.Add(Me.tpgBarcode)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 265)
        Me.TabControl1.TabIndex = 42
        '
        'tpgGeneral
        '
        Me.tpgGeneral.Controls.Add(Me.btnG_CountryOrigin)
        Me.tpgGeneral.Controls.Add(Me.txtG_CountryOrigin)
        Me.tpgGeneral.Controls.Add(Me.btnG_SKUNo)
        Me.tpgGeneral.Controls.Add(Me.txtG_SKUNo)
        Me.tpgGeneral.Controls.Add(Me.btnG_ItemClass)
        Me.tpgGeneral.Controls.Add(Me.btnG_ItemColor)
        Me.tpgGeneral.Controls.Add(Me.btnG_ItemSize)
        Me.tpgGeneral.Controls.Add(Me.txtG_ItemSize)
        Me.tpgGeneral.Controls.Add(Me.txtG_ItemColor)
        Me.tpgGeneral.Controls.Add(Me.txtG_ItemClass)
        Me.tpgGeneral.Controls.Add(Me.txtG_LuomQty)
        Me.tpgGeneral.Controls.Add(Me.CsLabel16)
        Me.tpgGeneral.Controls.Add(Me.txtG_SKUUom)
        Me.tpgGeneral.Controls.Add(Me.btnG_UOM)
        Me.tpgGeneral.Controls.Add(Me.txtG_ItemDescription)
        Me.tpgGeneral.Controls.Add(Me.btnG_ItemNo)
        Me.tpgGeneral.Controls.Add(Me.txtG_ItemNo)
        Me.tpgGeneral.Controls.Add(Me.btnG_Client)
        Me.tpgGeneral.Controls.Add(Me.txtG_Client)
        Me.tpgGeneral.Controls.Add(Me.PanelB)
        Me.tpgGeneral.Controls.Add(Me.PanelA)
        Me.tpgGeneral.Location = New System.Drawing.Point(0, 0)
        Me.tpgGeneral.Name = "tpgGeneral"
        Me.tpgGeneral.Size = New System.Drawing.Size(240, 242)
        Me.tpgGeneral.Text = "General"
        '
        'btnG_CountryOrigin
        '
        Me.btnG_CountryOrigin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnG_CountryOrigin.HelpCaption = Nothing
        Me.btnG_CountryOrigin.HelpURL = Nothing
        Me.btnG_CountryOrigin.Location = New System.Drawing.Point(6, 166)
        Me.btnG_CountryOrigin.Name = "btnG_CountryOrigin"
        Me.btnG_CountryOrigin.Size = New System.Drawing.Size(67, 19)
        Me.btnG_CountryOrigin.TabIndex = 150
        Me.btnG_CountryOrigin.Text = "Country"
        '
        'txtG_CountryOrigin
        '
        Me.txtG_CountryOrigin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtG_CountryOrigin.BackColor = System.Drawing.Color.White
        Me.txtG_CountryOrigin.EscCodeEnabled = False
        Me.txtG_CountryOrigin.HelpCaption = Nothing
        Me.txtG_CountryOrigin.HelpURL = Nothing
        Me.txtG_CountryOrigin.Location = New System.Drawing.Point(77, 166)
        Me.txtG_CountryOrigin.Name = "txtG_CountryOrigin"
        Me.txtG_CountryOrigin.Size = New System.Drawing.Size(156, 21)
        Me.txtG_CountryOrigin.TabIndex = 7
        Me.txtG_CountryOrigin.Tag_Validating = ""
        '
        'btnG_SKUNo
        '
        Me.btnG_SKUNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnG_SKUNo.HelpCaption = Nothing
        Me.btnG_SKUNo.HelpURL = Nothing
        Me.btnG_SKUNo.Location = New System.Drawing.Point(6, 191)
        Me.btnG_SKUNo.Name = "btnG_SKUNo"
        Me.btnG_SKUNo.Size = New System.Drawing.Size(67, 20)
        Me.btnG_SKUNo.TabIndex = 145
        Me.btnG_SKUNo.Text = "SKU #"
        '
        'txtG_SKUNo
        '
        Me.txtG_SKUNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtG_SKUNo.EscCodeEnabled = False
        Me.txtG_SKUNo.HelpCaption = Nothing
        Me.txtG_SKUNo.HelpURL = Nothing
        Me.txtG_SKUNo.Location = New System.Drawing.Point(77, 191)
        Me.txtG_SKUNo.Name = "txtG_SKUNo"
        Me.txtG_SKUNo.Size = New System.Drawing.Size(156, 21)
        Me.txtG_SKUNo.TabIndex = 8
        Me.txtG_SKUNo.Tag_Validating = ""
        '
        'btnG_ItemClass
        '
        Me.btnG_ItemClass.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnG_ItemClass.HelpCaption = Nothing
        Me.btnG_ItemClass.HelpURL = Nothing
        Me.btnG_ItemClass.Location = New System.Drawing.Point(6, 142)
        Me.btnG_ItemClass.Name = "btnG_ItemClass"
        Me.btnG_ItemClass.Size = New System.Drawing.Size(67, 19)
        Me.btnG_ItemClass.TabIndex = 143
        Me.btnG_ItemClass.Text = "Class"
        '
        'btnG_ItemColor
        '
        Me.btnG_ItemColor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnG_ItemColor.HelpCaption = Nothing
        Me.btnG_ItemColor.HelpURL = Nothing
        Me.btnG_ItemColor.Location = New System.Drawing.Point(6, 119)
        Me.btnG_ItemColor.Name = "btnG_ItemColor"
        Me.btnG_ItemColor.Size = New System.Drawing.Size(67, 19)
        Me.btnG_ItemColor.TabIndex = 142
        Me.btnG_ItemColor.Text = "Color"
        '
        'btnG_ItemSize
        '
        Me.btnG_ItemSize.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnG_ItemSize.HelpCaption = Nothing
        Me.btnG_ItemSize.HelpURL = Nothing
        Me.btnG_ItemSize.Location = New System.Drawing.Point(6, 96)
        Me.btnG_ItemSize.Name = "btnG_ItemSize"
        Me.btnG_ItemSize.Size = New System.Drawing.Size(67, 19)
        Me.btnG_ItemSize.TabIndex = 141
        Me.btnG_ItemSize.Text = "Size"
        '
        'txtG_ItemSize
        '
        Me.txtG_ItemSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtG_ItemSize.BackColor = System.Drawing.Color.White
        Me.txtG_ItemSize.EscCodeEnabled = False
        Me.txtG_ItemSize.HelpCaption = Nothing
        Me.txtG_ItemSize.HelpURL = Nothing
        Me.txtG_ItemSize.Location = New System.Drawing.Point(77, 96)
        Me.txtG_ItemSize.Name = "txtG_ItemSize"
        Me.txtG_ItemSize.Size = New System.Drawing.Size(156, 21)
        Me.txtG_ItemSize.TabIndex = 4
        Me.txtG_ItemSize.Tag_Validating = ""
        '
        'txtG_ItemColor
        '
        Me.txtG_ItemColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtG_ItemColor.BackColor = System.Drawing.Color.White
        Me.txtG_ItemColor.EscCodeEnabled = False
        Me.txtG_ItemColor.HelpCaption = Nothing
        Me.txtG_ItemColor.HelpURL = Nothing
        Me.txtG_ItemColor.Location = New System.Drawing.Point(77, 119)
        Me.txtG_ItemColor.Name = "txtG_ItemColor"
        Me.txtG_ItemColor.Size = New System.Drawing.Size(156, 21)
        Me.txtG_ItemColor.TabIndex = 5
        Me.txtG_ItemColor.Tag_Validating = ""
        '
        'txtG_ItemClass
        '
        Me.txtG_ItemClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtG_ItemClass.BackColor = System.Drawing.Color.White
        Me.txtG_ItemClass.EscCodeEnabled = False
        Me.txtG_ItemClass.HelpCaption = Nothing
        Me.txtG_ItemClass.HelpURL = Nothing
        Me.txtG_ItemClass.Location = New System.Drawing.Point(77, 142)
        Me.txtG_ItemClass.Name = "txtG_ItemClass"
        Me.txtG_ItemClass.Size = New System.Drawing.Size(156, 21)
        Me.txtG_ItemClass.TabIndex = 6
        Me.txtG_ItemClass.Tag_Validating = ""
        '
        'txtG_LuomQty
        '
        Me.txtG_LuomQty.AllowNegative = False
        Me.txtG_LuomQty.AllowSpace = False
        Me.txtG_LuomQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtG_LuomQty.ClearIfInvalid = True
        Me.txtG_LuomQty.EscCodeEnabled = False
        Me.txtG_LuomQty.HelpCaption = Nothing
        Me.txtG_LuomQty.HelpURL = Nothing
        Me.txtG_LuomQty.Location = New System.Drawing.Point(191, 72)
        Me.txtG_LuomQty.Name = "txtG_LuomQty"
        Me.txtG_LuomQty.ShowInvalidNumbersInRed = True
        Me.txtG_LuomQty.ShowInvalidNumericErrorMessage = True
        Me.txtG_LuomQty.ShowNegativeNumbersInRead = True
        Me.txtG_LuomQty.Size = New System.Drawing.Size(42, 21)
        Me.txtG_LuomQty.TabIndex = 3
        Me.txtG_LuomQty.Tag_Validating = ""
        '
        'CsLabel16
        '
        Me.CsLabel16.HelpCaption = Nothing
        Me.CsLabel16.HelpURL = Nothing
        Me.CsLabel16.Location = New System.Drawing.Point(139, 74)
        Me.CsLabel16.Name = "CsLabel16"
        Me.CsLabel16.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel16.Text = "LU Qty"
        Me.CsLabel16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtG_SKUUom
        '
        Me.txtG_SKUUom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtG_SKUUom.EscCodeEnabled = False
        Me.txtG_SKUUom.HelpCaption = Nothing
        Me.txtG_SKUUom.HelpURL = Nothing
        Me.txtG_SKUUom.Location = New System.Drawing.Point(77, 72)
        Me.txtG_SKUUom.Name = "txtG_SKUUom"
        Me.txtG_SKUUom.Size = New System.Drawing.Size(56, 21)
        Me.txtG_SKUUom.TabIndex = 2
        Me.txtG_SKUUom.Tag_Validating = ""
        '
        'btnG_UOM
        '
        Me.btnG_UOM.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnG_UOM.HelpCaption = Nothing
        Me.btnG_UOM.HelpURL = Nothing
        Me.btnG_UOM.Location = New System.Drawing.Point(6, 72)
        Me.btnG_UOM.Name = "btnG_UOM"
        Me.btnG_UOM.Size = New System.Drawing.Size(67, 19)
        Me.btnG_UOM.TabIndex = 128
        Me.btnG_UOM.Text = "SKU UOM"
        '
        'txtG_ItemDescription
        '
        Me.txtG_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtG_ItemDescription.EscCodeEnabled = False
        Me.txtG_ItemDescription.HelpCaption = Nothing
        Me.txtG_ItemDescription.HelpURL = Nothing
        Me.txtG_ItemDescription.Location = New System.Drawing.Point(5, 48)
        Me.txtG_ItemDescription.Name = "txtG_ItemDescription"
        Me.txtG_ItemDescription.ReadOnly = True
        Me.txtG_ItemDescription.Size = New System.Drawing.Size(228, 21)
        Me.txtG_ItemDescription.TabIndex = 51
        Me.txtG_ItemDescription.Tag_Validating = ""
        Me.txtG_ItemDescription.WordWrap = False
        '
        'btnG_ItemNo
        '
        Me.btnG_ItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnG_ItemNo.HelpCaption = Nothing
        Me.btnG_ItemNo.HelpURL = Nothing
        Me.btnG_ItemNo.Location = New System.Drawing.Point(6, 25)
        Me.btnG_ItemNo.Name = "btnG_ItemNo"
        Me.btnG_ItemNo.Size = New System.Drawing.Size(67, 20)
        Me.btnG_ItemNo.TabIndex = 47
        Me.btnG_ItemNo.Text = "Item"
        '
        'txtG_ItemNo
        '
        Me.txtG_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtG_ItemNo.EscCodeEnabled = False
        Me.txtG_ItemNo.HelpCaption = Nothing
        Me.txtG_ItemNo.HelpURL = Nothing
        Me.txtG_ItemNo.Location = New System.Drawing.Point(77, 25)
        Me.txtG_ItemNo.Name = "txtG_ItemNo"
        Me.txtG_ItemNo.Size = New System.Drawing.Size(156, 21)
        Me.txtG_ItemNo.TabIndex = 1
        Me.txtG_ItemNo.Tag_Validating = ""
        '
        'btnG_Client
        '
        Me.btnG_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnG_Client.HelpCaption = Nothing
        Me.btnG_Client.HelpURL = Nothing
        Me.btnG_Client.Location = New System.Drawing.Point(6, 3)
        Me.btnG_Client.Name = "btnG_Client"
        Me.btnG_Client.Size = New System.Drawing.Size(67, 20)
        Me.btnG_Client.TabIndex = 42
        Me.btnG_Client.Text = "Client"
        '
        'txtG_Client
        '
        Me.txtG_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtG_Client.EscCodeEnabled = False
        Me.txtG_Client.HelpCaption = Nothing
        Me.txtG_Client.HelpURL = Nothing
        Me.txtG_Client.Location = New System.Drawing.Point(77, 3)
        Me.txtG_Client.Name = "txtG_Client"
        Me.txtG_Client.Size = New System.Drawing.Size(156, 21)
        Me.txtG_Client.TabIndex = 0
        Me.txtG_Client.Tag_Validating = ""
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnG_Map)
        Me.PanelB.Location = New System.Drawing.Point(176, 218)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(61, 21)
        '
        'btnG_Map
        '
        Me.btnG_Map.HelpCaption = Nothing
        Me.btnG_Map.HelpURL = Nothing
        Me.btnG_Map.Location = New System.Drawing.Point(0, 0)
        Me.btnG_Map.Name = "btnG_Map"
        Me.btnG_Map.Size = New System.Drawing.Size(50, 21)
        Me.btnG_Map.TabIndex = 45
        Me.btnG_Map.Text = "Map"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnG_Clear)
        Me.PanelA.Location = New System.Drawing.Point(8, 218)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(61, 21)
        '
        'btnG_Clear
        '
        Me.btnG_Clear.HelpCaption = Nothing
        Me.btnG_Clear.HelpURL = Nothing
        Me.btnG_Clear.Location = New System.Drawing.Point(0, 0)
        Me.btnG_Clear.Name = "btnG_Clear"
        Me.btnG_Clear.Size = New System.Drawing.Size(50, 21)
        Me.btnG_Clear.TabIndex = 46
        Me.btnG_Clear.Text = "Clear"
        '
        'frmMapProductBarcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.Name = "frmMapProductBarcode"
        Me.Text = "Map SKU/Barcode"
        Me.tpgBarcode.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpgGeneral.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgGeneral As System.Windows.Forms.TabPage
    Friend WithEvents txtG_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnG_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtG_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents ListView_B As System.Windows.Forms.ListView
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnG_Map As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnG_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnG_ItemNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtG_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents chkB_ShowDetails As System.Windows.Forms.CheckBox
    Friend WithEvents ListView_BDetails As System.Windows.Forms.ListView
    Friend WithEvents txtG_SKUUom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnG_UOM As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtG_LuomQty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents CsLabel16 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnG_ItemClass As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnG_ItemColor As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnG_ItemSize As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtG_ItemSize As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtG_ItemColor As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtG_ItemClass As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnG_SKUNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtG_SKUNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnB_UnMap As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnB_Refresh As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tpgBarcode As System.Windows.Forms.TabPage
    Friend WithEvents btnG_CountryOrigin As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtG_CountryOrigin As WMS_RF3_ControlLibrary.UpperCaseTextBox
End Class
