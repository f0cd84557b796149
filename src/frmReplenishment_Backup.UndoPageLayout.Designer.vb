Partial Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(31, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 67)
        Me.Label2.Text = "Under Development (Carton)"
        '
        'tabUndo
        '
        Me.tabUndo.Controls.Add(Me.btnU_UnPick)
        Me.tabUndo.Controls.Add(Me.pnlU_Input)
        Me.tabUndo.Controls.Add(Me.txtU_PackPalletNo)
        Me.tabUndo.Controls.Add(Me.Label34)
        Me.tabUndo.Location = New System.Drawing.Point(0, 0)
        Me.tabUndo.Name = "tabUndo"
        Me.tabUndo.Size = New System.Drawing.Size(232, 242)
        '
        'btnU_UnPick
        '
        Me.btnU_UnPick.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnU_UnPick.HelpCaption = Nothing
        Me.btnU_UnPick.HelpURL = Nothing
        Me.btnU_UnPick.Location = New System.Drawing.Point(158, 200)
        Me.btnU_UnPick.Name = "btnU_UnPick"
        Me.btnU_UnPick.Size = New System.Drawing.Size(66, 20)
        Me.btnU_UnPick.TabIndex = 124
        Me.btnU_UnPick.Text = "UnPick"
        '
        'pnlU_Input
        '
        Me.pnlU_Input.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlU_Input.Controls.Add(Me.lblU_SerialNo)
        Me.pnlU_Input.Controls.Add(Me.lblU_PalletNo)
        Me.pnlU_Input.Controls.Add(Me.txtU_PalletQty)
        Me.pnlU_Input.Controls.Add(Me.lblU_PalletQty)
        Me.pnlU_Input.Controls.Add(Me.txtU_SerialNo)
        Me.pnlU_Input.Controls.Add(Me.lblU_CartonNo)
        Me.pnlU_Input.Controls.Add(Me.txtU_PalletNo)
        Me.pnlU_Input.Controls.Add(Me.txtU_CartonNo)
        Me.pnlU_Input.Controls.Add(Me.lblU_CartonQty)
        Me.pnlU_Input.Controls.Add(Me.txtU_CartonQty)
        Me.pnlU_Input.Location = New System.Drawing.Point(2, 51)
        Me.pnlU_Input.Name = "pnlU_Input"
        Me.pnlU_Input.Size = New System.Drawing.Size(237, 143)
        '
        'lblU_SerialNo
        '
        Me.lblU_SerialNo.Enabled = False
        Me.lblU_SerialNo.HelpCaption = Nothing
        Me.lblU_SerialNo.HelpURL = Nothing
        Me.lblU_SerialNo.Location = New System.Drawing.Point(3, 5)
        Me.lblU_SerialNo.Name = "lblU_SerialNo"
        Me.lblU_SerialNo.Size = New System.Drawing.Size(46, 19)
        Me.lblU_SerialNo.Text = "Serial"
        Me.lblU_SerialNo.Visible = False
        '
        'lblU_PalletNo
        '
        Me.lblU_PalletNo.Enabled = False
        Me.lblU_PalletNo.HelpCaption = Nothing
        Me.lblU_PalletNo.HelpURL = Nothing
        Me.lblU_PalletNo.Location = New System.Drawing.Point(4, 86)
        Me.lblU_PalletNo.Name = "lblU_PalletNo"
        Me.lblU_PalletNo.Size = New System.Drawing.Size(46, 19)
        Me.lblU_PalletNo.Text = "Pallet"
        Me.lblU_PalletNo.Visible = False
        '
        'txtU_PalletQty
        '
        Me.txtU_PalletQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_PalletQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_PalletQty.Enabled = False
        Me.txtU_PalletQty.EscCodeEnabled = False
        Me.txtU_PalletQty.HelpCaption = Nothing
        Me.txtU_PalletQty.HelpURL = Nothing
        Me.txtU_PalletQty.Location = New System.Drawing.Point(60, 113)
        Me.txtU_PalletQty.Name = "txtU_PalletQty"
        Me.txtU_PalletQty.ReadOnly = True
        Me.txtU_PalletQty.Size = New System.Drawing.Size(111, 21)
        Me.txtU_PalletQty.TabIndex = 114
        Me.txtU_PalletQty.Tag_Validating = ""
        Me.txtU_PalletQty.Text2 = ""
        Me.txtU_PalletQty.Visible = False
        '
        'lblU_PalletQty
        '
        Me.lblU_PalletQty.Enabled = False
        Me.lblU_PalletQty.HelpCaption = Nothing
        Me.lblU_PalletQty.HelpURL = Nothing
        Me.lblU_PalletQty.Location = New System.Drawing.Point(4, 115)
        Me.lblU_PalletQty.Name = "lblU_PalletQty"
        Me.lblU_PalletQty.Size = New System.Drawing.Size(46, 19)
        Me.lblU_PalletQty.Text = "Plt Qty"
        Me.lblU_PalletQty.Visible = False
        '
        'txtU_SerialNo
        '
        Me.txtU_SerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_SerialNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_SerialNo.Enabled = False
        Me.txtU_SerialNo.EscCodeEnabled = False
        Me.txtU_SerialNo.HelpCaption = Nothing
        Me.txtU_SerialNo.HelpURL = Nothing
        Me.txtU_SerialNo.Location = New System.Drawing.Point(60, 5)
        Me.txtU_SerialNo.Name = "txtU_SerialNo"
        Me.txtU_SerialNo.ReadOnly = True
        Me.txtU_SerialNo.Size = New System.Drawing.Size(170, 21)
        Me.txtU_SerialNo.TabIndex = 108
        Me.txtU_SerialNo.Tag_Validating = ""
        Me.txtU_SerialNo.Text2 = ""
        Me.txtU_SerialNo.Visible = False
        '
        'lblU_CartonNo
        '
        Me.lblU_CartonNo.HelpCaption = Nothing
        Me.lblU_CartonNo.HelpURL = Nothing
        Me.lblU_CartonNo.Location = New System.Drawing.Point(3, 32)
        Me.lblU_CartonNo.Name = "lblU_CartonNo"
        Me.lblU_CartonNo.Size = New System.Drawing.Size(46, 19)
        Me.lblU_CartonNo.Text = "Carton"
        '
        'txtU_PalletNo
        '
        Me.txtU_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_PalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_PalletNo.Enabled = False
        Me.txtU_PalletNo.EscCodeEnabled = False
        Me.txtU_PalletNo.HelpCaption = Nothing
        Me.txtU_PalletNo.HelpURL = Nothing
        Me.txtU_PalletNo.Location = New System.Drawing.Point(60, 86)
        Me.txtU_PalletNo.Name = "txtU_PalletNo"
        Me.txtU_PalletNo.Size = New System.Drawing.Size(170, 21)
        Me.txtU_PalletNo.TabIndex = 113
        Me.txtU_PalletNo.Tag_Validating = ""
        Me.txtU_PalletNo.Text2 = ""
        Me.txtU_PalletNo.Visible = False
        '
        'txtU_CartonNo
        '
        Me.txtU_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_CartonNo.BackColor = System.Drawing.Color.White
        Me.txtU_CartonNo.EscCodeEnabled = False
        Me.txtU_CartonNo.HelpCaption = Nothing
        Me.txtU_CartonNo.HelpURL = Nothing
        Me.txtU_CartonNo.Location = New System.Drawing.Point(60, 32)
        Me.txtU_CartonNo.Name = "txtU_CartonNo"
        Me.txtU_CartonNo.ReadOnly = True
        Me.txtU_CartonNo.Size = New System.Drawing.Size(170, 21)
        Me.txtU_CartonNo.TabIndex = 109
        Me.txtU_CartonNo.Tag_Validating = ""
        Me.txtU_CartonNo.Text2 = ""
        '
        'lblU_CartonQty
        '
        Me.lblU_CartonQty.HelpCaption = Nothing
        Me.lblU_CartonQty.HelpURL = Nothing
        Me.lblU_CartonQty.Location = New System.Drawing.Point(4, 59)
        Me.lblU_CartonQty.Name = "lblU_CartonQty"
        Me.lblU_CartonQty.Size = New System.Drawing.Size(46, 19)
        Me.lblU_CartonQty.Text = "Ctn Qty"
        '
        'txtU_CartonQty
        '
        Me.txtU_CartonQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_CartonQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_CartonQty.EscCodeEnabled = False
        Me.txtU_CartonQty.HelpCaption = Nothing
        Me.txtU_CartonQty.HelpURL = Nothing
        Me.txtU_CartonQty.Location = New System.Drawing.Point(60, 59)
        Me.txtU_CartonQty.Name = "txtU_CartonQty"
        Me.txtU_CartonQty.ReadOnly = True
        Me.txtU_CartonQty.Size = New System.Drawing.Size(111, 21)
        Me.txtU_CartonQty.TabIndex = 110
        Me.txtU_CartonQty.Tag_Validating = ""
        Me.txtU_CartonQty.Text2 = ""
        '
        'txtU_PackPalletNo
        '
        Me.txtU_PackPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtU_PackPalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtU_PackPalletNo.EscCodeEnabled = False
        Me.txtU_PackPalletNo.HelpCaption = Nothing
        Me.txtU_PackPalletNo.HelpURL = Nothing
        Me.txtU_PackPalletNo.Location = New System.Drawing.Point(63, 3)
        Me.txtU_PackPalletNo.Name = "txtU_PackPalletNo"
        Me.txtU_PackPalletNo.ReadOnly = True
        Me.txtU_PackPalletNo.Size = New System.Drawing.Size(162, 21)
        Me.txtU_PackPalletNo.TabIndex = 120
        Me.txtU_PackPalletNo.Tag_Validating = ""
        Me.txtU_PackPalletNo.Text2 = ""
        '
        'Label34
        '
        Me.Label34.HelpCaption = Nothing
        Me.Label34.HelpURL = Nothing
        Me.Label34.Location = New System.Drawing.Point(3, 5)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(71, 19)
        Me.Label34.Text = "Pack Plt #"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtTSK_UOM)
        Me.TabPage1.Controls.Add(Me.btnTSK_UOM)
        Me.TabPage1.Controls.Add(Me.txtTSK_ItemDescription)
        Me.TabPage1.Controls.Add(Me.chkTSK_BondedStatus)
        Me.TabPage1.Controls.Add(Me.txtTSK_Grade)
        Me.TabPage1.Controls.Add(Me.txtTSK_Qty)
        Me.TabPage1.Controls.Add(Me.lblTSK_UOM)
        Me.TabPage1.Controls.Add(Me.txtTSK_WOQtyOpen)
        Me.TabPage1.Controls.Add(Me.txtTSK_ItemNo)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(232, 242)
        '
        'txtTSK_UOM
        '
        Me.txtTSK_UOM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_UOM.EscCodeEnabled = False
        Me.txtTSK_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_UOM.HelpCaption = Nothing
        Me.txtTSK_UOM.HelpURL = Nothing
        Me.txtTSK_UOM.Location = New System.Drawing.Point(34, 21)
        Me.txtTSK_UOM.Name = "txtTSK_UOM"
        Me.txtTSK_UOM.Size = New System.Drawing.Size(148, 19)
        Me.txtTSK_UOM.TabIndex = 130
        Me.txtTSK_UOM.Tag_Validating = ""
        Me.txtTSK_UOM.Text2 = ""
        '
        'btnTSK_UOM
        '
        Me.btnTSK_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_UOM.HelpCaption = Nothing
        Me.btnTSK_UOM.HelpURL = Nothing
        Me.btnTSK_UOM.Location = New System.Drawing.Point(34, 197)
        Me.btnTSK_UOM.Name = "btnTSK_UOM"
        Me.btnTSK_UOM.Size = New System.Drawing.Size(156, 19)
        Me.btnTSK_UOM.TabIndex = 135
        Me.btnTSK_UOM.Text = "UOM"
        '
        'txtTSK_ItemDescription
        '
        Me.txtTSK_ItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTSK_ItemDescription.EscCodeEnabled = False
        Me.txtTSK_ItemDescription.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_ItemDescription.HelpCaption = Nothing
        Me.txtTSK_ItemDescription.HelpURL = Nothing
        Me.txtTSK_ItemDescription.Location = New System.Drawing.Point(34, 71)
        Me.txtTSK_ItemDescription.Name = "txtTSK_ItemDescription"
        Me.txtTSK_ItemDescription.ReadOnly = True
        Me.txtTSK_ItemDescription.Size = New System.Drawing.Size(148, 19)
        Me.txtTSK_ItemDescription.TabIndex = 134
        Me.txtTSK_ItemDescription.Tag_Validating = Nothing
        Me.txtTSK_ItemDescription.Text2 = ""
        Me.txtTSK_ItemDescription.WordWrap = False
        '
        'chkTSK_BondedStatus
        '
        Me.chkTSK_BondedStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTSK_BondedStatus.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkTSK_BondedStatus.Location = New System.Drawing.Point(26, 146)
        Me.chkTSK_BondedStatus.Name = "chkTSK_BondedStatus"
        Me.chkTSK_BondedStatus.Size = New System.Drawing.Size(156, 20)
        Me.chkTSK_BondedStatus.TabIndex = 133
        Me.chkTSK_BondedStatus.Text = "Bonded"
        '
        'txtTSK_Grade
        '
        Me.txtTSK_Grade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_Grade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTSK_Grade.EscCodeEnabled = False
        Me.txtTSK_Grade.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_Grade.HelpCaption = Nothing
        Me.txtTSK_Grade.HelpURL = Nothing
        Me.txtTSK_Grade.Location = New System.Drawing.Point(34, 121)
        Me.txtTSK_Grade.Name = "txtTSK_Grade"
        Me.txtTSK_Grade.ReadOnly = True
        Me.txtTSK_Grade.Size = New System.Drawing.Size(148, 19)
        Me.txtTSK_Grade.TabIndex = 132
        Me.txtTSK_Grade.Tag_Validating = ""
        Me.txtTSK_Grade.Text2 = ""
        '
        'txtTSK_Qty
        '
        Me.txtTSK_Qty.AllowNegative = False
        Me.txtTSK_Qty.AllowSpace = False
        Me.txtTSK_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_Qty.ClearIfInvalid = True
        Me.txtTSK_Qty.EscCodeEnabled = False
        Me.txtTSK_Qty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_Qty.HelpCaption = Nothing
        Me.txtTSK_Qty.HelpURL = Nothing
        Me.txtTSK_Qty.Location = New System.Drawing.Point(34, 172)
        Me.txtTSK_Qty.Name = "txtTSK_Qty"
        Me.txtTSK_Qty.ShowInvalidNumericErrorMessage = True
        Me.txtTSK_Qty.Size = New System.Drawing.Size(148, 19)
        Me.txtTSK_Qty.TabIndex = 129
        Me.txtTSK_Qty.Tag_Validating = ""
        Me.txtTSK_Qty.Text2 = ""
        '
        'lblTSK_UOM
        '
        Me.lblTSK_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTSK_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTSK_UOM.HelpCaption = Nothing
        Me.lblTSK_UOM.HelpURL = Nothing
        Me.lblTSK_UOM.Location = New System.Drawing.Point(26, 219)
        Me.lblTSK_UOM.Name = "lblTSK_UOM"
        Me.lblTSK_UOM.Size = New System.Drawing.Size(156, 21)
        Me.lblTSK_UOM.Text = "uom"
        '
        'txtTSK_WOQtyOpen
        '
        Me.txtTSK_WOQtyOpen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_WOQtyOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTSK_WOQtyOpen.EscCodeEnabled = False
        Me.txtTSK_WOQtyOpen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_WOQtyOpen.HelpCaption = Nothing
        Me.txtTSK_WOQtyOpen.HelpURL = Nothing
        Me.txtTSK_WOQtyOpen.Location = New System.Drawing.Point(34, 96)
        Me.txtTSK_WOQtyOpen.Name = "txtTSK_WOQtyOpen"
        Me.txtTSK_WOQtyOpen.ReadOnly = True
        Me.txtTSK_WOQtyOpen.Size = New System.Drawing.Size(148, 19)
        Me.txtTSK_WOQtyOpen.TabIndex = 131
        Me.txtTSK_WOQtyOpen.Tag_Validating = ""
        Me.txtTSK_WOQtyOpen.Text2 = ""
        '
        'txtTSK_ItemNo
        '
        Me.txtTSK_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTSK_ItemNo.EscCodeEnabled = False
        Me.txtTSK_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_ItemNo.HelpCaption = Nothing
        Me.txtTSK_ItemNo.HelpURL = Nothing
        Me.txtTSK_ItemNo.Location = New System.Drawing.Point(34, 46)
        Me.txtTSK_ItemNo.Name = "txtTSK_ItemNo"
        Me.txtTSK_ItemNo.ReadOnly = True
        Me.txtTSK_ItemNo.Size = New System.Drawing.Size(148, 19)
        Me.txtTSK_ItemNo.TabIndex = 128
        Me.txtTSK_ItemNo.Tag_Validating = ""
        Me.txtTSK_ItemNo.Text2 = ""
        '
        'tabHeader2
        '
        Me.tabHeader2.Controls.Add(Me.rbH_PickByWO)
        Me.tabHeader2.Controls.Add(Me.rbH_PickBySO)
        Me.tabHeader2.Controls.Add(Me.btnH_SONo)
        Me.tabHeader2.Controls.Add(Me.txtH_SONo)
        Me.tabHeader2.Controls.Add(Me.txtH_CustomerName)
        Me.tabHeader2.Controls.Add(Me.dtpH_DlvrDate)
        Me.tabHeader2.Controls.Add(Me.Label10)
        Me.tabHeader2.Controls.Add(Me.txtH_Customer)
        Me.tabHeader2.Controls.Add(Me.Label9)
        Me.tabHeader2.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader2.Name = "tabHeader2"
        Me.tabHeader2.Size = New System.Drawing.Size(232, 242)
        '
        'rbH_PickByWO
        '
        Me.rbH_PickByWO.Location = New System.Drawing.Point(210, 60)
        Me.rbH_PickByWO.Name = "rbH_PickByWO"
        Me.rbH_PickByWO.Size = New System.Drawing.Size(19, 21)
        Me.rbH_PickByWO.TabIndex = 123
        Me.rbH_PickByWO.Text = "RadioButton2"
        '
        'rbH_PickBySO
        '
        Me.rbH_PickBySO.Location = New System.Drawing.Point(210, 33)
        Me.rbH_PickBySO.Name = "rbH_PickBySO"
        Me.rbH_PickBySO.Size = New System.Drawing.Size(19, 21)
        Me.rbH_PickBySO.TabIndex = 122
        Me.rbH_PickBySO.Text = "RadioButton1"
        '
        'btnH_SONo
        '
        Me.btnH_SONo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_SONo.HelpCaption = Nothing
        Me.btnH_SONo.HelpURL = Nothing
        Me.btnH_SONo.Location = New System.Drawing.Point(7, 34)
        Me.btnH_SONo.Name = "btnH_SONo"
        Me.btnH_SONo.Size = New System.Drawing.Size(65, 21)
        Me.btnH_SONo.TabIndex = 121
        Me.btnH_SONo.Text = "SO #"
        '
        'txtH_SONo
        '
        Me.txtH_SONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_SONo.EscCodeEnabled = False
        Me.txtH_SONo.HelpCaption = Nothing
        Me.txtH_SONo.HelpURL = Nothing
        Me.txtH_SONo.Location = New System.Drawing.Point(78, 34)
        Me.txtH_SONo.Name = "txtH_SONo"
        Me.txtH_SONo.Size = New System.Drawing.Size(118, 21)
        Me.txtH_SONo.TabIndex = 1
        Me.txtH_SONo.Tag_Validating = ""
        Me.txtH_SONo.Text2 = ""
        '
        'txtH_CustomerName
        '
        Me.txtH_CustomerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_CustomerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_CustomerName.EscCodeEnabled = False
        Me.txtH_CustomerName.HelpCaption = Nothing
        Me.txtH_CustomerName.HelpURL = Nothing
        Me.txtH_CustomerName.Location = New System.Drawing.Point(9, 142)
        Me.txtH_CustomerName.Name = "txtH_CustomerName"
        Me.txtH_CustomerName.ReadOnly = True
        Me.txtH_CustomerName.Size = New System.Drawing.Size(217, 21)
        Me.txtH_CustomerName.TabIndex = 5
        Me.txtH_CustomerName.Tag_Validating = ""
        Me.txtH_CustomerName.Text2 = ""
        Me.txtH_CustomerName.WordWrap = False
        '
        'dtpH_DlvrDate
        '
        Me.dtpH_DlvrDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpH_DlvrDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpH_DlvrDate.Location = New System.Drawing.Point(79, 169)
        Me.dtpH_DlvrDate.Name = "dtpH_DlvrDate"
        Me.dtpH_DlvrDate.Size = New System.Drawing.Size(147, 22)
        Me.dtpH_DlvrDate.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.HelpCaption = Nothing
        Me.Label10.HelpURL = Nothing
        Me.Label10.Location = New System.Drawing.Point(9, 171)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 19)
        Me.Label10.Text = "Dlvr Date"
        '
        'txtH_Customer
        '
        Me.txtH_Customer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Customer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Customer.EscCodeEnabled = False
        Me.txtH_Customer.HelpCaption = Nothing
        Me.txtH_Customer.HelpURL = Nothing
        Me.txtH_Customer.Location = New System.Drawing.Point(78, 115)
        Me.txtH_Customer.Name = "txtH_Customer"
        Me.txtH_Customer.ReadOnly = True
        Me.txtH_Customer.Size = New System.Drawing.Size(147, 21)
        Me.txtH_Customer.TabIndex = 4
        Me.txtH_Customer.Tag_Validating = ""
        Me.txtH_Customer.Text2 = ""
        '
        'Label9
        '
        Me.Label9.HelpCaption = Nothing
        Me.Label9.HelpURL = Nothing
        Me.Label9.Location = New System.Drawing.Point(6, 117)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 19)
        Me.Label9.Text = "Customer"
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
        Me.tabLocationFrom.ResumeLayout(False)
        Me.tabLocationTo.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.tabTrxQty.ResumeLayout(False)
        Me.tabAttribute1.ResumeLayout(False)
        Me.tabAttribute2.ResumeLayout(False)
        Me.tabAttribute3.ResumeLayout(False)
        Me.tabAttribute4.ResumeLayout(False)
        Me.tabMobilePallet.ResumeLayout(False)
        Me.tabHistory.ResumeLayout(False)
        Me.tabTrxSKU.ResumeLayout(False)
        Me.Panel_TSK.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tabTrxSerial.ResumeLayout(False)
        Me.Panel_TS.ResumeLayout(False)
        Me.tabTrxItemSerial.ResumeLayout(False)
        Me.Panel_TIS.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.tabTrxCarton.ResumeLayout(False)
        Me.tabUndo.ResumeLayout(False)
        Me.pnlU_Input.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.tabHeader2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
