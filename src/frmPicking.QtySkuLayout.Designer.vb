Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary
Imports NetworkPrintingHelper
Imports Microsoft.WindowsCE.Forms


Partial Public Class frmPicking
    Inherits CSForm

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        '
        'lvwTH_Listview
        '
        Me.lvwTH_Listview.Size = New System.Drawing.Size(232, 138)
        Me.lvwTH_Listview.TabIndex = 41
        Me.lvwTH_Listview.View = System.Windows.Forms.View.Details
        '
        'tabTrxQty
        '
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Attr)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Details)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Header)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Back)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Clear)
        Me.tabTrxQty.Controls.Add(Me.Panel1)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_ViewPallet)
        Me.tabTrxQty.Controls.Add(Me.cboTQ_PackPalletNo)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_NewPallet)
        Me.tabTrxQty.Controls.Add(Me.btnTQ_Pick)
        Me.tabTrxQty.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxQty.Name = "tabTrxQty"
        Me.tabTrxQty.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxQty.Text = "Trx (Qty)"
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
        'btnTQ_Clear
        '
        Me.btnTQ_Clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTQ_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Clear.HelpCaption = Nothing
        Me.btnTQ_Clear.HelpURL = Nothing
        Me.btnTQ_Clear.Location = New System.Drawing.Point(107, 222)
        Me.btnTQ_Clear.Name = "btnTQ_Clear"
        Me.btnTQ_Clear.Size = New System.Drawing.Size(44, 20)
        Me.btnTQ_Clear.TabIndex = 96
        Me.btnTQ_Clear.Text = "Clear"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblTQ_SDSerialNo)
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
        Me.Panel1.Size = New System.Drawing.Size(232, 190)
        '
        'lblTQ_SDSerialNo
        '
        Me.lblTQ_SDSerialNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTQ_SDSerialNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTQ_SDSerialNo.HelpCaption = Nothing
        Me.lblTQ_SDSerialNo.HelpURL = Nothing
        Me.lblTQ_SDSerialNo.Location = New System.Drawing.Point(71, 85)
        Me.lblTQ_SDSerialNo.Name = "lblTQ_SDSerialNo"
        Me.lblTQ_SDSerialNo.Size = New System.Drawing.Size(97, 21)
        Me.lblTQ_SDSerialNo.Text = "SDSerialNo"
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
        Me.txtTQ_WOZoneFrom.Size = New System.Drawing.Size(75, 19)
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
        Me.btnTQ_Item.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTQ_Item.HelpCaption = Nothing
        Me.btnTQ_Item.HelpURL = Nothing
        Me.btnTQ_Item.Location = New System.Drawing.Point(-5, 102)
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
        Me.txtTQ_PalletNo.Size = New System.Drawing.Size(166, 19)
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
        Me.txtTQ_WOPalletFrom.Size = New System.Drawing.Size(166, 19)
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
        Me.txtTQ_UOM.Size = New System.Drawing.Size(47, 19)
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
        Me.txtTQ_Location.Size = New System.Drawing.Size(141, 19)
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
        Me.txtTQ_WOLocationFrom.Size = New System.Drawing.Size(76, 19)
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
        Me.txtTQ_ItemDescription.Size = New System.Drawing.Size(222, 19)
        Me.txtTQ_ItemDescription.TabIndex = 101
        Me.txtTQ_ItemDescription.Tag_Validating = Nothing
        Me.txtTQ_ItemDescription.WordWrap = False
        '
        'chkTQ_BondedStatus
        '
        Me.chkTQ_BondedStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTQ_BondedStatus.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkTQ_BondedStatus.Location = New System.Drawing.Point(142, 42)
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
        Me.txtTQ_Grade.Size = New System.Drawing.Size(76, 19)
        Me.txtTQ_Grade.TabIndex = 93
        Me.txtTQ_Grade.Tag_Validating = ""
        '
        'txtTQ_Qty
        '
        Me.txtTQ_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTQ_Qty.EscCodeEnabled = False
        Me.txtTQ_Qty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTQ_Qty.HelpCaption = Nothing
        Me.txtTQ_Qty.HelpURL = Nothing
        Me.txtTQ_Qty.Location = New System.Drawing.Point(26, 168)
        Me.txtTQ_Qty.Name = "txtTQ_Qty"
        Me.txtTQ_Qty.Size = New System.Drawing.Size(63, 19)
        Me.txtTQ_Qty.TabIndex = 3
        Me.txtTQ_Qty.Tag_Validating = ""
        '
        'lblTQ_WOUOM
        '
        Me.lblTQ_WOUOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTQ_WOUOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTQ_WOUOM.HelpCaption = Nothing
        Me.lblTQ_WOUOM.HelpURL = Nothing
        Me.lblTQ_WOUOM.Location = New System.Drawing.Point(128, 22)
        Me.lblTQ_WOUOM.Name = "lblTQ_WOUOM"
        Me.lblTQ_WOUOM.Size = New System.Drawing.Size(97, 21)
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
        Me.txtTQ_WOQtyOpen.Size = New System.Drawing.Size(62, 19)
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
        Me.txtTQ_ItemNo.Size = New System.Drawing.Size(165, 19)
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
        Me.cboTQ_PackPalletNo.Size = New System.Drawing.Size(162, 20)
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
        Me.btnTQ_Pick.Location = New System.Drawing.Point(173, 222)
        Me.btnTQ_Pick.Name = "btnTQ_Pick"
        Me.btnTQ_Pick.Size = New System.Drawing.Size(52, 20)
        Me.btnTQ_Pick.TabIndex = 95
        Me.btnTQ_Pick.Text = "Pick"
        '
        'tabTrxSKU
        '
        Me.tabTrxSKU.Controls.Add(Me.Panel_TSK)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Attr)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Details)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Header)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Back)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Clear)
        Me.tabTrxSKU.Controls.Add(Me.Panel2)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_ViewPallet)
        Me.tabTrxSKU.Controls.Add(Me.cboTSK_PackPalletNo)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_NewPallet)
        Me.tabTrxSKU.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxSKU.Name = "tabTrxSKU"
        Me.tabTrxSKU.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxSKU.Text = "Trx (SKU)"
        '
        'Panel_TSK
        '
        Me.Panel_TSK.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_TSK.Controls.Add(Me.txtTSK_ScanQtyTotal)
        Me.Panel_TSK.Controls.Add(Me.CsLabel36)
        Me.Panel_TSK.Controls.Add(Me.cboTSK_ActionMode)
        Me.Panel_TSK.Controls.Add(Me.lvwTSK_Listview)
        Me.Panel_TSK.Controls.Add(Me.txtTSK_SkuNo)
        Me.Panel_TSK.Controls.Add(Me.CsLabel37)
        Me.Panel_TSK.Location = New System.Drawing.Point(0, 89)
        Me.Panel_TSK.Name = "Panel_TSK"
        Me.Panel_TSK.Size = New System.Drawing.Size(240, 130)
        '
        'txtTSK_ScanQtyTotal
        '
        Me.txtTSK_ScanQtyTotal.AllowNegative = False
        Me.txtTSK_ScanQtyTotal.AllowSpace = False
        Me.txtTSK_ScanQtyTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTSK_ScanQtyTotal.ClearIfInvalid = True
        Me.txtTSK_ScanQtyTotal.EscCodeEnabled = False
        Me.txtTSK_ScanQtyTotal.HelpCaption = Nothing
        Me.txtTSK_ScanQtyTotal.HelpURL = Nothing
        Me.txtTSK_ScanQtyTotal.Location = New System.Drawing.Point(186, 105)
        Me.txtTSK_ScanQtyTotal.Name = "txtTSK_ScanQtyTotal"
        Me.txtTSK_ScanQtyTotal.ReadOnly = True
        Me.txtTSK_ScanQtyTotal.ShowInvalidNumbersInRed = True
        Me.txtTSK_ScanQtyTotal.ShowInvalidNumericErrorMessage = True
        Me.txtTSK_ScanQtyTotal.ShowNegativeNumbersInRead = True
        Me.txtTSK_ScanQtyTotal.Size = New System.Drawing.Size(47, 21)
        Me.txtTSK_ScanQtyTotal.TabIndex = 189
        Me.txtTSK_ScanQtyTotal.Tag_Validating = ""
        '
        'CsLabel36
        '
        Me.CsLabel36.HelpCaption = Nothing
        Me.CsLabel36.HelpURL = Nothing
        Me.CsLabel36.Location = New System.Drawing.Point(115, 105)
        Me.CsLabel36.Name = "CsLabel36"
        Me.CsLabel36.Size = New System.Drawing.Size(42, 14)
        Me.CsLabel36.Text = "Total"
        '
        'cboTSK_ActionMode
        '
        Me.cboTSK_ActionMode.BackColor = System.Drawing.Color.Red
        Me.cboTSK_ActionMode.EscCodeEnabled = False
        Me.cboTSK_ActionMode.ForeColor = System.Drawing.Color.White
        Me.cboTSK_ActionMode.HelpCaption = Nothing
        Me.cboTSK_ActionMode.HelpURL = Nothing
        Me.cboTSK_ActionMode.Items.Add("Add SKU")
        Me.cboTSK_ActionMode.Items.Add("Remove SKU")
        Me.cboTSK_ActionMode.Location = New System.Drawing.Point(3, 105)
        Me.cboTSK_ActionMode.Name = "cboTSK_ActionMode"
        Me.cboTSK_ActionMode.Size = New System.Drawing.Size(100, 22)
        Me.cboTSK_ActionMode.TabIndex = 186
        Me.cboTSK_ActionMode.Tag_Validating = ""
        '
        'lvwTSK_Listview
        '
        Me.lvwTSK_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwTSK_Listview.Location = New System.Drawing.Point(3, 24)
        Me.lvwTSK_Listview.Name = "lvwTSK_Listview"
        Me.lvwTSK_Listview.Size = New System.Drawing.Size(230, 79)
        Me.lvwTSK_Listview.TabIndex = 185
        Me.lvwTSK_Listview.View = System.Windows.Forms.View.Details
        '
        'txtTSK_SkuNo
        '
        Me.txtTSK_SkuNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_SkuNo.EscCodeEnabled = False
        Me.txtTSK_SkuNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_SkuNo.HelpCaption = Nothing
        Me.txtTSK_SkuNo.HelpURL = Nothing
        Me.txtTSK_SkuNo.Location = New System.Drawing.Point(59, 3)
        Me.txtTSK_SkuNo.Name = "txtTSK_SkuNo"
        Me.txtTSK_SkuNo.Size = New System.Drawing.Size(173, 19)
        Me.txtTSK_SkuNo.TabIndex = 182
        Me.txtTSK_SkuNo.Tag_Validating = ""
        '
        'CsLabel37
        '
        Me.CsLabel37.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel37.HelpCaption = Nothing
        Me.CsLabel37.HelpURL = Nothing
        Me.CsLabel37.Location = New System.Drawing.Point(6, 3)
        Me.CsLabel37.Name = "CsLabel37"
        Me.CsLabel37.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel37.Text = "SKU #"
        '
        'btnTSK_Attr
        '
        Me.btnTSK_Attr.BackColor = System.Drawing.Color.Gold
        Me.btnTSK_Attr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Attr.HelpCaption = Nothing
        Me.btnTSK_Attr.HelpURL = Nothing
        Me.btnTSK_Attr.Location = New System.Drawing.Point(66, 222)
        Me.btnTSK_Attr.Name = "btnTSK_Attr"
        Me.btnTSK_Attr.Size = New System.Drawing.Size(15, 20)
        Me.btnTSK_Attr.TabIndex = 153
        Me.btnTSK_Attr.Text = "A"
        '
        'btnTSK_Details
        '
        Me.btnTSK_Details.BackColor = System.Drawing.Color.Gold
        Me.btnTSK_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Details.HelpCaption = Nothing
        Me.btnTSK_Details.HelpURL = Nothing
        Me.btnTSK_Details.Location = New System.Drawing.Point(46, 222)
        Me.btnTSK_Details.Name = "btnTSK_Details"
        Me.btnTSK_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnTSK_Details.TabIndex = 152
        Me.btnTSK_Details.Text = "D"
        '
        'btnTSK_Header
        '
        Me.btnTSK_Header.BackColor = System.Drawing.Color.Gold
        Me.btnTSK_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Header.HelpCaption = Nothing
        Me.btnTSK_Header.HelpURL = Nothing
        Me.btnTSK_Header.Location = New System.Drawing.Point(26, 222)
        Me.btnTSK_Header.Name = "btnTSK_Header"
        Me.btnTSK_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnTSK_Header.TabIndex = 151
        Me.btnTSK_Header.Text = "H"
        '
        'btnTSK_Back
        '
        Me.btnTSK_Back.BackColor = System.Drawing.Color.Gold
        Me.btnTSK_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Back.HelpCaption = Nothing
        Me.btnTSK_Back.HelpURL = Nothing
        Me.btnTSK_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnTSK_Back.Name = "btnTSK_Back"
        Me.btnTSK_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnTSK_Back.TabIndex = 150
        Me.btnTSK_Back.Text = "<"
        '
        'btnTSK_Clear
        '
        Me.btnTSK_Clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTSK_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Clear.HelpCaption = Nothing
        Me.btnTSK_Clear.HelpURL = Nothing
        Me.btnTSK_Clear.Location = New System.Drawing.Point(107, 222)
        Me.btnTSK_Clear.Name = "btnTSK_Clear"
        Me.btnTSK_Clear.Size = New System.Drawing.Size(44, 20)
        Me.btnTSK_Clear.TabIndex = 149
        Me.btnTSK_Clear.Text = "Clear"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.btnTSK_AbortScan)
        Me.Panel2.Controls.Add(Me.btnTSK_StartScan)
        Me.Panel2.Controls.Add(Me.btnTSK_PostTrx)
        Me.Panel2.Controls.Add(Me.btnTSK_PalletFrom)
        Me.Panel2.Controls.Add(Me.txtTSK_WOZoneFrom)
        Me.Panel2.Controls.Add(Me.txtTSK_PalletNo)
        Me.Panel2.Controls.Add(Me.btnTSK_Location)
        Me.Panel2.Controls.Add(Me.txtTSK_Location)
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 64)
        '
        'btnTSK_AbortScan
        '
        Me.btnTSK_AbortScan.BackColor = System.Drawing.Color.Lime
        Me.btnTSK_AbortScan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_AbortScan.HelpCaption = Nothing
        Me.btnTSK_AbortScan.HelpURL = Nothing
        Me.btnTSK_AbortScan.Location = New System.Drawing.Point(91, 42)
        Me.btnTSK_AbortScan.Name = "btnTSK_AbortScan"
        Me.btnTSK_AbortScan.Size = New System.Drawing.Size(62, 20)
        Me.btnTSK_AbortScan.TabIndex = 193
        Me.btnTSK_AbortScan.Text = "Abort"
        '
        'btnTSK_StartScan
        '
        Me.btnTSK_StartScan.BackColor = System.Drawing.Color.Lime
        Me.btnTSK_StartScan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_StartScan.HelpCaption = Nothing
        Me.btnTSK_StartScan.HelpURL = Nothing
        Me.btnTSK_StartScan.Location = New System.Drawing.Point(6, 42)
        Me.btnTSK_StartScan.Name = "btnTSK_StartScan"
        Me.btnTSK_StartScan.Size = New System.Drawing.Size(62, 20)
        Me.btnTSK_StartScan.TabIndex = 192
        Me.btnTSK_StartScan.Text = "Start"
        '
        'btnTSK_PostTrx
        '
        Me.btnTSK_PostTrx.BackColor = System.Drawing.Color.Lime
        Me.btnTSK_PostTrx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_PostTrx.HelpCaption = Nothing
        Me.btnTSK_PostTrx.HelpURL = Nothing
        Me.btnTSK_PostTrx.Location = New System.Drawing.Point(173, 42)
        Me.btnTSK_PostTrx.Name = "btnTSK_PostTrx"
        Me.btnTSK_PostTrx.Size = New System.Drawing.Size(62, 20)
        Me.btnTSK_PostTrx.TabIndex = 191
        Me.btnTSK_PostTrx.Text = "Post Trx"
        '
        'btnTSK_PalletFrom
        '
        Me.btnTSK_PalletFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_PalletFrom.HelpCaption = Nothing
        Me.btnTSK_PalletFrom.HelpURL = Nothing
        Me.btnTSK_PalletFrom.Location = New System.Drawing.Point(4, 22)
        Me.btnTSK_PalletFrom.Name = "btnTSK_PalletFrom"
        Me.btnTSK_PalletFrom.Size = New System.Drawing.Size(54, 19)
        Me.btnTSK_PalletFrom.TabIndex = 188
        Me.btnTSK_PalletFrom.Text = "Pallet Fr"
        '
        'txtTSK_WOZoneFrom
        '
        Me.txtTSK_WOZoneFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_WOZoneFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    End Sub

#End Region

End Class
