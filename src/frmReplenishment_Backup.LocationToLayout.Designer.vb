Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.txtLF_WOZoneTypeFrom.ReadOnly = True
        Me.txtLF_WOZoneTypeFrom.Size = New System.Drawing.Size(92, 19)
        Me.txtLF_WOZoneTypeFrom.TabIndex = 212
        Me.txtLF_WOZoneTypeFrom.Tag_Validating = ""
        Me.txtLF_WOZoneTypeFrom.Text2 = ""
        Me.txtLF_WOPalletNoFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_WOPalletNoFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLF_WOPalletNoFrom.EscCodeEnabled = False
        Me.txtLF_WOPalletNoFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_WOPalletNoFrom.HelpCaption = Nothing
        Me.txtLF_WOPalletNoFrom.HelpURL = Nothing
        Me.txtLF_WOPalletNoFrom.Location = New System.Drawing.Point(51, 43)
        Me.txtLF_WOPalletNoFrom.Name = "txtLF_WOPalletNoFrom"
        Me.txtLF_WOPalletNoFrom.ReadOnly = True
        Me.txtLF_WOPalletNoFrom.Size = New System.Drawing.Size(186, 19)
        Me.txtLF_WOPalletNoFrom.TabIndex = 204
        Me.txtLF_WOPalletNoFrom.Tag_Validating = ""
        Me.txtLF_WOPalletNoFrom.Text2 = ""
        Me.txtLF_WOLocationFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_WOLocationFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLF_WOLocationFrom.EscCodeEnabled = False
        Me.txtLF_WOLocationFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_WOLocationFrom.HelpCaption = Nothing
        Me.txtLF_WOLocationFrom.HelpURL = Nothing
        Me.txtLF_WOLocationFrom.Location = New System.Drawing.Point(51, 23)
        Me.txtLF_WOLocationFrom.Name = "txtLF_WOLocationFrom"
        Me.txtLF_WOLocationFrom.ReadOnly = True
        Me.txtLF_WOLocationFrom.Size = New System.Drawing.Size(186, 19)
        Me.txtLF_WOLocationFrom.TabIndex = 203
        Me.txtLF_WOLocationFrom.Tag_Validating = ""
        Me.txtLF_WOLocationFrom.Text2 = ""
        Me.lblLF_WOPalletNoFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLF_WOPalletNoFrom.HelpCaption = Nothing
        Me.lblLF_WOPalletNoFrom.HelpURL = Nothing
        Me.lblLF_WOPalletNoFrom.Location = New System.Drawing.Point(7, 43)
        Me.lblLF_WOPalletNoFrom.Name = "lblLF_WOPalletNoFrom"
        Me.lblLF_WOPalletNoFrom.Size = New System.Drawing.Size(68, 21)
        Me.lblLF_WOPalletNoFrom.Text = "Plt Fr"
        Me.lblLF_WOLocationFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLF_WOLocationFrom.HelpCaption = Nothing
        Me.lblLF_WOLocationFrom.HelpURL = Nothing
        Me.lblLF_WOLocationFrom.Location = New System.Drawing.Point(7, 23)
        Me.lblLF_WOLocationFrom.Name = "lblLF_WOLocationFrom"
        Me.lblLF_WOLocationFrom.Size = New System.Drawing.Size(68, 21)
        Me.lblLF_WOLocationFrom.Text = "Loc Fr"
        Me.txtLF_WOZoneFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLF_WOZoneFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLF_WOZoneFrom.EscCodeEnabled = False
        Me.txtLF_WOZoneFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLF_WOZoneFrom.HelpCaption = Nothing
        Me.txtLF_WOZoneFrom.HelpURL = Nothing
        Me.txtLF_WOZoneFrom.Location = New System.Drawing.Point(51, 3)
        Me.txtLF_WOZoneFrom.Name = "txtLF_WOZoneFrom"
        Me.txtLF_WOZoneFrom.ReadOnly = True
        Me.txtLF_WOZoneFrom.Size = New System.Drawing.Size(92, 19)
        Me.txtLF_WOZoneFrom.TabIndex = 205
        Me.txtLF_WOZoneFrom.Tag_Validating = ""
        Me.txtLF_WOZoneFrom.Text2 = ""
        Me.lblLF_WOZoneFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLF_WOZoneFrom.HelpCaption = Nothing
        Me.lblLF_WOZoneFrom.HelpURL = Nothing
        Me.lblLF_WOZoneFrom.Location = New System.Drawing.Point(7, 4)
        Me.lblLF_WOZoneFrom.Name = "lblLF_WOZoneFrom"
        Me.lblLF_WOZoneFrom.Size = New System.Drawing.Size(68, 21)
        Me.lblLF_WOZoneFrom.Text = "Zone Fr"
        Me.lblTF_WOItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTF_WOItemNo.HelpCaption = Nothing
        Me.lblTF_WOItemNo.HelpURL = Nothing
        Me.lblTF_WOItemNo.Location = New System.Drawing.Point(7, 63)
        Me.lblTF_WOItemNo.Name = "lblTF_WOItemNo"
        Me.lblTF_WOItemNo.Size = New System.Drawing.Size(68, 21)
        Me.lblTF_WOItemNo.Text = "Item"
        Me.lblLF_LocationFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLF_LocationFrom.HelpCaption = Nothing
        Me.lblLF_LocationFrom.HelpURL = Nothing
        Me.lblLF_LocationFrom.Location = New System.Drawing.Point(3, 143)
        Me.lblLF_LocationFrom.Name = "lblLF_LocationFrom"
        Me.lblLF_LocationFrom.Size = New System.Drawing.Size(68, 21)
        Me.lblLF_LocationFrom.Text = "Loc Fr"
        Me.lblLF_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLF_ItemNo.HelpCaption = Nothing
        Me.lblLF_ItemNo.HelpURL = Nothing
        Me.lblLF_ItemNo.Location = New System.Drawing.Point(3, 163)
        Me.lblLF_ItemNo.Name = "lblLF_ItemNo"
        Me.lblLF_ItemNo.Size = New System.Drawing.Size(68, 21)
        Me.lblLF_ItemNo.Text = "Item"
        Me.tabLocationTo.BackColor = System.Drawing.Color.Gold
        Me.tabLocationTo.Controls.Add(Me.btnLT_MobileToPickface)
        Me.tabLocationTo.Controls.Add(Me.lblLT_QtyInLowestUOM)
        Me.tabLocationTo.Controls.Add(Me.lblLT_LowestUOM)
        Me.tabLocationTo.Controls.Add(Me.txtLT_ActualQty)
        Me.tabLocationTo.Controls.Add(Me.txtLT_LocationTo)
        Me.tabLocationTo.Controls.Add(Me.lblLT_LocationTo)
        Me.tabLocationTo.Controls.Add(Me.txtLT_ItemNo)
        Me.tabLocationTo.Controls.Add(Me.lblLT_WOUOM_Pickunit)
        Me.tabLocationTo.Controls.Add(Me.txtLT_WOQtyOpen_Pickunit)
        Me.tabLocationTo.Controls.Add(Me.lblLT_WOUOM_PickunitRemainder)
        Me.tabLocationTo.Controls.Add(Me.txtLT_WOQtyOpen_PickunitRemainder)
        Me.tabLocationTo.Controls.Add(Me.CsLabel13)
        Me.tabLocationTo.Controls.Add(Me.txtLT_ItemDescription)
        Me.tabLocationTo.Controls.Add(Me.txtLT_WOZoneTypeTo)
        Me.tabLocationTo.Controls.Add(Me.txtLT_WOPalletNoTo)
        Me.tabLocationTo.Controls.Add(Me.txtLT_WOLocationTo)
        Me.tabLocationTo.Controls.Add(Me.lblLT_WOPalletNoTo)
        Me.tabLocationTo.Controls.Add(Me.txtLT_WOZoneTo)
        Me.tabLocationTo.Controls.Add(Me.lblLT_WOZoneTo)
        Me.tabLocationTo.Controls.Add(Me.lblLT_ItemNo)
        Me.tabLocationTo.Controls.Add(Me.lblLT_WOLocationTo)
        Me.tabLocationTo.Controls.Add(Me.lblLT_ActualQty)
        Me.tabLocationTo.Location = New System.Drawing.Point(0, 0)
        Me.tabLocationTo.Name = "tabLocationTo"
        Me.tabLocationTo.Size = New System.Drawing.Size(232, 242)
        Me.tabLocationTo.Text = "Loc To"
        Me.btnLT_MobileToPickface.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLT_MobileToPickface.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnLT_MobileToPickface.HelpCaption = Nothing
        Me.btnLT_MobileToPickface.HelpURL = Nothing
        Me.btnLT_MobileToPickface.Location = New System.Drawing.Point(40, 212)
        Me.btnLT_MobileToPickface.Name = "btnLT_MobileToPickface"
        Me.btnLT_MobileToPickface.Size = New System.Drawing.Size(156, 20)
        Me.btnLT_MobileToPickface.TabIndex = 261
        Me.btnLT_MobileToPickface.Text = "Mobile To Pickface"
        Me.lblLT_QtyInLowestUOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLT_QtyInLowestUOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_QtyInLowestUOM.HelpCaption = Nothing
        Me.lblLT_QtyInLowestUOM.HelpURL = Nothing
        Me.lblLT_QtyInLowestUOM.Location = New System.Drawing.Point(40, 145)
        Me.lblLT_QtyInLowestUOM.Name = "lblLT_QtyInLowestUOM"
        Me.lblLT_QtyInLowestUOM.Size = New System.Drawing.Size(185, 21)
        Me.lblLT_QtyInLowestUOM.Text = "(qty in lowest uom)"
        Me.lblLT_LowestUOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLT_LowestUOM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_LowestUOM.HelpCaption = Nothing
        Me.lblLT_LowestUOM.HelpURL = Nothing
        Me.lblLT_LowestUOM.Location = New System.Drawing.Point(142, 187)
        Me.lblLT_LowestUOM.Name = "lblLT_LowestUOM"
        Me.lblLT_LowestUOM.Size = New System.Drawing.Size(61, 21)
        Me.lblLT_LowestUOM.Text = "uom"
        Me.txtLT_ActualQty.AllowNegative = False
        Me.txtLT_ActualQty.AllowSpace = False
        Me.txtLT_ActualQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_ActualQty.BackColor = System.Drawing.Color.White
        Me.txtLT_ActualQty.ClearIfInvalid = True
        Me.txtLT_ActualQty.EscCodeEnabled = False
        Me.txtLT_ActualQty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_ActualQty.HelpCaption = Nothing
        Me.txtLT_ActualQty.HelpURL = Nothing
        Me.txtLT_ActualQty.Location = New System.Drawing.Point(48, 187)
        Me.txtLT_ActualQty.Name = "txtLT_ActualQty"
        Me.txtLT_ActualQty.ShowInvalidNumericErrorMessage = True
        Me.txtLT_ActualQty.Size = New System.Drawing.Size(88, 19)
        Me.txtLT_ActualQty.TabIndex = 251
        Me.txtLT_ActualQty.Tag_Validating = ""
        Me.txtLT_ActualQty.Text2 = ""
        Me.txtLT_LocationTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_LocationTo.BackColor = System.Drawing.Color.White
        Me.txtLT_LocationTo.EscCodeEnabled = False
        Me.txtLT_LocationTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_LocationTo.HelpCaption = Nothing
        Me.txtLT_LocationTo.HelpURL = Nothing
        Me.txtLT_LocationTo.Location = New System.Drawing.Point(48, 166)
        Me.txtLT_LocationTo.Name = "txtLT_LocationTo"
        Me.txtLT_LocationTo.Size = New System.Drawing.Size(179, 19)
        Me.txtLT_LocationTo.TabIndex = 249
        Me.txtLT_LocationTo.Tag_Validating = ""
        Me.txtLT_LocationTo.Text2 = ""
        Me.lblLT_LocationTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_LocationTo.HelpCaption = Nothing
        Me.lblLT_LocationTo.HelpURL = Nothing
        Me.lblLT_LocationTo.Location = New System.Drawing.Point(3, 166)
        Me.lblLT_LocationTo.Name = "lblLT_LocationTo"
        Me.lblLT_LocationTo.Size = New System.Drawing.Size(68, 21)
        Me.lblLT_LocationTo.Text = "Loc To"
        Me.txtLT_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_ItemNo.BackColor = System.Drawing.Color.White
        Me.txtLT_ItemNo.EscCodeEnabled = False
        Me.txtLT_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_ItemNo.HelpCaption = Nothing
        Me.txtLT_ItemNo.HelpURL = Nothing
        Me.txtLT_ItemNo.Location = New System.Drawing.Point(48, 3)
        Me.txtLT_ItemNo.Name = "txtLT_ItemNo"
        Me.txtLT_ItemNo.Size = New System.Drawing.Size(179, 19)
        Me.txtLT_ItemNo.TabIndex = 243
        Me.txtLT_ItemNo.Tag_Validating = ""
        Me.txtLT_ItemNo.Text2 = ""
        Me.lblLT_WOUOM_Pickunit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLT_WOUOM_Pickunit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_WOUOM_Pickunit.HelpCaption = Nothing
        Me.lblLT_WOUOM_Pickunit.HelpURL = Nothing
        Me.lblLT_WOUOM_Pickunit.Location = New System.Drawing.Point(140, 103)
        Me.lblLT_WOUOM_Pickunit.Name = "lblLT_WOUOM_Pickunit"
        Me.lblLT_WOUOM_Pickunit.Size = New System.Drawing.Size(61, 16)
        Me.lblLT_WOUOM_Pickunit.Text = "uom"
        Me.txtLT_WOQtyOpen_Pickunit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_WOQtyOpen_Pickunit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLT_WOQtyOpen_Pickunit.EscCodeEnabled = False
        Me.txtLT_WOQtyOpen_Pickunit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_WOQtyOpen_Pickunit.HelpCaption = Nothing
        Me.txtLT_WOQtyOpen_Pickunit.HelpURL = Nothing
        Me.txtLT_WOQtyOpen_Pickunit.Location = New System.Drawing.Point(49, 103)
        Me.txtLT_WOQtyOpen_Pickunit.Name = "txtLT_WOQtyOpen_Pickunit"
        Me.txtLT_WOQtyOpen_Pickunit.ReadOnly = True
        Me.txtLT_WOQtyOpen_Pickunit.Size = New System.Drawing.Size(85, 19)
        Me.txtLT_WOQtyOpen_Pickunit.TabIndex = 237
        Me.txtLT_WOQtyOpen_Pickunit.Tag_Validating = ""
        Me.txtLT_WOQtyOpen_Pickunit.Text2 = ""
        Me.lblLT_WOUOM_PickunitRemainder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLT_WOUOM_PickunitRemainder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_WOUOM_PickunitRemainder.HelpCaption = Nothing
        Me.lblLT_WOUOM_PickunitRemainder.HelpURL = Nothing
        Me.lblLT_WOUOM_PickunitRemainder.Location = New System.Drawing.Point(140, 123)
        Me.lblLT_WOUOM_PickunitRemainder.Name = "lblLT_WOUOM_PickunitRemainder"
        Me.lblLT_WOUOM_PickunitRemainder.Size = New System.Drawing.Size(61, 21)
        Me.lblLT_WOUOM_PickunitRemainder.Text = "uom"
        Me.txtLT_WOQtyOpen_PickunitRemainder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_WOQtyOpen_PickunitRemainder.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLT_WOQtyOpen_PickunitRemainder.EscCodeEnabled = False
        Me.txtLT_WOQtyOpen_PickunitRemainder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_WOQtyOpen_PickunitRemainder.HelpCaption = Nothing
        Me.txtLT_WOQtyOpen_PickunitRemainder.HelpURL = Nothing
        Me.txtLT_WOQtyOpen_PickunitRemainder.Location = New System.Drawing.Point(49, 123)
        Me.txtLT_WOQtyOpen_PickunitRemainder.Name = "txtLT_WOQtyOpen_PickunitRemainder"
        Me.txtLT_WOQtyOpen_PickunitRemainder.ReadOnly = True
        Me.txtLT_WOQtyOpen_PickunitRemainder.Size = New System.Drawing.Size(85, 19)
        Me.txtLT_WOQtyOpen_PickunitRemainder.TabIndex = 236
        Me.txtLT_WOQtyOpen_PickunitRemainder.Tag_Validating = ""
        Me.txtLT_WOQtyOpen_PickunitRemainder.Text2 = ""
        Me.CsLabel13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel13.HelpCaption = Nothing
        Me.CsLabel13.HelpURL = Nothing
        Me.CsLabel13.Location = New System.Drawing.Point(5, 103)
        Me.CsLabel13.Name = "CsLabel13"
        Me.CsLabel13.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel13.Text = "Qty"
        Me.txtLT_ItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_ItemDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLT_ItemDescription.EscCodeEnabled = False
        Me.txtLT_ItemDescription.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_ItemDescription.HelpCaption = Nothing
        Me.txtLT_ItemDescription.HelpURL = Nothing
        Me.txtLT_ItemDescription.Location = New System.Drawing.Point(1, 23)
        Me.txtLT_ItemDescription.Name = "txtLT_ItemDescription"
        Me.txtLT_ItemDescription.ReadOnly = True
        Me.txtLT_ItemDescription.Size = New System.Drawing.Size(226, 19)
        Me.txtLT_ItemDescription.TabIndex = 235
        Me.txtLT_ItemDescription.Tag_Validating = Nothing
        Me.txtLT_ItemDescription.Text2 = ""
        Me.txtLT_ItemDescription.WordWrap = False
        Me.txtLT_WOZoneTypeTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_WOZoneTypeTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLT_WOZoneTypeTo.EscCodeEnabled = False
        Me.txtLT_WOZoneTypeTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_WOZoneTypeTo.HelpCaption = Nothing
        Me.txtLT_WOZoneTypeTo.HelpURL = Nothing
        Me.txtLT_WOZoneTypeTo.Location = New System.Drawing.Point(143, 43)
        Me.txtLT_WOZoneTypeTo.Name = "txtLT_WOZoneTypeTo"
        Me.txtLT_WOZoneTypeTo.ReadOnly = True
        Me.txtLT_WOZoneTypeTo.Size = New System.Drawing.Size(84, 19)
        Me.txtLT_WOZoneTypeTo.TabIndex = 233
        Me.txtLT_WOZoneTypeTo.Tag_Validating = ""
        Me.txtLT_WOZoneTypeTo.Text2 = ""
        Me.txtLT_WOPalletNoTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_WOPalletNoTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLT_WOPalletNoTo.EscCodeEnabled = False
        Me.txtLT_WOPalletNoTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_WOPalletNoTo.HelpCaption = Nothing
        Me.txtLT_WOPalletNoTo.HelpURL = Nothing
        Me.txtLT_WOPalletNoTo.Location = New System.Drawing.Point(49, 83)
        Me.txtLT_WOPalletNoTo.Name = "txtLT_WOPalletNoTo"
        Me.txtLT_WOPalletNoTo.ReadOnly = True
        Me.txtLT_WOPalletNoTo.Size = New System.Drawing.Size(178, 19)
        Me.txtLT_WOPalletNoTo.TabIndex = 231
        Me.txtLT_WOPalletNoTo.Tag_Validating = ""
        Me.txtLT_WOPalletNoTo.Text2 = ""
        Me.txtLT_WOLocationTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_WOLocationTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLT_WOLocationTo.EscCodeEnabled = False
        Me.txtLT_WOLocationTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_WOLocationTo.HelpCaption = Nothing
        Me.txtLT_WOLocationTo.HelpURL = Nothing
        Me.txtLT_WOLocationTo.Location = New System.Drawing.Point(49, 63)
        Me.txtLT_WOLocationTo.Name = "txtLT_WOLocationTo"
        Me.txtLT_WOLocationTo.ReadOnly = True
        Me.txtLT_WOLocationTo.Size = New System.Drawing.Size(178, 19)
        Me.txtLT_WOLocationTo.TabIndex = 230
        Me.txtLT_WOLocationTo.Tag_Validating = ""
        Me.txtLT_WOLocationTo.Text2 = ""
        Me.lblLT_WOPalletNoTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_WOPalletNoTo.HelpCaption = Nothing
        Me.lblLT_WOPalletNoTo.HelpURL = Nothing
        Me.lblLT_WOPalletNoTo.Location = New System.Drawing.Point(5, 83)
        Me.lblLT_WOPalletNoTo.Name = "lblLT_WOPalletNoTo"
        Me.lblLT_WOPalletNoTo.Size = New System.Drawing.Size(68, 21)
        Me.lblLT_WOPalletNoTo.Text = "Plt To"
        Me.txtLT_WOZoneTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLT_WOZoneTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLT_WOZoneTo.EscCodeEnabled = False
        Me.txtLT_WOZoneTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtLT_WOZoneTo.HelpCaption = Nothing
        Me.txtLT_WOZoneTo.HelpURL = Nothing
        Me.txtLT_WOZoneTo.Location = New System.Drawing.Point(49, 43)
        Me.txtLT_WOZoneTo.Name = "txtLT_WOZoneTo"
        Me.txtLT_WOZoneTo.ReadOnly = True
        Me.txtLT_WOZoneTo.Size = New System.Drawing.Size(84, 19)
        Me.txtLT_WOZoneTo.TabIndex = 232
        Me.txtLT_WOZoneTo.Tag_Validating = ""
        Me.txtLT_WOZoneTo.Text2 = ""
        Me.lblLT_WOZoneTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_WOZoneTo.HelpCaption = Nothing
        Me.lblLT_WOZoneTo.HelpURL = Nothing
        Me.lblLT_WOZoneTo.Location = New System.Drawing.Point(5, 43)
        Me.lblLT_WOZoneTo.Name = "lblLT_WOZoneTo"
        Me.lblLT_WOZoneTo.Size = New System.Drawing.Size(68, 21)
        Me.lblLT_WOZoneTo.Text = "Zone To"
        Me.lblLT_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_ItemNo.HelpCaption = Nothing
        Me.lblLT_ItemNo.HelpURL = Nothing
        Me.lblLT_ItemNo.Location = New System.Drawing.Point(5, 2)
        Me.lblLT_ItemNo.Name = "lblLT_ItemNo"
        Me.lblLT_ItemNo.Size = New System.Drawing.Size(68, 21)
        Me.lblLT_ItemNo.Text = "Item"
        Me.lblLT_WOLocationTo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_WOLocationTo.HelpCaption = Nothing
        Me.lblLT_WOLocationTo.HelpURL = Nothing
        Me.lblLT_WOLocationTo.Location = New System.Drawing.Point(5, 63)
        Me.lblLT_WOLocationTo.Name = "lblLT_WOLocationTo"
        Me.lblLT_WOLocationTo.Size = New System.Drawing.Size(68, 21)
        Me.lblLT_WOLocationTo.Text = "Loc To"
        Me.lblLT_ActualQty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLT_ActualQty.HelpCaption = Nothing
        Me.lblLT_ActualQty.HelpURL = Nothing
        Me.lblLT_ActualQty.Location = New System.Drawing.Point(5, 187)
        Me.lblLT_ActualQty.Name = "lblLT_ActualQty"
        Me.lblLT_ActualQty.Size = New System.Drawing.Size(68, 21)
        Me.lblLT_ActualQty.Text = "Act Qty"
        Me.tabTrxFrom.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxFrom.Name = "tabTrxFrom"
        Me.tabTrxFrom.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxTo.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxTo.Name = "tabTrxTo"
        Me.tabTrxTo.Size = New System.Drawing.Size(232, 242)
        Me.tabTrx.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx.Name = "tabTrx"
        Me.tabTrx.Size = New System.Drawing.Size(232, 242)
        Me.tabDetails.Controls.Add(Me.cboD_ItemDisplayMode)
        Me.tabDetails.Controls.Add(Me.btnD_Select)
        Me.tabDetails.Controls.Add(Me.Label11)
        Me.tabDetails.Controls.Add(Me.txtD_Zone)
        Me.tabDetails.Controls.Add(Me.txtD_Location)
        Me.tabDetails.Controls.Add(Me.Label5)
        Me.tabDetails.Controls.Add(Me.txtD_PalletNo)
        Me.tabDetails.Controls.Add(Me.btnD_Expand)
        Me.tabDetails.Controls.Add(Me.Label25)
        Me.tabDetails.Controls.Add(Me.txtD_QtyBal)
        Me.tabDetails.Controls.Add(Me.Label27)
        Me.tabDetails.Controls.Add(Me.txtD_QtyPicked)
        Me.tabDetails.Controls.Add(Me.Label29)
        Me.tabDetails.Controls.Add(Me.Label30)
        Me.tabDetails.Controls.Add(Me.txtD_QtyReq)
        Me.tabDetails.Controls.Add(Me.txtD_ItemNo)
        Me.tabDetails.Controls.Add(Me.btnD_Refresh)
        Me.tabDetails.Controls.Add(Me.lvwD_Listview)
        Me.tabDetails.Controls.Add(Me.lblD_UOM)
        Me.tabDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Size = New System.Drawing.Size(232, 242)
        Me.cboD_ItemDisplayMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboD_ItemDisplayMode.DisplayMember = "1"
        Me.cboD_ItemDisplayMode.EscCodeEnabled = False
        Me.cboD_ItemDisplayMode.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cboD_ItemDisplayMode.HelpCaption = Nothing
        Me.cboD_ItemDisplayMode.HelpURL = Nothing
        Me.cboD_ItemDisplayMode.Location = New System.Drawing.Point(3, 3)
        Me.cboD_ItemDisplayMode.Name = "cboD_ItemDisplayMode"
        Me.cboD_ItemDisplayMode.Size = New System.Drawing.Size(145, 20)
        Me.cboD_ItemDisplayMode.TabIndex = 118
        Me.cboD_ItemDisplayMode.Tag_Validating = ""
        Me.cboD_ItemDisplayMode.Text2 = ""
        Me.btnD_Select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Select.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Select.HelpCaption = Nothing
        Me.btnD_Select.HelpURL = Nothing
        Me.btnD_Select.Location = New System.Drawing.Point(164, 207)
        Me.btnD_Select.Name = "btnD_Select"
        Me.btnD_Select.Size = New System.Drawing.Size(61, 20)
        Me.btnD_Select.TabIndex = 110
        Me.btnD_Select.Text = "Select"
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.HelpCaption = Nothing
        Me.Label11.HelpURL = Nothing
        Me.Label11.Location = New System.Drawing.Point(0, 145)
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
        Me.txtD_Zone.Text2 = ""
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
        Me.txtD_Location.Text2 = ""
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
        Me.txtD_PalletNo.Text2 = ""
        Me.btnD_Expand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Expand.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Expand.HelpCaption = Nothing
        Me.btnD_Expand.HelpURL = Nothing
        Me.btnD_Expand.Location = New System.Drawing.Point(24, 165)
        Me.btnD_Expand.Name = "btnD_Expand"
        Me.btnD_Expand.Size = New System.Drawing.Size(31, 20)
        Me.btnD_Expand.TabIndex = 105
        Me.btnD_Expand.Text = "Exp"
        Me.btnD_Expand.Visible = False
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
        Me.txtD_QtyBal.Text2 = ""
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
        Me.txtD_QtyPicked.Text2 = ""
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
        Me.txtD_QtyReq.Text2 = ""
        Me.txtD_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_ItemNo.EscCodeEnabled = False
        Me.txtD_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtD_ItemNo.HelpCaption = Nothing
        Me.txtD_ItemNo.HelpURL = Nothing
        Me.txtD_ItemNo.Location = New System.Drawing.Point(69, 165)
        Me.txtD_ItemNo.Name = "txtD_ItemNo"
        Me.txtD_ItemNo.ReadOnly = True
    End Sub

#End Region

End Class
