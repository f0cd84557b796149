Option Explicit On 
Option Strict Off

Imports System.Data.SqlClient
Imports WMS_RF3.ModDeclares
Imports WMS_RF3.ModFunctions

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart6()
        lblU_PalletNo.Size = New System.Drawing.Size(46, 19)
        lblU_PalletNo.Text = "Pallet"
        lblU_PalletNo.Visible = False

        txtU_PalletQty.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtU_PalletQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtU_PalletQty.Enabled = False
        txtU_PalletQty.EscCodeEnabled = False
        txtU_PalletQty.HelpCaption = Nothing
        txtU_PalletQty.HelpURL = Nothing
        txtU_PalletQty.Location = New System.Drawing.Point(60, 113)
        txtU_PalletQty.Name = "txtU_PalletQty"
        txtU_PalletQty.ReadOnly = True
        txtU_PalletQty.Size = New System.Drawing.Size(111, 21)
        txtU_PalletQty.TabIndex = 114
        txtU_PalletQty.Tag_Validating = ""
        txtU_PalletQty.Visible = False

        lblU_PalletQty.Enabled = False
        lblU_PalletQty.HelpCaption = Nothing
        lblU_PalletQty.HelpURL = Nothing
        lblU_PalletQty.Location = New System.Drawing.Point(4, 115)
        lblU_PalletQty.Name = "lblU_PalletQty"
        lblU_PalletQty.Size = New System.Drawing.Size(46, 19)
        lblU_PalletQty.Text = "Plt Qty"
        lblU_PalletQty.Visible = False

        txtU_SerialNo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtU_SerialNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtU_SerialNo.Enabled = False
        txtU_SerialNo.EscCodeEnabled = False
        txtU_SerialNo.HelpCaption = Nothing
        txtU_SerialNo.HelpURL = Nothing
        txtU_SerialNo.Location = New System.Drawing.Point(60, 5)
        txtU_SerialNo.Name = "txtU_SerialNo"
        txtU_SerialNo.ReadOnly = True
        txtU_SerialNo.Size = New System.Drawing.Size(170, 21)
        txtU_SerialNo.TabIndex = 108
        txtU_SerialNo.Tag_Validating = ""
        txtU_SerialNo.Visible = False

        lblU_CartonNo.HelpCaption = Nothing
        lblU_CartonNo.HelpURL = Nothing
        lblU_CartonNo.Location = New System.Drawing.Point(3, 32)
        lblU_CartonNo.Name = "lblU_CartonNo"
        lblU_CartonNo.Size = New System.Drawing.Size(46, 19)
        lblU_CartonNo.Text = "Carton"

        txtU_PalletNo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtU_PalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtU_PalletNo.Enabled = False
        txtU_PalletNo.EscCodeEnabled = False
        txtU_PalletNo.HelpCaption = Nothing
        txtU_PalletNo.HelpURL = Nothing
        txtU_PalletNo.Location = New System.Drawing.Point(60, 86)
        txtU_PalletNo.Name = "txtU_PalletNo"
        txtU_PalletNo.Size = New System.Drawing.Size(170, 21)
        txtU_PalletNo.TabIndex = 113
        txtU_PalletNo.Tag_Validating = ""
        txtU_PalletNo.Visible = False

        txtU_CartonNo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtU_CartonNo.BackColor = System.Drawing.Color.White
        txtU_CartonNo.EscCodeEnabled = False
        txtU_CartonNo.HelpCaption = Nothing
        txtU_CartonNo.HelpURL = Nothing
        txtU_CartonNo.Location = New System.Drawing.Point(60, 32)
        txtU_CartonNo.Name = "txtU_CartonNo"
        txtU_CartonNo.ReadOnly = True
        txtU_CartonNo.Size = New System.Drawing.Size(170, 21)
        txtU_CartonNo.TabIndex = 109
        txtU_CartonNo.Tag_Validating = ""

        lblU_CartonQty.HelpCaption = Nothing
        lblU_CartonQty.HelpURL = Nothing
        lblU_CartonQty.Location = New System.Drawing.Point(4, 59)
        lblU_CartonQty.Name = "lblU_CartonQty"
        lblU_CartonQty.Size = New System.Drawing.Size(46, 19)
        lblU_CartonQty.Text = "Ctn Qty"

        txtU_CartonQty.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtU_CartonQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtU_CartonQty.EscCodeEnabled = False
        txtU_CartonQty.HelpCaption = Nothing
        txtU_CartonQty.HelpURL = Nothing
        txtU_CartonQty.Location = New System.Drawing.Point(60, 59)
        txtU_CartonQty.Name = "txtU_CartonQty"
        txtU_CartonQty.ReadOnly = True
        txtU_CartonQty.Size = New System.Drawing.Size(111, 21)
        txtU_CartonQty.TabIndex = 110
        txtU_CartonQty.Tag_Validating = ""

        txtU_PackPalletNo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtU_PackPalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtU_PackPalletNo.EscCodeEnabled = False
        txtU_PackPalletNo.HelpCaption = Nothing
        txtU_PackPalletNo.HelpURL = Nothing
        txtU_PackPalletNo.Location = New System.Drawing.Point(63, 3)
        txtU_PackPalletNo.Name = "txtU_PackPalletNo"
        txtU_PackPalletNo.ReadOnly = True
        txtU_PackPalletNo.Size = New System.Drawing.Size(162, 21)
        txtU_PackPalletNo.TabIndex = 120
        txtU_PackPalletNo.Tag_Validating = ""

        Label34.HelpCaption = Nothing
        Label34.HelpURL = Nothing
        Label34.Location = New System.Drawing.Point(3, 5)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(71, 19)
        Label34.Text = "Pack Plt #"

        TabPage1.Controls.Add(txtTSK_UOM)
        TabPage1.Controls.Add(btnTSK_UOM)
        TabPage1.Controls.Add(txtTSK_ItemDescription)
        TabPage1.Controls.Add(chkTSK_BondedStatus)
        TabPage1.Controls.Add(txtTSK_Grade)
        TabPage1.Controls.Add(txtTSK_Qty)
        TabPage1.Controls.Add(lblTSK_UOM)
        TabPage1.Controls.Add(txtTSK_WOQtyOpen)
        TabPage1.Controls.Add(txtTSK_ItemNo)
        TabPage1.Location = New System.Drawing.Point(0, 0)
        TabPage1.Name = "TabPage1"
        TabPage1.Size = New System.Drawing.Size(232, 242)
        txtTSK_UOM.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtTSK_UOM.EscCodeEnabled = False
        txtTSK_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        txtTSK_UOM.HelpCaption = Nothing
        txtTSK_UOM.HelpURL = Nothing
        txtTSK_UOM.Location = New System.Drawing.Point(34, 21)
        txtTSK_UOM.Name = "txtTSK_UOM"
        txtTSK_UOM.Size = New System.Drawing.Size(148, 19)
        txtTSK_UOM.TabIndex = 130
        txtTSK_UOM.Tag_Validating = ""
        btnTSK_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        btnTSK_UOM.HelpCaption = Nothing
        btnTSK_UOM.HelpURL = Nothing
        btnTSK_UOM.Location = New System.Drawing.Point(34, 197)
        btnTSK_UOM.Name = "btnTSK_UOM"
        btnTSK_UOM.Size = New System.Drawing.Size(156, 19)
        btnTSK_UOM.TabIndex = 135
        btnTSK_UOM.Text = "UOM"
        txtTSK_ItemDescription.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtTSK_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtTSK_ItemDescription.EscCodeEnabled = False
        txtTSK_ItemDescription.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        txtTSK_ItemDescription.HelpCaption = Nothing
        txtTSK_ItemDescription.HelpURL = Nothing
        txtTSK_ItemDescription.Location = New System.Drawing.Point(34, 71)
        txtTSK_ItemDescription.Name = "txtTSK_ItemDescription"
        txtTSK_ItemDescription.ReadOnly = True
        txtTSK_ItemDescription.Size = New System.Drawing.Size(148, 19)
        txtTSK_ItemDescription.TabIndex = 134
        txtTSK_ItemDescription.Tag_Validating = Nothing
        txtTSK_ItemDescription.WordWrap = False
        chkTSK_BondedStatus.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        chkTSK_BondedStatus.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        chkTSK_BondedStatus.Location = New System.Drawing.Point(26, 146)
        chkTSK_BondedStatus.Name = "chkTSK_BondedStatus"
        chkTSK_BondedStatus.Size = New System.Drawing.Size(156, 20)
        chkTSK_BondedStatus.TabIndex = 133
        chkTSK_BondedStatus.Text = "Bonded"
        txtTSK_Grade.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtTSK_Grade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtTSK_Grade.EscCodeEnabled = False
        txtTSK_Grade.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        txtTSK_Grade.HelpCaption = Nothing
        txtTSK_Grade.HelpURL = Nothing
        txtTSK_Grade.Location = New System.Drawing.Point(34, 121)
        txtTSK_Grade.Name = "txtTSK_Grade"
        txtTSK_Grade.ReadOnly = True
        txtTSK_Grade.Size = New System.Drawing.Size(148, 19)
        txtTSK_Grade.TabIndex = 132
        txtTSK_Grade.Tag_Validating = ""
        txtTSK_Qty.AllowNegative = False
        txtTSK_Qty.AllowSpace = False
        txtTSK_Qty.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtTSK_Qty.ClearIfInvalid = True
        txtTSK_Qty.EscCodeEnabled = False
        txtTSK_Qty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        txtTSK_Qty.HelpCaption = Nothing
        txtTSK_Qty.HelpURL = Nothing
        txtTSK_Qty.Location = New System.Drawing.Point(34, 172)
        txtTSK_Qty.Name = "txtTSK_Qty"
        txtTSK_Qty.ShowInvalidNumbersInRed = True
        txtTSK_Qty.ShowInvalidNumericErrorMessage = True
        txtTSK_Qty.ShowNegativeNumbersInRead = True
        txtTSK_Qty.Size = New System.Drawing.Size(148, 19)
        txtTSK_Qty.TabIndex = 129
        txtTSK_Qty.Tag_Validating = ""
        lblTSK_UOM.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        lblTSK_UOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        lblTSK_UOM.HelpCaption = Nothing
        lblTSK_UOM.HelpURL = Nothing
        lblTSK_UOM.Location = New System.Drawing.Point(26, 219)
        lblTSK_UOM.Name = "lblTSK_UOM"
        lblTSK_UOM.Size = New System.Drawing.Size(156, 21)
        lblTSK_UOM.Text = "uom"
        txtTSK_WOQtyOpen.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtTSK_WOQtyOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtTSK_WOQtyOpen.EscCodeEnabled = False
        txtTSK_WOQtyOpen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        txtTSK_WOQtyOpen.HelpCaption = Nothing
        txtTSK_WOQtyOpen.HelpURL = Nothing
        txtTSK_WOQtyOpen.Location = New System.Drawing.Point(34, 96)
        txtTSK_WOQtyOpen.Name = "txtTSK_WOQtyOpen"
        txtTSK_WOQtyOpen.ReadOnly = True
        txtTSK_WOQtyOpen.Size = New System.Drawing.Size(148, 19)
        txtTSK_WOQtyOpen.TabIndex = 131
        txtTSK_WOQtyOpen.Tag_Validating = ""
        txtTSK_ItemNo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtTSK_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtTSK_ItemNo.EscCodeEnabled = False
        txtTSK_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        txtTSK_ItemNo.HelpCaption = Nothing
        txtTSK_ItemNo.HelpURL = Nothing
        txtTSK_ItemNo.Location = New System.Drawing.Point(34, 46)
        txtTSK_ItemNo.Name = "txtTSK_ItemNo"
        txtTSK_ItemNo.ReadOnly = True
        txtTSK_ItemNo.Size = New System.Drawing.Size(148, 19)
        txtTSK_ItemNo.TabIndex = 128
        txtTSK_ItemNo.Tag_Validating = ""
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPicking2"
        Me.Text = "Picking2"
        TabControl1.ResumeLayout(False)
        tabHeader.ResumeLayout(False)
        tabOrderItems.ResumeLayout(False)
        tabOrderItemDetails.ResumeLayout(False)
        tabTrxQty.ResumeLayout(False)
        tabTrxQty_orig.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        tabAttribute1.ResumeLayout(False)
        tabAttribute2.ResumeLayout(False)
        tabAttribute3.ResumeLayout(False)
        tabAttribute4.ResumeLayout(False)
        tabShipment1.ResumeLayout(False)
        tabShipment2.ResumeLayout(False)
        tabHistory.ResumeLayout(False)
        tabTrxSKU.ResumeLayout(False)
        Panel_TSK.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        tabTrxSerial.ResumeLayout(False)
        Panel_TS.ResumeLayout(False)
        tabTrxItemSerial.ResumeLayout(False)
        Panel_TIS.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        tabTrxCarton.ResumeLayout(False)
        tabUndo.ResumeLayout(False)
        pnlU_Input.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub

#End Region

End Class
