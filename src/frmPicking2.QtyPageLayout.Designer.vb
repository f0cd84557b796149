Imports WMS_RF3_ClassLibrary.CommonLogic

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.lvwOI_Listview.FullRowSelect = True
        Me.lvwOI_Listview.Location = New System.Drawing.Point(0, 27)
        Me.lvwOI_Listview.Name = "lvwOI_Listview"
        Me.lvwOI_Listview.Size = New System.Drawing.Size(240, 134)
        Me.lvwOI_Listview.TabIndex = 106
        Me.lvwOI_Listview.View = System.Windows.Forms.View.Details
        Me.lblOI_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOI_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblOI_UOM.HelpCaption = Nothing
        Me.lblOI_UOM.HelpURL = Nothing
        Me.lblOI_UOM.Location = New System.Drawing.Point(168, 225)
        Me.lblOI_UOM.Name = "lblOI_UOM"
        Me.lblOI_UOM.Size = New System.Drawing.Size(61, 19)
        Me.lblOI_UOM.Text = "uom"
        '
        'tabOrderItemDetails
        '
        Me.tabOrderItemDetails.Controls.Add(Me.lvwID_Listview)
        Me.tabOrderItemDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabOrderItemDetails.Name = "tabOrderItemDetails"
        Me.tabOrderItemDetails.Size = New System.Drawing.Size(240, 245)
        Me.tabOrderItemDetails.Text = "Item Details"
        '
        'lvwID_Listview
        '
        Me.lvwID_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwID_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwID_Listview.FullRowSelect = True
        Me.lvwID_Listview.Location = New System.Drawing.Point(0, 3)
        Me.lvwID_Listview.Name = "lvwID_Listview"
        Me.lvwID_Listview.Size = New System.Drawing.Size(240, 239)
        Me.lvwID_Listview.TabIndex = 107
        Me.lvwID_Listview.View = System.Windows.Forms.View.Details
        '
        'tabTrxQty
        '
        Me.tabTrxQty.Controls.Add(Me.txtTQ_Value)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Param)
        Me.tabTrxQty.Controls.Add(Me.lvwTQ_ListView)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_ViewPallet)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Clear)
        Me.tabTrxQty.Controls.Add(Me.cboTQ_PackPalletNo)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_NewPallet)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Pick)
        Me.tabTrxQty.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxQty.Name = "tabTrxQty"
        Me.tabTrxQty.Size = New System.Drawing.Size(240, 245)
        Me.tabTrxQty.Text = "Trx (Qty)"
        '
        'txtTQ_Value
        '
        Me.txtTQ_Value.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_Value.EscCodeEnabled = False
        Me.txtTQ_Value.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_Value.HelpCaption = Nothing
        Me.txtTQ_Value.HelpURL = Nothing
        Me.txtTQ_Value.Location = New System.Drawing.Point(60, 29)
        Me.txtTQ_Value.Name = "txtTQ_Value"
        Me.txtTQ_Value.Size = New System.Drawing.Size(173, 19)
        Me.txtTQ_Value.TabIndex = 158
        Me.txtTQ_Value.Tag_Validating = ""
        '
        'btnTQ_Param
        '
        Me.btnTQ_Param.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTQ_Param.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Param.HelpCaption = Nothing
        Me.btnTQ_Param.HelpURL = Nothing
        Me.btnTQ_Param.Location = New System.Drawing.Point(4, 29)
        Me.btnTQ_Param.Name = "btnTQ_Param"
        Me.btnTQ_Param.Size = New System.Drawing.Size(54, 19)
        Me.btnTQ_Param.TabIndex = 157
        Me.btnTQ_Param.Text = "?"
        '
        'lvwTQ_ListView
        '
        Me.lvwTQ_ListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwTQ_ListView.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwTQ_ListView.FullRowSelect = True
        Me.lvwTQ_ListView.Location = New System.Drawing.Point(0, 54)
        Me.lvwTQ_ListView.Name = "lvwTQ_ListView"
        Me.lvwTQ_ListView.Size = New System.Drawing.Size(240, 162)
        Me.lvwTQ_ListView.TabIndex = 108
        Me.lvwTQ_ListView.View = System.Windows.Forms.View.Details
        '
        'btnTQ_ViewPallet
        '
        Me.btnTQ_ViewPallet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_ViewPallet.HelpCaption = Nothing
        Me.btnTQ_ViewPallet.HelpURL = Nothing
        Me.btnTQ_ViewPallet.Location = New System.Drawing.Point(4, 3)
        Me.btnTQ_ViewPallet.Name = "btnTQ_ViewPallet"
        Me.btnTQ_ViewPallet.Size = New System.Drawing.Size(26, 20)
        Me.btnTQ_ViewPallet.TabIndex = 61
        Me.btnTQ_ViewPallet.Text = "P#"
        '
        'btnTQ_Clear
        '
        Me.btnTQ_Clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTQ_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Clear.HelpCaption = Nothing
        Me.btnTQ_Clear.HelpURL = Nothing
        Me.btnTQ_Clear.Location = New System.Drawing.Point(7, 222)
        Me.btnTQ_Clear.Name = "btnTQ_Clear"
        Me.btnTQ_Clear.Size = New System.Drawing.Size(44, 20)
        Me.btnTQ_Clear.TabIndex = 96
        Me.btnTQ_Clear.Text = "Clear"
        '
        'cboTQ_PackPalletNo
        '
        Me.cboTQ_PackPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTQ_PackPalletNo.DisplayMember = "12"
        Me.cboTQ_PackPalletNo.EscCodeEnabled = False
        Me.cboTQ_PackPalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cboTQ_PackPalletNo.HelpCaption = Nothing
        Me.cboTQ_PackPalletNo.HelpURL = Nothing
        Me.cboTQ_PackPalletNo.Location = New System.Drawing.Point(60, 3)
        Me.cboTQ_PackPalletNo.Name = "cboTQ_PackPalletNo"
        Me.cboTQ_PackPalletNo.Size = New System.Drawing.Size(173, 20)
        Me.cboTQ_PackPalletNo.TabIndex = 0
        Me.cboTQ_PackPalletNo.Tag_Validating = ""
        '
        'btnTQ_NewPallet
        '
        Me.btnTQ_NewPallet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_NewPallet.HelpCaption = Nothing
        Me.btnTQ_NewPallet.HelpURL = Nothing
        Me.btnTQ_NewPallet.Location = New System.Drawing.Point(40, 3)
        Me.btnTQ_NewPallet.Name = "btnTQ_NewPallet"
        Me.btnTQ_NewPallet.Size = New System.Drawing.Size(18, 20)
        Me.btnTQ_NewPallet.TabIndex = 60
        Me.btnTQ_NewPallet.Text = "N"
        '
        'btnTQ_Pick
        '
        Me.btnTQ_Pick.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTQ_Pick.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Pick.HelpCaption = Nothing
        Me.btnTQ_Pick.HelpURL = Nothing
        Me.btnTQ_Pick.Location = New System.Drawing.Point(189, 222)
        Me.btnTQ_Pick.Name = "btnTQ_Pick"
        Me.btnTQ_Pick.Size = New System.Drawing.Size(52, 20)
        Me.btnTQ_Pick.TabIndex = 95
        Me.btnTQ_Pick.Text = "Pick"
        '
        'tabTrxQty_orig
        '
        Me.tabTrxQty_orig.Controls.Add(Me.btnTQ_Attr)
        Me.tabTrxQty_orig.Controls.Add(Me.btnTQ_Details)
        Me.tabTrxQty_orig.Controls.Add(Me.btnTQ_Header)
        Me.tabTrxQty_orig.Controls.Add(Me.btnTQ_Back)
        Me.tabTrxQty_orig.Controls.Add(Me.Panel1)
        Me.tabTrxQty_orig.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxQty_orig.Name = "tabTrxQty_orig"
        Me.tabTrxQty_orig.Size = New System.Drawing.Size(240, 245)
        Me.tabTrxQty_orig.Text = "Trx (Qty)"
        '
        'btnTQ_Attr
        '
        Me.btnTQ_Attr.BackColor = System.Drawing.Color.Gold
        Me.btnTQ_Attr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Attr.HelpCaption = Nothing
        Me.btnTQ_Attr.HelpURL = Nothing
        Me.btnTQ_Attr.Location = New System.Drawing.Point(66, 222)
        Me.btnTQ_Attr.Name = "btnTQ_Attr"
        Me.btnTQ_Attr.Size = New System.Drawing.Size(15, 20)
        Me.btnTQ_Attr.TabIndex = 147
        Me.btnTQ_Attr.Text = "A"
        '
        'btnTQ_Details
        '
        Me.btnTQ_Details.BackColor = System.Drawing.Color.Gold
        Me.btnTQ_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Details.HelpCaption = Nothing
        Me.btnTQ_Details.HelpURL = Nothing
        Me.btnTQ_Details.Location = New System.Drawing.Point(46, 222)
        Me.btnTQ_Details.Name = "btnTQ_Details"
        Me.btnTQ_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnTQ_Details.TabIndex = 116
        Me.btnTQ_Details.Text = "D"
        '
        'btnTQ_Header
        '
        Me.btnTQ_Header.BackColor = System.Drawing.Color.Gold
        Me.btnTQ_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Header.HelpCaption = Nothing
        Me.btnTQ_Header.HelpURL = Nothing
        Me.btnTQ_Header.Location = New System.Drawing.Point(26, 222)
        Me.btnTQ_Header.Name = "btnTQ_Header"
        Me.btnTQ_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnTQ_Header.TabIndex = 115
        Me.btnTQ_Header.Text = "H"
        '
        'btnTQ_Back
        '
        Me.btnTQ_Back.BackColor = System.Drawing.Color.Gold
        Me.btnTQ_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Back.HelpCaption = Nothing
        Me.btnTQ_Back.HelpURL = Nothing
        Me.btnTQ_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnTQ_Back.Name = "btnTQ_Back"
        Me.btnTQ_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnTQ_Back.TabIndex = 97
        Me.btnTQ_Back.Text = "<"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnTQ_Serial)
        Me.Panel1.Controls.Add(Me.txtTQ_WOZoneFrom)
        Me.Panel1.Controls.Add(Me.btnTQ_QtyBal)
        Me.Panel1.Controls.Add(Me.btnTQ_Item)
        Me.Panel1.Controls.Add(Me.txtTQ_PalletNo)
        Me.Panel1.Controls.Add(Me.txtTQ_WOPalletFrom)
        Me.Panel1.Controls.Add(Me.txtTQ_UOM)
        Me.Panel1.Controls.Add(Me.btnTQ_UOM)
        Me.Panel1.Controls.Add(Me.btnTQ_Location)
        Me.Panel1.Controls.Add(Me.txtTQ_Location)
        Me.Panel1.Controls.Add(Me.txtTQ_WOLocationFrom)
        Me.Panel1.Controls.Add(Me.txtTQ_ItemDescription)
        Me.Panel1.Controls.Add(Me.chkTQ_BondedStatus)
        Me.Panel1.Controls.Add(Me.txtTQ_Grade)
        Me.Panel1.Controls.Add(Me.txtTQ_Qty)
        Me.Panel1.Controls.Add(Me.lblTQ_WOUOM)
        Me.Panel1.Controls.Add(Me.txtTQ_WOQtyOpen)
        Me.Panel1.Controls.Add(Me.txtTQ_ItemNo)
        Me.Panel1.Controls.Add(Me.CsLabel17)
        Me.Panel1.Controls.Add(Me.CsLabel18)
        Me.Panel1.Controls.Add(Me.CsLabel19)
        Me.Panel1.Controls.Add(Me.CsLabel20)
        Me.Panel1.Controls.Add(Me.CsLabel35)
        Me.Panel1.Controls.Add(Me.CsLabel16)
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 190)
        '
        'btnTQ_Serial
        '
        Me.btnTQ_Serial.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Serial.HelpCaption = Nothing
        Me.btnTQ_Serial.HelpURL = Nothing
        Me.btnTQ_Serial.Location = New System.Drawing.Point(100, 168)
        Me.btnTQ_Serial.Name = "btnTQ_Serial"
        Me.btnTQ_Serial.Size = New System.Drawing.Size(18, 19)
        Me.btnTQ_Serial.TabIndex = 181
        Me.btnTQ_Serial.Text = "S"
        Me.btnTQ_Serial.Visible = False
        '
        'txtTQ_WOZoneFrom
        '
        Me.txtTQ_WOZoneFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_WOZoneFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTQ_WOZoneFrom.EscCodeEnabled = False
        Me.txtTQ_WOZoneFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_WOZoneFrom.HelpCaption = Nothing
        Me.txtTQ_WOZoneFrom.HelpURL = Nothing
        Me.txtTQ_WOZoneFrom.Location = New System.Drawing.Point(150, 62)
        Me.txtTQ_WOZoneFrom.Name = "txtTQ_WOZoneFrom"
        Me.txtTQ_WOZoneFrom.ReadOnly = True
        Me.txtTQ_WOZoneFrom.Size = New System.Drawing.Size(83, 19)
        Me.txtTQ_WOZoneFrom.TabIndex = 173
        Me.txtTQ_WOZoneFrom.Tag_Validating = ""
        '
        'btnTQ_QtyBal
        '
        Me.btnTQ_QtyBal.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_QtyBal.HelpCaption = Nothing
        Me.btnTQ_QtyBal.HelpURL = Nothing
        Me.btnTQ_QtyBal.Location = New System.Drawing.Point(3, 22)
        Me.btnTQ_QtyBal.Name = "btnTQ_QtyBal"
        Me.btnTQ_QtyBal.Size = New System.Drawing.Size(54, 19)
        Me.btnTQ_QtyBal.TabIndex = 165
        Me.btnTQ_QtyBal.Text = "Qty Bal"
        '
        'btnTQ_Item
        '
        Me.btnTQ_Item.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTQ_Item.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Item.HelpCaption = Nothing
        Me.btnTQ_Item.HelpURL = Nothing
        Me.btnTQ_Item.Location = New System.Drawing.Point(3, 102)
        Me.btnTQ_Item.Name = "btnTQ_Item"
        Me.btnTQ_Item.Size = New System.Drawing.Size(54, 19)
        Me.btnTQ_Item.TabIndex = 156
        Me.btnTQ_Item.Text = "Item"
        '
        'txtTQ_PalletNo
        '
        Me.txtTQ_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_PalletNo.BackColor = System.Drawing.Color.White
        Me.txtTQ_PalletNo.EscCodeEnabled = False
        Me.txtTQ_PalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_PalletNo.HelpCaption = Nothing
        Me.txtTQ_PalletNo.HelpURL = Nothing
        Me.txtTQ_PalletNo.Location = New System.Drawing.Point(59, 143)
        Me.txtTQ_PalletNo.Name = "txtTQ_PalletNo"
        Me.txtTQ_PalletNo.Size = New System.Drawing.Size(174, 19)
        Me.txtTQ_PalletNo.TabIndex = 2
        Me.txtTQ_PalletNo.Tag_Validating = ""
        '
        'txtTQ_WOPalletFrom
        '
        Me.txtTQ_WOPalletFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_WOPalletFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTQ_WOPalletFrom.EscCodeEnabled = False
        Me.txtTQ_WOPalletFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_WOPalletFrom.HelpCaption = Nothing
        Me.txtTQ_WOPalletFrom.HelpURL = Nothing
        Me.txtTQ_WOPalletFrom.Location = New System.Drawing.Point(59, 82)
        Me.txtTQ_WOPalletFrom.Name = "txtTQ_WOPalletFrom"
        Me.txtTQ_WOPalletFrom.ReadOnly = True
        Me.txtTQ_WOPalletFrom.Size = New System.Drawing.Size(174, 19)
        Me.txtTQ_WOPalletFrom.TabIndex = 136
        Me.txtTQ_WOPalletFrom.Tag_Validating = ""
        '
        'txtTQ_UOM
        '
        Me.txtTQ_UOM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_UOM.EscCodeEnabled = False
        Me.txtTQ_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_UOM.HelpCaption = Nothing
        Me.txtTQ_UOM.HelpURL = Nothing
        Me.txtTQ_UOM.Location = New System.Drawing.Point(178, 168)
        Me.txtTQ_UOM.Name = "txtTQ_UOM"
        Me.txtTQ_UOM.Size = New System.Drawing.Size(55, 19)
        Me.txtTQ_UOM.TabIndex = 4
        Me.txtTQ_UOM.Tag_Validating = ""
        '
        'btnTQ_UOM
        '
        Me.btnTQ_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_UOM.HelpCaption = Nothing
        Me.btnTQ_UOM.HelpURL = Nothing
        Me.btnTQ_UOM.Location = New System.Drawing.Point(140, 168)
        Me.btnTQ_UOM.Name = "btnTQ_UOM"
        Me.btnTQ_UOM.Size = New System.Drawing.Size(35, 19)
        Me.btnTQ_UOM.TabIndex = 126
        Me.btnTQ_UOM.Text = "UOM"
        '
        'btnTQ_Location
        '
        Me.btnTQ_Location.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Location.HelpCaption = Nothing
        Me.btnTQ_Location.HelpURL = Nothing
        Me.btnTQ_Location.Location = New System.Drawing.Point(40, 62)
        Me.btnTQ_Location.Name = "btnTQ_Location"
        Me.btnTQ_Location.Size = New System.Drawing.Size(18, 19)
        Me.btnTQ_Location.TabIndex = 117
        Me.btnTQ_Location.Text = "?"
        Me.btnTQ_Location.Visible = False
        '
        'txtTQ_Location
        '
        Me.txtTQ_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_Location.BackColor = System.Drawing.Color.White
        Me.txtTQ_Location.EscCodeEnabled = False
        Me.txtTQ_Location.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_Location.HelpCaption = Nothing
        Me.txtTQ_Location.HelpURL = Nothing
        Me.txtTQ_Location.Location = New System.Drawing.Point(59, 122)
        Me.txtTQ_Location.Name = "txtTQ_Location"
        Me.txtTQ_Location.Size = New System.Drawing.Size(149, 19)
        Me.txtTQ_Location.TabIndex = 1
        Me.txtTQ_Location.Tag_Validating = ""
        '
        'txtTQ_WOLocationFrom
        '
        Me.txtTQ_WOLocationFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_WOLocationFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTQ_WOLocationFrom.EscCodeEnabled = False
        Me.txtTQ_WOLocationFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_WOLocationFrom.HelpCaption = Nothing
        Me.txtTQ_WOLocationFrom.HelpURL = Nothing
        Me.txtTQ_WOLocationFrom.Location = New System.Drawing.Point(60, 62)
        Me.txtTQ_WOLocationFrom.Name = "txtTQ_WOLocationFrom"
        Me.txtTQ_WOLocationFrom.ReadOnly = True
        Me.txtTQ_WOLocationFrom.Size = New System.Drawing.Size(84, 19)
        Me.txtTQ_WOLocationFrom.TabIndex = 109
        Me.txtTQ_WOLocationFrom.Tag_Validating = ""
        '
        'txtTQ_ItemDescription
        '
        Me.txtTQ_ItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTQ_ItemDescription.EscCodeEnabled = False
        Me.txtTQ_ItemDescription.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_ItemDescription.HelpCaption = Nothing
        Me.txtTQ_ItemDescription.HelpURL = Nothing
        Me.txtTQ_ItemDescription.Location = New System.Drawing.Point(3, 2)
        Me.txtTQ_ItemDescription.Name = "txtTQ_ItemDescription"
        Me.txtTQ_ItemDescription.ReadOnly = True
        Me.txtTQ_ItemDescription.Size = New System.Drawing.Size(230, 19)
        Me.txtTQ_ItemDescription.TabIndex = 101
        Me.txtTQ_ItemDescription.Tag_Validating = Nothing
        Me.txtTQ_ItemDescription.WordWrap = False
        '
        'chkTQ_BondedStatus
        '
        Me.chkTQ_BondedStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTQ_BondedStatus.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkTQ_BondedStatus.Location = New System.Drawing.Point(150, 42)
        Me.chkTQ_BondedStatus.Name = "chkTQ_BondedStatus"
        Me.chkTQ_BondedStatus.Size = New System.Drawing.Size(74, 20)
        Me.chkTQ_BondedStatus.TabIndex = 98
        Me.chkTQ_BondedStatus.Text = "Bonded"
        '
        'txtTQ_Grade
        '
        Me.txtTQ_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_Grade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTQ_Grade.EscCodeEnabled = False
        Me.txtTQ_Grade.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_Grade.HelpCaption = Nothing
        Me.txtTQ_Grade.HelpURL = Nothing
        Me.txtTQ_Grade.Location = New System.Drawing.Point(60, 42)
        Me.txtTQ_Grade.Name = "txtTQ_Grade"
        Me.txtTQ_Grade.ReadOnly = True
        Me.txtTQ_Grade.Size = New System.Drawing.Size(84, 19)
        Me.txtTQ_Grade.TabIndex = 93
        Me.txtTQ_Grade.Tag_Validating = ""
        '
        'txtTQ_Qty
        '
        Me.txtTQ_Qty.AllowNegative = False
        Me.txtTQ_Qty.AllowSpace = False
        Me.txtTQ_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_Qty.ClearIfInvalid = True
        Me.txtTQ_Qty.EscCodeEnabled = False
        Me.txtTQ_Qty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_Qty.HelpCaption = Nothing
        Me.txtTQ_Qty.HelpURL = Nothing
        Me.txtTQ_Qty.Location = New System.Drawing.Point(26, 168)
        Me.txtTQ_Qty.Name = "txtTQ_Qty"
        Me.txtTQ_Qty.ShowInvalidNumbersInRed = True
        Me.txtTQ_Qty.ShowInvalidNumericErrorMessage = True
        Me.txtTQ_Qty.ShowNegativeNumbersInRead = True
        Me.txtTQ_Qty.Size = New System.Drawing.Size(71, 19)
        Me.txtTQ_Qty.TabIndex = 3
        Me.txtTQ_Qty.Tag_Validating = ""
        '
        'lblTQ_WOUOM
        '
        Me.lblTQ_WOUOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTQ_WOUOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTQ_WOUOM.HelpCaption = Nothing
        Me.lblTQ_WOUOM.HelpURL = Nothing
        Me.lblTQ_WOUOM.Location = New System.Drawing.Point(172, 22)
        Me.lblTQ_WOUOM.Name = "lblTQ_WOUOM"
        Me.lblTQ_WOUOM.Size = New System.Drawing.Size(61, 21)
        Me.lblTQ_WOUOM.Text = "uom"
        '
        'txtTQ_WOQtyOpen
        '
        Me.txtTQ_WOQtyOpen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_WOQtyOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTQ_WOQtyOpen.EscCodeEnabled = False
        Me.txtTQ_WOQtyOpen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_WOQtyOpen.HelpCaption = Nothing
        Me.txtTQ_WOQtyOpen.HelpURL = Nothing
        Me.txtTQ_WOQtyOpen.Location = New System.Drawing.Point(60, 22)
        Me.txtTQ_WOQtyOpen.Name = "txtTQ_WOQtyOpen"
        Me.txtTQ_WOQtyOpen.ReadOnly = True
        Me.txtTQ_WOQtyOpen.Size = New System.Drawing.Size(84, 19)
        Me.txtTQ_WOQtyOpen.TabIndex = 87
        Me.txtTQ_WOQtyOpen.Tag_Validating = ""
        '
        'txtTQ_ItemNo
        '
        Me.txtTQ_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_ItemNo.EscCodeEnabled = False
        Me.txtTQ_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_ItemNo.HelpCaption = Nothing
        Me.txtTQ_ItemNo.HelpURL = Nothing
        Me.txtTQ_ItemNo.Location = New System.Drawing.Point(60, 102)
        Me.txtTQ_ItemNo.Name = "txtTQ_ItemNo"
        Me.txtTQ_ItemNo.Size = New System.Drawing.Size(173, 19)
        Me.txtTQ_ItemNo.TabIndex = 0
        Me.txtTQ_ItemNo.Tag_Validating = ""
        '
        'CsLabel17
        '
        Me.CsLabel17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel17.HelpCaption = Nothing
        Me.CsLabel17.HelpURL = Nothing
        Me.CsLabel17.Location = New System.Drawing.Point(4, 42)
        Me.CsLabel17.Name = "CsLabel17"
        Me.CsLabel17.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel17.Text = "Grade"
        '
        'CsLabel18
        '
        Me.CsLabel18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel18.HelpCaption = Nothing
        Me.CsLabel18.HelpURL = Nothing
        Me.CsLabel18.Location = New System.Drawing.Point(3, 82)
        Me.CsLabel18.Name = "CsLabel18"
        Me.CsLabel18.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel18.Text = "Pallet Fr"
        '
        'CsLabel19
        '
        Me.CsLabel19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel19.HelpCaption = Nothing
        Me.CsLabel19.HelpURL = Nothing
        Me.CsLabel19.Location = New System.Drawing.Point(4, 62)
        Me.CsLabel19.Name = "CsLabel19"
        Me.CsLabel19.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel19.Text = "Loc Fr"
        '
        'CsLabel20
        '
        Me.CsLabel20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel20.HelpCaption = Nothing
        Me.CsLabel20.HelpURL = Nothing
        Me.CsLabel20.Location = New System.Drawing.Point(3, 122)
        Me.CsLabel20.Name = "CsLabel20"
        Me.CsLabel20.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel20.Text = "Loc Fr"
        '
        'CsLabel35
        '
        Me.CsLabel35.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel35.HelpCaption = Nothing
        Me.CsLabel35.HelpURL = Nothing
        Me.CsLabel35.Location = New System.Drawing.Point(3, 143)
        Me.CsLabel35.Name = "CsLabel35"
        Me.CsLabel35.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel35.Text = "Pallet Fr"
        '
        'CsLabel16
        '
        Me.CsLabel16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel16.HelpCaption = Nothing
        Me.CsLabel16.HelpURL = Nothing
        Me.CsLabel16.Location = New System.Drawing.Point(3, 168)
        Me.CsLabel16.Name = "CsLabel16"
        Me.CsLabel16.Size = New System.Drawing.Size(30, 19)
        Me.CsLabel16.Text = "Qty"
        '
        'tabAttribute1
        '
        Me.tabAttribute1.Controls.Add(Me.chkA1_Acknowledge)
        Me.tabAttribute1.Controls.Add(Me.txtA1_CustomLotNo)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Trx)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Details)
        Me.tabAttribute1.Controls.Add(Me.btnA1_Header)
        Me.tabAttribute1.Controls.Add(Me.CsLabel9)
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
        Me.tabAttribute1.Controls.Add(Me.CsLabel8)
        Me.tabAttribute1.Controls.Add(Me.txtA1_BatchNo)
        Me.tabAttribute1.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute1.Name = "tabAttribute1"
        Me.tabAttribute1.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute1.Text = "Attr 1"
        '
        'chkA1_Acknowledge
        '
        Me.chkA1_Acknowledge.BackColor = System.Drawing.Color.GreenYellow
        Me.chkA1_Acknowledge.Location = New System.Drawing.Point(125, 221)
        Me.chkA1_Acknowledge.Name = "chkA1_Acknowledge"
        Me.chkA1_Acknowledge.Size = New System.Drawing.Size(107, 20)
        Me.chkA1_Acknowledge.TabIndex = 136
        Me.chkA1_Acknowledge.Text = "Acknowledge"
        '
        'txtA1_CustomLotNo
        '
        Me.txtA1_CustomLotNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_CustomLotNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA1_CustomLotNo.EscCodeEnabled = False
        Me.txtA1_CustomLotNo.HelpCaption = Nothing
        Me.txtA1_CustomLotNo.HelpURL = Nothing
        Me.txtA1_CustomLotNo.Location = New System.Drawing.Point(68, 187)
        Me.txtA1_CustomLotNo.Name = "txtA1_CustomLotNo"
        Me.txtA1_CustomLotNo.ReadOnly = True
        Me.txtA1_CustomLotNo.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_CustomLotNo.TabIndex = 126
        Me.txtA1_CustomLotNo.Tag_Validating = ""
        '
        'btnA1_Trx
        '
        Me.btnA1_Trx.BackColor = System.Drawing.Color.Gold
        Me.btnA1_Trx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA1_Trx.HelpCaption = Nothing
        Me.btnA1_Trx.HelpURL = Nothing
        Me.btnA1_Trx.Location = New System.Drawing.Point(66, 222)
        Me.btnA1_Trx.Name = "btnA1_Trx"
        Me.btnA1_Trx.Size = New System.Drawing.Size(15, 20)
        Me.btnA1_Trx.TabIndex = 116
        Me.btnA1_Trx.Text = "T"
        '
        'btnA1_Details
        '
        Me.btnA1_Details.BackColor = System.Drawing.Color.Gold
        Me.btnA1_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA1_Details.HelpCaption = Nothing
        Me.btnA1_Details.HelpURL = Nothing
        Me.btnA1_Details.Location = New System.Drawing.Point(46, 222)
        Me.btnA1_Details.Name = "btnA1_Details"
        Me.btnA1_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnA1_Details.TabIndex = 115
        Me.btnA1_Details.Text = "D"
        '
        'btnA1_Header
        '
        Me.btnA1_Header.BackColor = System.Drawing.Color.Gold
        Me.btnA1_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA1_Header.HelpCaption = Nothing
        Me.btnA1_Header.HelpURL = Nothing
        Me.btnA1_Header.Location = New System.Drawing.Point(26, 222)
        Me.btnA1_Header.Name = "btnA1_Header"
        Me.btnA1_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnA1_Header.TabIndex = 99
        Me.btnA1_Header.Text = "H"
        '
        'CsLabel9
        '
        Me.CsLabel9.HelpCaption = Nothing
        Me.CsLabel9.HelpURL = Nothing
        Me.CsLabel9.Location = New System.Drawing.Point(6, 187)
        Me.CsLabel9.Name = "CsLabel9"
        Me.CsLabel9.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel9.Text = "C. Lot #"
        '
        'CsLabel7
        '
        Me.CsLabel7.HelpCaption = Nothing
        Me.CsLabel7.HelpURL = Nothing
        Me.CsLabel7.Location = New System.Drawing.Point(5, 165)
        Me.CsLabel7.Name = "CsLabel7"
        Me.CsLabel7.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel7.Text = "Country"
        '
        'txtA1_CountryOrigin
        '
        Me.txtA1_CountryOrigin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_CountryOrigin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA1_CountryOrigin.EscCodeEnabled = False
        Me.txtA1_CountryOrigin.HelpCaption = Nothing
        Me.txtA1_CountryOrigin.HelpURL = Nothing
        Me.txtA1_CountryOrigin.Location = New System.Drawing.Point(68, 164)
        Me.txtA1_CountryOrigin.Name = "txtA1_CountryOrigin"
        Me.txtA1_CountryOrigin.ReadOnly = True
        Me.txtA1_CountryOrigin.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_CountryOrigin.TabIndex = 64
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
        Me.btnA1_Back.TabIndex = 67
        Me.btnA1_Back.Text = "<"
        '
        'CsLabel6
        '
        Me.CsLabel6.HelpCaption = Nothing
        Me.CsLabel6.HelpURL = Nothing
        Me.CsLabel6.Location = New System.Drawing.Point(5, 141)
        Me.CsLabel6.Name = "CsLabel6"
        Me.CsLabel6.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel6.Text = "Class"
        '
        'txtA1_ItemSize
        '
        Me.txtA1_ItemSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ItemSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA1_ItemSize.EscCodeEnabled = False
        Me.txtA1_ItemSize.HelpCaption = Nothing
        Me.txtA1_ItemSize.HelpURL = Nothing
        Me.txtA1_ItemSize.Location = New System.Drawing.Point(68, 95)
        Me.txtA1_ItemSize.Name = "txtA1_ItemSize"
        Me.txtA1_ItemSize.ReadOnly = True
        Me.txtA1_ItemSize.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_ItemSize.TabIndex = 63
        Me.txtA1_ItemSize.Tag_Validating = ""
        '
        'CsLabel5
        '
        Me.CsLabel5.HelpCaption = Nothing
        Me.CsLabel5.HelpURL = Nothing
    End Sub

#End Region

End Class
