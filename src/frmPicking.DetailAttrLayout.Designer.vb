Option Explicit On
Imports System.Drawing.Printing
Imports Microsoft.WindowsCE.Forms
Imports System.Data.SqlServerCe
Imports WMS_RF3_ClassLibrary.clsUtility

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 19)
        Me.Label11.Text = "Location"
        Me.txtD_Zone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_Zone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_Zone.EscCodeEnabled = False
        Me.txtD_Zone.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtD_Zone.HelpCaption = Nothing
        Me.txtD_Zone.HelpURL = Nothing
        Me.txtD_Zone.Location = New System.Drawing.Point(157, 145)
        Me.txtD_Zone.Name = "txtD_Zone"
        Me.txtD_Zone.ReadOnly = True
        Me.txtD_Zone.Size = New System.Drawing.Size(68, 19)
        Me.txtD_Zone.TabIndex = 109
        Me.txtD_Zone.Tag_Validating = ""
        Me.txtD_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_Location.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_Location.EscCodeEnabled = False
        Me.txtD_Location.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtD_Location.HelpCaption = Nothing
        Me.txtD_Location.HelpURL = Nothing
        Me.txtD_Location.Location = New System.Drawing.Point(69, 145)
        Me.txtD_Location.Name = "txtD_Location"
        Me.txtD_Location.ReadOnly = True
        Me.txtD_Location.Size = New System.Drawing.Size(74, 19)
        Me.txtD_Location.TabIndex = 108
        Me.txtD_Location.Tag_Validating = ""
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.HelpCaption = Nothing
        Me.Label5.HelpURL = Nothing
        Me.Label5.Location = New System.Drawing.Point(0, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 19)
        Me.Label5.Text = "Pallet"
        Me.txtD_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_PalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_PalletNo.EscCodeEnabled = False
        Me.txtD_PalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtD_PalletNo.HelpCaption = Nothing
        Me.txtD_PalletNo.HelpURL = Nothing
        Me.txtD_PalletNo.Location = New System.Drawing.Point(69, 125)
        Me.txtD_PalletNo.Name = "txtD_PalletNo"
        Me.txtD_PalletNo.ReadOnly = True
        Me.txtD_PalletNo.Size = New System.Drawing.Size(156, 19)
        Me.txtD_PalletNo.TabIndex = 107
        Me.txtD_PalletNo.Tag_Validating = ""
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label25.HelpCaption = Nothing
        Me.Label25.HelpURL = Nothing
        Me.Label25.Location = New System.Drawing.Point(0, 225)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 19)
        Me.Label25.Text = "Qty Open"
        Me.txtD_QtyBal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyBal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyBal.EscCodeEnabled = False
        Me.txtD_QtyBal.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtD_QtyBal.HelpCaption = Nothing
        Me.txtD_QtyBal.HelpURL = Nothing
        Me.txtD_QtyBal.Location = New System.Drawing.Point(69, 225)
        Me.txtD_QtyBal.Name = "txtD_QtyBal"
        Me.txtD_QtyBal.ReadOnly = True
        Me.txtD_QtyBal.Size = New System.Drawing.Size(85, 19)
        Me.txtD_QtyBal.TabIndex = 104
        Me.txtD_QtyBal.Tag_Validating = ""
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label27.HelpCaption = Nothing
        Me.Label27.HelpURL = Nothing
        Me.Label27.Location = New System.Drawing.Point(0, 205)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 19)
        Me.Label27.Text = "Qty Picked"
        Me.txtD_QtyPicked.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyPicked.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyPicked.EscCodeEnabled = False
        Me.txtD_QtyPicked.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtD_QtyPicked.HelpCaption = Nothing
        Me.txtD_QtyPicked.HelpURL = Nothing
        Me.txtD_QtyPicked.Location = New System.Drawing.Point(69, 205)
        Me.txtD_QtyPicked.Name = "txtD_QtyPicked"
        Me.txtD_QtyPicked.ReadOnly = True
        Me.txtD_QtyPicked.Size = New System.Drawing.Size(85, 19)
        Me.txtD_QtyPicked.TabIndex = 103
        Me.txtD_QtyPicked.Tag_Validating = ""
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label29.HelpCaption = Nothing
        Me.Label29.HelpURL = Nothing
        Me.Label29.Location = New System.Drawing.Point(0, 185)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 19)
        Me.Label29.Text = "Qty Req"
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label30.HelpCaption = Nothing
        Me.Label30.HelpURL = Nothing
        Me.Label30.Location = New System.Drawing.Point(0, 165)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 19)
        Me.Label30.Text = "Item"
        Me.txtD_QtyReq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_QtyReq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_QtyReq.EscCodeEnabled = False
        Me.txtD_QtyReq.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtD_QtyReq.HelpCaption = Nothing
        Me.txtD_QtyReq.HelpURL = Nothing
        Me.txtD_QtyReq.Location = New System.Drawing.Point(69, 185)
        Me.txtD_QtyReq.Name = "txtD_QtyReq"
        Me.txtD_QtyReq.ReadOnly = True
        Me.txtD_QtyReq.Size = New System.Drawing.Size(85, 19)
        Me.txtD_QtyReq.TabIndex = 102
        Me.txtD_QtyReq.Tag_Validating = ""
        Me.btnD_Refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Refresh.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Refresh.HelpCaption = Nothing
        Me.btnD_Refresh.HelpURL = Nothing
        Me.btnD_Refresh.Location = New System.Drawing.Point(164, 3)
        Me.btnD_Refresh.Name = "btnD_Refresh"
        Me.btnD_Refresh.Size = New System.Drawing.Size(61, 20)
        Me.btnD_Refresh.TabIndex = 100
        Me.btnD_Refresh.Text = "Refresh"
        Me.lvwD_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwD_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwD_Listview.FullRowSelect = True
        Me.lvwD_Listview.Location = New System.Drawing.Point(0, 27)
        Me.lvwD_Listview.Name = "lvwD_Listview"
        Me.lvwD_Listview.Size = New System.Drawing.Size(232, 95)
        Me.lvwD_Listview.TabIndex = 106
        Me.lvwD_Listview.View = System.Windows.Forms.View.Details
        Me.lblD_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblD_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblD_UOM.HelpCaption = Nothing
        Me.lblD_UOM.HelpURL = Nothing
        Me.lblD_UOM.Location = New System.Drawing.Point(160, 205)
        Me.lblD_UOM.Name = "lblD_UOM"
        Me.lblD_UOM.Size = New System.Drawing.Size(61, 19)
        Me.lblD_UOM.Text = "uom"
        Me.txtD_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_ItemNo.BackColor = System.Drawing.Color.Red
        Me.txtD_ItemNo.EscCodeEnabled = False
        Me.txtD_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtD_ItemNo.HelpCaption = Nothing
        Me.txtD_ItemNo.HelpURL = Nothing
        Me.txtD_ItemNo.Location = New System.Drawing.Point(42, 165)
        Me.txtD_ItemNo.Name = "txtD_ItemNo"
        Me.txtD_ItemNo.ReadOnly = True
        Me.txtD_ItemNo.Size = New System.Drawing.Size(156, 19)
        Me.txtD_ItemNo.TabIndex = 101
        Me.txtD_ItemNo.Tag_Validating = ""
        Me.txtD_ItemNo.Visible = False
        Me.tabTrx.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx.Name = "tabTrx"
        Me.tabTrx.Size = New System.Drawing.Size(232, 242)
        Me.tabTrx.Text = "Trx"

        ' TAB - Attr1 
        Me.tabAttribute1.Controls.Add(chkA1_Acknowledge)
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
        Me.CsLabel5.Location = New System.Drawing.Point(5, 118)
        Me.CsLabel5.Name = "CsLabel5"
        Me.CsLabel5.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel5.Text = "Color"
        '
        'txtA1_ItemColor
        '
        Me.txtA1_ItemColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ItemColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA1_ItemColor.EscCodeEnabled = False
        Me.txtA1_ItemColor.HelpCaption = Nothing
        Me.txtA1_ItemColor.HelpURL = Nothing
        Me.txtA1_ItemColor.Location = New System.Drawing.Point(68, 118)
        Me.txtA1_ItemColor.Name = "txtA1_ItemColor"
        Me.txtA1_ItemColor.ReadOnly = True
        Me.txtA1_ItemColor.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_ItemColor.TabIndex = 62
        Me.txtA1_ItemColor.Tag_Validating = ""
        '
        'CsLabel4
        '
        Me.CsLabel4.HelpCaption = Nothing
        Me.CsLabel4.HelpURL = Nothing
        Me.CsLabel4.Location = New System.Drawing.Point(5, 95)
        Me.CsLabel4.Name = "CsLabel4"
        Me.CsLabel4.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel4.Text = "Size"
        '
        'txtA1_ItemClass
        '
        Me.txtA1_ItemClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ItemClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA1_ItemClass.EscCodeEnabled = False
        Me.txtA1_ItemClass.HelpCaption = Nothing
        Me.txtA1_ItemClass.HelpURL = Nothing
        Me.txtA1_ItemClass.Location = New System.Drawing.Point(68, 141)
        Me.txtA1_ItemClass.Name = "txtA1_ItemClass"
        Me.txtA1_ItemClass.ReadOnly = True
        Me.txtA1_ItemClass.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_ItemClass.TabIndex = 61
        Me.txtA1_ItemClass.Tag_Validating = ""
        '
        'CsLabel3
        '
        Me.CsLabel3.HelpCaption = Nothing
        Me.CsLabel3.HelpURL = Nothing
        Me.CsLabel3.Location = New System.Drawing.Point(5, 72)
        Me.CsLabel3.Name = "CsLabel3"
        Me.CsLabel3.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel3.Text = "Mfg Date"
        '
        'txtA1_MfgDate
        '
        Me.txtA1_MfgDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_MfgDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA1_MfgDate.DateFormat = ""
        Me.txtA1_MfgDate.DateValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtA1_MfgDate.EnforceValidDate = False
        Me.txtA1_MfgDate.EscCodeEnabled = False
        Me.txtA1_MfgDate.HelpCaption = Nothing
        Me.txtA1_MfgDate.HelpURL = Nothing
        Me.txtA1_MfgDate.Location = New System.Drawing.Point(68, 72)
        Me.txtA1_MfgDate.Name = "txtA1_MfgDate"
        Me.txtA1_MfgDate.ReadOnly = True
        Me.txtA1_MfgDate.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_MfgDate.TabIndex = 60
        Me.txtA1_MfgDate.Tag_Validating = ""
        Me.txtA1_MfgDate.Text = "01/01/1900"
        '
        'CsLabel2
        '
        Me.CsLabel2.HelpCaption = Nothing
        Me.CsLabel2.HelpURL = Nothing
        Me.CsLabel2.Location = New System.Drawing.Point(5, 49)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel2.Text = "Exp Date"
        '
        'txtA1_ExpiryDate
        '
        Me.txtA1_ExpiryDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_ExpiryDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA1_ExpiryDate.DateFormat = ""
        Me.txtA1_ExpiryDate.DateValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtA1_ExpiryDate.EnforceValidDate = False
        Me.txtA1_ExpiryDate.EscCodeEnabled = False
        Me.txtA1_ExpiryDate.HelpCaption = Nothing
        Me.txtA1_ExpiryDate.HelpURL = Nothing
        Me.txtA1_ExpiryDate.Location = New System.Drawing.Point(68, 49)
        Me.txtA1_ExpiryDate.Name = "txtA1_ExpiryDate"
        Me.txtA1_ExpiryDate.ReadOnly = True
        Me.txtA1_ExpiryDate.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_ExpiryDate.TabIndex = 59
        Me.txtA1_ExpiryDate.Tag_Validating = ""
        Me.txtA1_ExpiryDate.Text = "01/01/1900"
        '
        'CsLabel1
        '
        Me.CsLabel1.HelpCaption = Nothing
        Me.CsLabel1.HelpURL = Nothing
        Me.CsLabel1.Location = New System.Drawing.Point(5, 26)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel1.Text = "Lot #"
        '
        'txtA1_LotNo
        '
        Me.txtA1_LotNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_LotNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA1_LotNo.EscCodeEnabled = False
        Me.txtA1_LotNo.HelpCaption = Nothing
        Me.txtA1_LotNo.HelpURL = Nothing
        Me.txtA1_LotNo.Location = New System.Drawing.Point(68, 26)
        Me.txtA1_LotNo.Name = "txtA1_LotNo"
        Me.txtA1_LotNo.ReadOnly = True
        Me.txtA1_LotNo.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_LotNo.TabIndex = 58
        Me.txtA1_LotNo.Tag_Validating = ""
        '
        'CsLabel8
        '
        Me.CsLabel8.HelpCaption = Nothing
        Me.CsLabel8.HelpURL = Nothing
        Me.CsLabel8.Location = New System.Drawing.Point(5, 3)
        Me.CsLabel8.Name = "CsLabel8"
        Me.CsLabel8.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel8.Text = "Batch #"
        '
        'txtA1_BatchNo
        '
        Me.txtA1_BatchNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA1_BatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA1_BatchNo.EscCodeEnabled = False
        Me.txtA1_BatchNo.HelpCaption = Nothing
        Me.txtA1_BatchNo.HelpURL = Nothing
        Me.txtA1_BatchNo.Location = New System.Drawing.Point(68, 3)
        Me.txtA1_BatchNo.Name = "txtA1_BatchNo"
        Me.txtA1_BatchNo.ReadOnly = True
        Me.txtA1_BatchNo.Size = New System.Drawing.Size(157, 21)
        Me.txtA1_BatchNo.TabIndex = 56
        Me.txtA1_BatchNo.Tag_Validating = ""

        ' TAB - Attr2 
        Me.tabAttribute2.Controls.Add(chkA2_Acknowledge)
        Me.tabAttribute2.Controls.Add(Me.txtA2_Owner)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Trx)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Details)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Header)
        Me.tabAttribute2.Controls.Add(Me.CsLabel22)
        Me.tabAttribute2.Controls.Add(Me.btnA2_Back)
        Me.tabAttribute2.Controls.Add(Me.CsLabel10)
        Me.tabAttribute2.Controls.Add(Me.txtA2_Supplier)
        Me.tabAttribute2.Controls.Add(Me.CsLabel23)
        Me.tabAttribute2.Controls.Add(Me.CsLabel33)
        Me.tabAttribute2.Controls.Add(Me.CsLabel32)
        Me.tabAttribute2.Controls.Add(Me.CsLabel31)
        Me.tabAttribute2.Controls.Add(Me.CsLabel30)
        Me.tabAttribute2.Controls.Add(Me.CsLabel21)
        Me.tabAttribute2.Controls.Add(Me.txtA2_CatchWeight)
        Me.tabAttribute2.Controls.Add(Me.CsLabel24)
        Me.tabAttribute2.Controls.Add(Me.txtA2_PPQQty)
        Me.tabAttribute2.Controls.Add(Me.CsLabel25)
        Me.tabAttribute2.Controls.Add(Me.txtA2_PPQPacking)
        Me.tabAttribute2.Controls.Add(Me.CsLabel26)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemWeight)
        Me.tabAttribute2.Controls.Add(Me.CsLabel27)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemDepth)
        Me.tabAttribute2.Controls.Add(Me.CsLabel28)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemWidth)
        Me.tabAttribute2.Controls.Add(Me.CsLabel29)
        Me.tabAttribute2.Controls.Add(Me.txtA2_ItemHeight)
        Me.tabAttribute2.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute2.Name = "tabAttribute2"
        Me.tabAttribute2.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute2.Text = "Attr 2"
        '
        'chkA2_Acknowledge
        '
        Me.chkA2_Acknowledge.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkA2_Acknowledge.Location = New System.Drawing.Point(125, 221)
        Me.chkA2_Acknowledge.Name = "chkA2_Acknowledge"
        Me.chkA2_Acknowledge.Size = New System.Drawing.Size(107, 20)
        Me.chkA2_Acknowledge.TabIndex = 144
        Me.chkA2_Acknowledge.Text = "Acknowledge"
        '
        'txtA2_Owner
        '
        Me.txtA2_Owner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_Owner.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_Owner.EscCodeEnabled = False
        Me.txtA2_Owner.HelpCaption = Nothing
        Me.txtA2_Owner.HelpURL = Nothing
        Me.txtA2_Owner.Location = New System.Drawing.Point(68, 187)
        Me.txtA2_Owner.Name = "txtA2_Owner"
        Me.txtA2_Owner.ReadOnly = True
        Me.txtA2_Owner.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_Owner.TabIndex = 129
        Me.txtA2_Owner.Tag_Validating = ""
        '
        'btnA2_Trx
        '
        Me.btnA2_Trx.BackColor = System.Drawing.Color.Gold
        Me.btnA2_Trx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA2_Trx.HelpCaption = Nothing
        Me.btnA2_Trx.HelpURL = Nothing
        Me.btnA2_Trx.Location = New System.Drawing.Point(66, 222)
        Me.btnA2_Trx.Name = "btnA2_Trx"
        Me.btnA2_Trx.Size = New System.Drawing.Size(15, 20)
        Me.btnA2_Trx.TabIndex = 114
        Me.btnA2_Trx.Text = "T"
        '
        'btnA2_Details
        '
        Me.btnA2_Details.BackColor = System.Drawing.Color.Gold
        Me.btnA2_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA2_Details.HelpCaption = Nothing
        Me.btnA2_Details.HelpURL = Nothing
        Me.btnA2_Details.Location = New System.Drawing.Point(46, 222)
        Me.btnA2_Details.Name = "btnA2_Details"
        Me.btnA2_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnA2_Details.TabIndex = 113
        Me.btnA2_Details.Text = "D"
        '
        'btnA2_Header
        '
        Me.btnA2_Header.BackColor = System.Drawing.Color.Gold
        Me.btnA2_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA2_Header.HelpCaption = Nothing
        Me.btnA2_Header.HelpURL = Nothing
        Me.btnA2_Header.Location = New System.Drawing.Point(26, 222)
        Me.btnA2_Header.Name = "btnA2_Header"
        Me.btnA2_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnA2_Header.TabIndex = 98
        Me.btnA2_Header.Text = "H"
        '
        'CsLabel22
        '
        Me.CsLabel22.HelpCaption = Nothing
        Me.CsLabel22.HelpURL = Nothing
        Me.CsLabel22.Location = New System.Drawing.Point(4, 188)
        Me.CsLabel22.Name = "CsLabel22"
        Me.CsLabel22.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel22.Text = "Owner"
        '
        'btnA2_Back
        '
        Me.btnA2_Back.BackColor = System.Drawing.Color.Gold
        Me.btnA2_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA2_Back.HelpCaption = Nothing
        Me.btnA2_Back.HelpURL = Nothing
        Me.btnA2_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnA2_Back.Name = "btnA2_Back"
        Me.btnA2_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnA2_Back.TabIndex = 71
        Me.btnA2_Back.Text = "<"
        '
        'CsLabel10
        '
        Me.CsLabel10.HelpCaption = Nothing
        Me.CsLabel10.HelpURL = Nothing
        Me.CsLabel10.Location = New System.Drawing.Point(4, 165)
        Me.CsLabel10.Name = "CsLabel10"
        Me.CsLabel10.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel10.Text = "Supplier"
        '
        'txtA2_Supplier
        '
        Me.txtA2_Supplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_Supplier.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_Supplier.EscCodeEnabled = False
        Me.txtA2_Supplier.HelpCaption = Nothing
        Me.txtA2_Supplier.HelpURL = Nothing
        Me.txtA2_Supplier.Location = New System.Drawing.Point(68, 164)
        Me.txtA2_Supplier.Name = "txtA2_Supplier"
        Me.txtA2_Supplier.ReadOnly = True
        Me.txtA2_Supplier.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_Supplier.TabIndex = 70
        Me.txtA2_Supplier.Tag_Validating = ""
        '
        'CsLabel23
        '
        Me.CsLabel23.HelpCaption = Nothing
        Me.CsLabel23.HelpURL = Nothing
        Me.CsLabel23.Location = New System.Drawing.Point(210, 4)
        Me.CsLabel23.Name = "CsLabel23"
        Me.CsLabel23.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel23.Text = "kg"
        '
        'CsLabel33
        '
        Me.CsLabel33.HelpCaption = Nothing
        Me.CsLabel33.HelpURL = Nothing
        Me.CsLabel33.Location = New System.Drawing.Point(210, 96)
        Me.CsLabel33.Name = "CsLabel33"
        Me.CsLabel33.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel33.Text = "kg"
        '
        'CsLabel32
        '
        Me.CsLabel32.HelpCaption = Nothing
        Me.CsLabel32.HelpURL = Nothing
        Me.CsLabel32.Location = New System.Drawing.Point(210, 74)
        Me.CsLabel32.Name = "CsLabel32"
        Me.CsLabel32.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel32.Text = "mm"
        '
        'CsLabel31
        '
        Me.CsLabel31.HelpCaption = Nothing
        Me.CsLabel31.HelpURL = Nothing
        Me.CsLabel31.Location = New System.Drawing.Point(210, 50)
        Me.CsLabel31.Name = "CsLabel31"
        Me.CsLabel31.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel31.Text = "mm"
        '
        'CsLabel30
        '
        Me.CsLabel30.HelpCaption = Nothing
        Me.CsLabel30.HelpURL = Nothing
        Me.CsLabel30.Location = New System.Drawing.Point(210, 27)
        Me.CsLabel30.Name = "CsLabel30"
        Me.CsLabel30.Size = New System.Drawing.Size(26, 21)
        Me.CsLabel30.Text = "mm"
        '
        'CsLabel21
        '
        Me.CsLabel21.HelpCaption = Nothing
        Me.CsLabel21.HelpURL = Nothing
        Me.CsLabel21.Location = New System.Drawing.Point(4, 4)
        Me.CsLabel21.Name = "CsLabel21"
        Me.CsLabel21.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel21.Text = "Catch Wt"
        '
        'txtA2_CatchWeight
        '
        Me.txtA2_CatchWeight.AllowNegative = False
        Me.txtA2_CatchWeight.AllowSpace = False
        Me.txtA2_CatchWeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_CatchWeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_CatchWeight.ClearIfInvalid = True
        Me.txtA2_CatchWeight.EscCodeEnabled = False
        Me.txtA2_CatchWeight.HelpCaption = Nothing
        Me.txtA2_CatchWeight.HelpURL = Nothing
        Me.txtA2_CatchWeight.Location = New System.Drawing.Point(68, 3)
        Me.txtA2_CatchWeight.Name = "txtA2_CatchWeight"
        Me.txtA2_CatchWeight.ReadOnly = True
        Me.txtA2_CatchWeight.ShowInvalidNumbersInRed = True
        Me.txtA2_CatchWeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_CatchWeight.ShowNegativeNumbersInRead = True
        Me.txtA2_CatchWeight.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_CatchWeight.TabIndex = 63
        Me.txtA2_CatchWeight.Tag_Validating = ""
        '
        'CsLabel24
        '
        Me.CsLabel24.HelpCaption = Nothing
        Me.CsLabel24.HelpURL = Nothing
        Me.CsLabel24.Location = New System.Drawing.Point(4, 142)
        Me.CsLabel24.Name = "CsLabel24"
        Me.CsLabel24.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel24.Text = "PPQ Qty"
        '
        'txtA2_PPQQty
        '
        Me.txtA2_PPQQty.AllowNegative = False

    End Sub

End Class
