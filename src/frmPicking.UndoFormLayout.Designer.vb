Imports WMS_RF3_ControlLibrary
Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        '
        'lblU_SerialNo
        '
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
        Me.txtU_PalletQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtU_SerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtU_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtU_PalletNo.Visible = False
        '
        'txtU_CartonNo
        '
        Me.txtU_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtU_CartonQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        '
        'txtU_PackPalletNo
        '
        Me.txtU_PackPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(232, 242)
        '
        'frmPicking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPicking"
        Me.Text = "Picking"
        Me.TabControl1.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.tabAttribute1.ResumeLayout(False)
        Me.tabAttribute2.ResumeLayout(False)
        Me.tabAttribute3.ResumeLayout(False)
        Me.tabAttribute4.ResumeLayout(False)
        Me.tabSOUDF.ResumeLayout(False)
        Me.tabSDUDF.ResumeLayout(False)
        Me.tabShipment1.ResumeLayout(False)
        Me.tabShipment2.ResumeLayout(False)
        Me.tabInstructions.ResumeLayout(False)
        Me.tabHistory.ResumeLayout(False)
        Me.tabTrxQty.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tabTrxSKU.ResumeLayout(False)
        Me.Panel_TSK.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tabTrxSerial.ResumeLayout(False)
        Me.Panel_TS.ResumeLayout(False)
        Me.tabTrxItemSerial.ResumeLayout(False)
        Me.Panel_TIS.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.tabTrxPPQCtn.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.tabTrxHB.ResumeLayout(False)
        Me.Panel_THB.ResumeLayout(False)
        Me.tabUndo.ResumeLayout(False)
        Me.pnlU_Input.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
