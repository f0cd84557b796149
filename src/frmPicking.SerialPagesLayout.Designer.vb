Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices


Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Me.txtTSK_WOZoneFrom.EscCodeEnabled = False
        Me.txtTSK_WOZoneFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_WOZoneFrom.HelpCaption = Nothing
        Me.txtTSK_WOZoneFrom.HelpURL = Nothing
        Me.txtTSK_WOZoneFrom.Location = New System.Drawing.Point(150, 2)
        Me.txtTSK_WOZoneFrom.Name = "txtTSK_WOZoneFrom"
        Me.txtTSK_WOZoneFrom.ReadOnly = True
        Me.txtTSK_WOZoneFrom.Size = New System.Drawing.Size(75, 19)
        Me.txtTSK_WOZoneFrom.TabIndex = 173
        Me.txtTSK_WOZoneFrom.Tag_Validating = ""
        '
        'txtTSK_PalletNo
        '
        Me.txtTSK_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_PalletNo.BackColor = System.Drawing.Color.White
        Me.txtTSK_PalletNo.EscCodeEnabled = False
        Me.txtTSK_PalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_PalletNo.HelpCaption = Nothing
        Me.txtTSK_PalletNo.HelpURL = Nothing
        Me.txtTSK_PalletNo.Location = New System.Drawing.Point(59, 22)
        Me.txtTSK_PalletNo.Name = "txtTSK_PalletNo"
        Me.txtTSK_PalletNo.Size = New System.Drawing.Size(166, 19)
        Me.txtTSK_PalletNo.TabIndex = 2
        Me.txtTSK_PalletNo.Tag_Validating = ""
        '
        'btnTSK_Location
        '
        Me.btnTSK_Location.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Location.HelpCaption = Nothing
        Me.btnTSK_Location.HelpURL = Nothing
        Me.btnTSK_Location.Location = New System.Drawing.Point(4, 2)
        Me.btnTSK_Location.Name = "btnTSK_Location"
        Me.btnTSK_Location.Size = New System.Drawing.Size(54, 19)
        Me.btnTSK_Location.TabIndex = 117
        Me.btnTSK_Location.Text = "Loc Fr"
        '
        'txtTSK_Location
        '
        Me.txtTSK_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTSK_Location.BackColor = System.Drawing.Color.White
        Me.txtTSK_Location.EscCodeEnabled = False
        Me.txtTSK_Location.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_Location.HelpCaption = Nothing
        Me.txtTSK_Location.HelpURL = Nothing
        Me.txtTSK_Location.Location = New System.Drawing.Point(59, 2)
        Me.txtTSK_Location.Name = "txtTSK_Location"
        Me.txtTSK_Location.Size = New System.Drawing.Size(77, 19)
        Me.txtTSK_Location.TabIndex = 1
        Me.txtTSK_Location.Tag_Validating = ""
        '
        'btnTSK_ViewPallet
        '
        Me.btnTSK_ViewPallet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_ViewPallet.HelpCaption = Nothing
        Me.btnTSK_ViewPallet.HelpURL = Nothing
        Me.btnTSK_ViewPallet.Location = New System.Drawing.Point(4, 3)
        Me.btnTSK_ViewPallet.Name = "btnTSK_ViewPallet"
        Me.btnTSK_ViewPallet.Size = New System.Drawing.Size(26, 20)
        Me.btnTSK_ViewPallet.TabIndex = 64
        Me.btnTSK_ViewPallet.Text = "P#"
        '
        'cboTSK_PackPalletNo
        '
        Me.cboTSK_PackPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTSK_PackPalletNo.DisplayMember = "12"
        Me.cboTSK_PackPalletNo.EscCodeEnabled = False
        Me.cboTSK_PackPalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cboTSK_PackPalletNo.HelpCaption = Nothing
        Me.cboTSK_PackPalletNo.HelpURL = Nothing
        Me.cboTSK_PackPalletNo.Location = New System.Drawing.Point(60, 3)
        Me.cboTSK_PackPalletNo.Name = "cboTSK_PackPalletNo"
        Me.cboTSK_PackPalletNo.Size = New System.Drawing.Size(162, 20)
        Me.cboTSK_PackPalletNo.TabIndex = 62
        Me.cboTSK_PackPalletNo.Tag_Validating = ""
        '
        'btnTSK_NewPallet
        '
        Me.btnTSK_NewPallet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_NewPallet.HelpCaption = Nothing
        Me.btnTSK_NewPallet.HelpURL = Nothing
        Me.btnTSK_NewPallet.Location = New System.Drawing.Point(40, 3)
        Me.btnTSK_NewPallet.Name = "btnTSK_NewPallet"
        Me.btnTSK_NewPallet.Size = New System.Drawing.Size(18, 20)
        Me.btnTSK_NewPallet.TabIndex = 63
        Me.btnTSK_NewPallet.Text = "N"
        '
        'tabTrxSerial
        '
        Me.tabTrxSerial.Controls.Add(Me.Panel_TS)
        Me.tabTrxSerial.Controls.Add(Me.lblTS_SerialsFor)
        Me.tabTrxSerial.Controls.Add(Me.lblTS_ItemNo)
        Me.tabTrxSerial.Controls.Add(Me.btnTS_AbortScan)
        Me.tabTrxSerial.Controls.Add(Me.btnTS_StartScan)
        Me.tabTrxSerial.Controls.Add(Me.btnTS_PostTrx)
        Me.tabTrxSerial.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxSerial.Name = "tabTrxSerial"
        Me.tabTrxSerial.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxSerial.Text = "Trx (Serial)"
        '
        'Panel_TS
        '
        Me.Panel_TS.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.Panel_TS.Controls.Add(Me.lblTS_TotalQty)
        Me.Panel_TS.Controls.Add(Me.txtTS_ScanQtyTotal)
        Me.Panel_TS.Controls.Add(Me.lvwTS_Listview)
        Me.Panel_TS.Controls.Add(Me.cboTS_ActionMode)
        Me.Panel_TS.Controls.Add(Me.lblTS_SerialNo)
        Me.Panel_TS.Controls.Add(Me.txtTS_SerialNo)
        Me.Panel_TS.Location = New System.Drawing.Point(1, 47)
        Me.Panel_TS.Name = "Panel_TS"
        Me.Panel_TS.Size = New System.Drawing.Size(236, 193)
        '
        'lblTS_TotalQty
        '
        Me.lblTS_TotalQty.HelpCaption = Nothing
        Me.lblTS_TotalQty.HelpURL = Nothing
        Me.lblTS_TotalQty.Location = New System.Drawing.Point(135, 168)
        Me.lblTS_TotalQty.Name = "lblTS_TotalQty"
        Me.lblTS_TotalQty.Size = New System.Drawing.Size(42, 14)
        Me.lblTS_TotalQty.Text = "Total"
        '
        'txtTS_ScanQtyTotal
        '
        Me.txtTS_ScanQtyTotal.AllowNegative = False
        Me.txtTS_ScanQtyTotal.AllowSpace = False
        Me.txtTS_ScanQtyTotal.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
        Me.txtTS_ScanQtyTotal.ClearIfInvalid = True
        Me.txtTS_ScanQtyTotal.EscCodeEnabled = False
        Me.txtTS_ScanQtyTotal.HelpCaption = Nothing
        Me.txtTS_ScanQtyTotal.HelpURL = Nothing
        Me.txtTS_ScanQtyTotal.Location = New System.Drawing.Point(183, 168)
        Me.txtTS_ScanQtyTotal.Name = "txtTS_ScanQtyTotal"
        Me.txtTS_ScanQtyTotal.ReadOnly = True
        Me.txtTS_ScanQtyTotal.ShowInvalidNumbersInRed = True
        Me.txtTS_ScanQtyTotal.ShowInvalidNumericErrorMessage = True
        Me.txtTS_ScanQtyTotal.ShowNegativeNumbersInRead = True
        Me.txtTS_ScanQtyTotal.Size = New System.Drawing.Size(47, 21)
        Me.txtTS_ScanQtyTotal.TabIndex = 69
        Me.txtTS_ScanQtyTotal.Tag_Validating = ""
        '
        'lvwTS_Listview
        '
        Me.lvwTS_Listview.Location = New System.Drawing.Point(3, 27)
        Me.lvwTS_Listview.Name = "lvwTS_Listview"
        Me.lvwTS_Listview.Size = New System.Drawing.Size(230, 138)
        Me.lvwTS_Listview.TabIndex = 67
        Me.lvwTS_Listview.View = System.Windows.Forms.View.Details
        '
        'cboTS_ActionMode
        '
        Me.cboTS_ActionMode.BackColor = System.Drawing.Color.Red
        Me.cboTS_ActionMode.EscCodeEnabled = False
        Me.cboTS_ActionMode.ForeColor = System.Drawing.Color.White
        Me.cboTS_ActionMode.HelpCaption = Nothing
        Me.cboTS_ActionMode.HelpURL = Nothing
        Me.cboTS_ActionMode.Items.Add("Add Serial")
        Me.cboTS_ActionMode.Items.Add("Remove Serial")
        Me.cboTS_ActionMode.Location = New System.Drawing.Point(5, 168)
        Me.cboTS_ActionMode.Name = "cboTS_ActionMode"
        Me.cboTS_ActionMode.Size = New System.Drawing.Size(100, 22)
        Me.cboTS_ActionMode.TabIndex = 64
        Me.cboTS_ActionMode.Tag_Validating = ""
        '
        'lblTS_SerialNo
        '
        Me.lblTS_SerialNo.HelpCaption = Nothing
        Me.lblTS_SerialNo.HelpURL = Nothing
        Me.lblTS_SerialNo.Location = New System.Drawing.Point(5, 3)
        Me.lblTS_SerialNo.Name = "lblTS_SerialNo"
        Me.lblTS_SerialNo.Size = New System.Drawing.Size(52, 14)
        Me.lblTS_SerialNo.Text = "Serial #"
        '
        'txtTS_SerialNo
        '
        Me.txtTS_SerialNo.EscCodeEnabled = False
        Me.txtTS_SerialNo.HelpCaption = Nothing
        Me.txtTS_SerialNo.HelpURL = Nothing
        Me.txtTS_SerialNo.Location = New System.Drawing.Point(65, 3)
        Me.txtTS_SerialNo.Name = "txtTS_SerialNo"
        Me.txtTS_SerialNo.Size = New System.Drawing.Size(168, 21)
        Me.txtTS_SerialNo.TabIndex = 62
        Me.txtTS_SerialNo.Tag_Validating = ""
        '
        'lblTS_SerialsFor
        '
        Me.lblTS_SerialsFor.HelpCaption = Nothing
        Me.lblTS_SerialsFor.HelpURL = Nothing
        Me.lblTS_SerialsFor.Location = New System.Drawing.Point(3, 4)
        Me.lblTS_SerialsFor.Name = "lblTS_SerialsFor"
        Me.lblTS_SerialsFor.Size = New System.Drawing.Size(70, 14)
        Me.lblTS_SerialsFor.Text = "Serials for :"
        '
        'lblTS_ItemNo
        '
        Me.lblTS_ItemNo.HelpCaption = Nothing
        Me.lblTS_ItemNo.HelpURL = Nothing
        Me.lblTS_ItemNo.Location = New System.Drawing.Point(75, 4)
        Me.lblTS_ItemNo.Name = "lblTS_ItemNo"
        Me.lblTS_ItemNo.Size = New System.Drawing.Size(162, 14)
        Me.lblTS_ItemNo.Text = "Item No"
        '
        'btnTS_AbortScan
        '
        Me.btnTS_AbortScan.BackColor = System.Drawing.Color.Lime
        Me.btnTS_AbortScan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTS_AbortScan.HelpCaption = Nothing
        Me.btnTS_AbortScan.HelpURL = Nothing
        Me.btnTS_AbortScan.Location = New System.Drawing.Point(90, 21)
        Me.btnTS_AbortScan.Name = "btnTS_AbortScan"
        Me.btnTS_AbortScan.Size = New System.Drawing.Size(62, 20)
        Me.btnTS_AbortScan.TabIndex = 76
        Me.btnTS_AbortScan.Text = "Abort"
        '
        'btnTS_StartScan
        '
        Me.btnTS_StartScan.BackColor = System.Drawing.Color.Lime
        Me.btnTS_StartScan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTS_StartScan.HelpCaption = Nothing
        Me.btnTS_StartScan.HelpURL = Nothing
        Me.btnTS_StartScan.Location = New System.Drawing.Point(5, 21)
        Me.btnTS_StartScan.Name = "btnTS_StartScan"
        Me.btnTS_StartScan.Size = New System.Drawing.Size(62, 20)
        Me.btnTS_StartScan.TabIndex = 75
        Me.btnTS_StartScan.Text = "Start"
        '
        'btnTS_PostTrx
        '
        Me.btnTS_PostTrx.BackColor = System.Drawing.Color.Lime
        Me.btnTS_PostTrx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTS_PostTrx.HelpCaption = Nothing
        Me.btnTS_PostTrx.HelpURL = Nothing
        Me.btnTS_PostTrx.Location = New System.Drawing.Point(172, 21)
        Me.btnTS_PostTrx.Name = "btnTS_PostTrx"
        Me.btnTS_PostTrx.Size = New System.Drawing.Size(62, 20)
        Me.btnTS_PostTrx.TabIndex = 74
        Me.btnTS_PostTrx.Text = "Post Trx"
        '
        'tabTrxItemSerial
        '
        Me.tabTrxItemSerial.Controls.Add(Me.Panel_TIS)
        Me.tabTrxItemSerial.Controls.Add(Me.Panel3)
        Me.tabTrxItemSerial.Controls.Add(Me.btnTIS_ViewPallet)
        Me.tabTrxItemSerial.Controls.Add(Me.cboTIS_PackPalletNo)
        Me.tabTrxItemSerial.Controls.Add(Me.btnTIS_NewPallet)
        Me.tabTrxItemSerial.Controls.Add(Me.CsButton8)
        Me.tabTrxItemSerial.Controls.Add(Me.CsButton9)
        Me.tabTrxItemSerial.Controls.Add(Me.CsButton10)
        Me.tabTrxItemSerial.Controls.Add(Me.CsButton11)
        Me.tabTrxItemSerial.Controls.Add(Me.CsButton12)
        Me.tabTrxItemSerial.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxItemSerial.Name = "tabTrxItemSerial"
        Me.tabTrxItemSerial.Size = New System.Drawing.Size(240, 245)
        Me.tabTrxItemSerial.Text = "Trx (ItemSer)"
        '
        'Panel_TIS
        '
        Me.Panel_TIS.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.Panel_TIS.Controls.Add(Me.txtTIS_SerialNo)
        Me.Panel_TIS.Controls.Add(Me.txtTIS_ScanQtyTotal)
        Me.Panel_TIS.Controls.Add(Me.CsLabel38)
        Me.Panel_TIS.Controls.Add(Me.cboTIS_ActionMode)
        Me.Panel_TIS.Controls.Add(Me.lvwTIS_Listview)
        Me.Panel_TIS.Controls.Add(Me.txtTIS_ItemNo)
        Me.Panel_TIS.Controls.Add(Me.CsLabel39)
        Me.Panel_TIS.Controls.Add(Me.CsLabel40)
        Me.Panel_TIS.Location = New System.Drawing.Point(0, 89)
        Me.Panel_TIS.Name = "Panel_TIS"
        Me.Panel_TIS.Size = New System.Drawing.Size(240, 156)
        '
        'txtTIS_SerialNo
        '
        Me.txtTIS_SerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTIS_SerialNo.EscCodeEnabled = False
        Me.txtTIS_SerialNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTIS_SerialNo.HelpCaption = Nothing
        Me.txtTIS_SerialNo.HelpURL = Nothing
        Me.txtTIS_SerialNo.Location = New System.Drawing.Point(59, 25)
        Me.txtTIS_SerialNo.Name = "txtTIS_SerialNo"
        Me.txtTIS_SerialNo.Size = New System.Drawing.Size(173, 19)
        Me.txtTIS_SerialNo.TabIndex = 192
        Me.txtTIS_SerialNo.Tag_Validating = ""
        '
        'txtTIS_ScanQtyTotal
        '
        Me.txtTIS_ScanQtyTotal.AllowNegative = False
        Me.txtTIS_ScanQtyTotal.AllowSpace = False
        Me.txtTIS_ScanQtyTotal.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
        Me.txtTIS_ScanQtyTotal.ClearIfInvalid = True
        Me.txtTIS_ScanQtyTotal.EscCodeEnabled = False
        Me.txtTIS_ScanQtyTotal.HelpCaption = Nothing
        Me.txtTIS_ScanQtyTotal.HelpURL = Nothing
        Me.txtTIS_ScanQtyTotal.Location = New System.Drawing.Point(183, 132)
        Me.txtTIS_ScanQtyTotal.Name = "txtTIS_ScanQtyTotal"
        Me.txtTIS_ScanQtyTotal.ReadOnly = True
        Me.txtTIS_ScanQtyTotal.ShowInvalidNumbersInRed = True
        Me.txtTIS_ScanQtyTotal.ShowInvalidNumericErrorMessage = True
        Me.txtTIS_ScanQtyTotal.ShowNegativeNumbersInRead = True
        Me.txtTIS_ScanQtyTotal.Size = New System.Drawing.Size(47, 21)
        Me.txtTIS_ScanQtyTotal.TabIndex = 189
        Me.txtTIS_ScanQtyTotal.Tag_Validating = ""
        '
        'CsLabel38
        '
        Me.CsLabel38.HelpCaption = Nothing
        Me.CsLabel38.HelpURL = Nothing
        Me.CsLabel38.Location = New System.Drawing.Point(112, 132)
        Me.CsLabel38.Name = "CsLabel38"
        Me.CsLabel38.Size = New System.Drawing.Size(42, 14)
        Me.CsLabel38.Text = "Total"
        '
        'cboTIS_ActionMode
        '
        Me.cboTIS_ActionMode.BackColor = System.Drawing.Color.Red
        Me.cboTIS_ActionMode.EscCodeEnabled = False
        Me.cboTIS_ActionMode.ForeColor = System.Drawing.Color.White
        Me.cboTIS_ActionMode.HelpCaption = Nothing
        Me.cboTIS_ActionMode.HelpURL = Nothing
        Me.cboTIS_ActionMode.Items.Add("Add ItemSerial")
        Me.cboTIS_ActionMode.Items.Add("Remove ItemSerial")
        Me.cboTIS_ActionMode.Location = New System.Drawing.Point(0, 132)
        Me.cboTIS_ActionMode.Name = "cboTIS_ActionMode"
        Me.cboTIS_ActionMode.Size = New System.Drawing.Size(100, 22)
        Me.cboTIS_ActionMode.TabIndex = 186
        Me.cboTIS_ActionMode.Tag_Validating = ""
        '
        'lvwTIS_Listview
        '
        Me.lvwTIS_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwTIS_Listview.Location = New System.Drawing.Point(4, 48)
        Me.lvwTIS_Listview.Name = "lvwTIS_Listview"
        Me.lvwTIS_Listview.Size = New System.Drawing.Size(230, 81)
        Me.lvwTIS_Listview.TabIndex = 185
        Me.lvwTIS_Listview.View = System.Windows.Forms.View.Details
        '
        'txtTIS_ItemNo
        '
        Me.txtTIS_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTIS_ItemNo.EscCodeEnabled = False
        Me.txtTIS_ItemNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTIS_ItemNo.HelpCaption = Nothing
        Me.txtTIS_ItemNo.HelpURL = Nothing
        Me.txtTIS_ItemNo.Location = New System.Drawing.Point(59, 3)
        Me.txtTIS_ItemNo.Name = "txtTIS_ItemNo"
        Me.txtTIS_ItemNo.Size = New System.Drawing.Size(173, 19)
        Me.txtTIS_ItemNo.TabIndex = 182
        Me.txtTIS_ItemNo.Tag_Validating = ""
        '
        'CsLabel39
        '
        Me.CsLabel39.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel39.HelpCaption = Nothing
        Me.CsLabel39.HelpURL = Nothing
        Me.CsLabel39.Location = New System.Drawing.Point(6, 3)
        Me.CsLabel39.Name = "CsLabel39"
        Me.CsLabel39.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel39.Text = "Item #"
        '
        'CsLabel40
        '
        Me.CsLabel40.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel40.HelpCaption = Nothing
        Me.CsLabel40.HelpURL = Nothing
        Me.CsLabel40.Location = New System.Drawing.Point(4, 24)
        Me.CsLabel40.Name = "CsLabel40"
        Me.CsLabel40.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel40.Text = "Serial #"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.Panel3.Controls.Add(Me.btnTIS_AbortScan)
        Me.Panel3.Controls.Add(Me.btnTIS_StartScan)
        Me.Panel3.Controls.Add(Me.btnTIS_PostTrx)
        Me.Panel3.Controls.Add(Me.btnTIS_PalletFrom)
        Me.Panel3.Controls.Add(Me.txtTIS_WOZoneFrom)
        Me.Panel3.Controls.Add(Me.txtTIS_PalletNo)
        Me.Panel3.Controls.Add(Me.btnTIS_Location)
        Me.Panel3.Controls.Add(Me.txtTIS_Location)
        Me.Panel3.Location = New System.Drawing.Point(0, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(240, 64)
        '
        'btnTIS_AbortScan
        '
        Me.btnTIS_AbortScan.BackColor = System.Drawing.Color.Lime
        Me.btnTIS_AbortScan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTIS_AbortScan.HelpCaption = Nothing
        Me.btnTIS_AbortScan.HelpURL = Nothing
        Me.btnTIS_AbortScan.Location = New System.Drawing.Point(91, 42)
        Me.btnTIS_AbortScan.Name = "btnTIS_AbortScan"
        Me.btnTIS_AbortScan.Size = New System.Drawing.Size(62, 20)
        Me.btnTIS_AbortScan.TabIndex = 193
        Me.btnTIS_AbortScan.Text = "Abort"
        '
        'btnTIS_StartScan
        '
        Me.btnTIS_StartScan.BackColor = System.Drawing.Color.Lime
        Me.btnTIS_StartScan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTIS_StartScan.HelpCaption = Nothing
        Me.btnTIS_StartScan.HelpURL = Nothing
        Me.btnTIS_StartScan.Location = New System.Drawing.Point(6, 42)
        Me.btnTIS_StartScan.Name = "btnTIS_StartScan"
        Me.btnTIS_StartScan.Size = New System.Drawing.Size(62, 20)
        Me.btnTIS_StartScan.TabIndex = 192
        Me.btnTIS_StartScan.Text = "Start"
        '
        'btnTIS_PostTrx
        '
        Me.btnTIS_PostTrx.BackColor = System.Drawing.Color.Lime
        Me.btnTIS_PostTrx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTIS_PostTrx.HelpCaption = Nothing
        Me.btnTIS_PostTrx.HelpURL = Nothing
        Me.btnTIS_PostTrx.Location = New System.Drawing.Point(173, 42)
        Me.btnTIS_PostTrx.Name = "btnTIS_PostTrx"
        Me.btnTIS_PostTrx.Size = New System.Drawing.Size(62, 20)
        Me.btnTIS_PostTrx.TabIndex = 191
        Me.btnTIS_PostTrx.Text = "Post Trx"
        '
        'btnTIS_PalletFrom
        '
        Me.btnTIS_PalletFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTIS_PalletFrom.HelpCaption = Nothing
        Me.btnTIS_PalletFrom.HelpURL = Nothing
        Me.btnTIS_PalletFrom.Location = New System.Drawing.Point(4, 22)
        Me.btnTIS_PalletFrom.Name = "btnTIS_PalletFrom"
        Me.btnTIS_PalletFrom.Size = New System.Drawing.Size(54, 19)
        Me.btnTIS_PalletFrom.TabIndex = 188
        Me.btnTIS_PalletFrom.Text = "Pallet Fr"
        '
        'txtTIS_WOZoneFrom
        '
        Me.txtTIS_WOZoneFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTIS_WOZoneFrom.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
        Me.txtTIS_WOZoneFrom.EscCodeEnabled = False
        Me.txtTIS_WOZoneFrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTIS_WOZoneFrom.HelpCaption = Nothing
        Me.txtTIS_WOZoneFrom.HelpURL = Nothing
        Me.txtTIS_WOZoneFrom.Location = New System.Drawing.Point(150, 2)
        Me.txtTIS_WOZoneFrom.Name = "txtTIS_WOZoneFrom"
        Me.txtTIS_WOZoneFrom.ReadOnly = True
        Me.txtTIS_WOZoneFrom.Size = New System.Drawing.Size(83, 19)
        Me.txtTIS_WOZoneFrom.TabIndex = 173
        Me.txtTIS_WOZoneFrom.Tag_Validating = ""
        '
        'txtTIS_PalletNo
        '
        Me.txtTIS_PalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTIS_PalletNo.BackColor = System.Drawing.Color.White
        Me.txtTIS_PalletNo.EscCodeEnabled = False
        Me.txtTIS_PalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTIS_PalletNo.HelpCaption = Nothing
        Me.txtTIS_PalletNo.HelpURL = Nothing
        Me.txtTIS_PalletNo.Location = New System.Drawing.Point(59, 22)
        Me.txtTIS_PalletNo.Name = "txtTIS_PalletNo"
        Me.txtTIS_PalletNo.Size = New System.Drawing.Size(174, 19)
        Me.txtTIS_PalletNo.TabIndex = 2
        Me.txtTIS_PalletNo.Tag_Validating = ""
        '
        'btnTIS_Location
        '
        Me.btnTIS_Location.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTIS_Location.HelpCaption = Nothing
        Me.btnTIS_Location.HelpURL = Nothing
        Me.btnTIS_Location.Location = New System.Drawing.Point(4, 2)
        Me.btnTIS_Location.Name = "btnTIS_Location"
        Me.btnTIS_Location.Size = New System.Drawing.Size(54, 19)
        Me.btnTIS_Location.TabIndex = 117
        Me.btnTIS_Location.Text = "Loc Fr"
        '
        'txtTIS_Location
        '
        Me.txtTIS_Location.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTIS_Location.BackColor = System.Drawing.Color.White
        Me.txtTIS_Location.EscCodeEnabled = False
        Me.txtTIS_Location.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTIS_Location.HelpCaption = Nothing
        Me.txtTIS_Location.HelpURL = Nothing
        Me.txtTIS_Location.Location = New System.Drawing.Point(59, 2)
        Me.txtTIS_Location.Name = "txtTIS_Location"
        Me.txtTIS_Location.Size = New System.Drawing.Size(85, 19)
        Me.txtTIS_Location.TabIndex = 1
        Me.txtTIS_Location.Tag_Validating = ""
        '
        'btnTIS_ViewPallet
        '
        Me.btnTIS_ViewPallet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTIS_ViewPallet.HelpCaption = Nothing
        Me.btnTIS_ViewPallet.HelpURL = Nothing
        Me.btnTIS_ViewPallet.Location = New System.Drawing.Point(4, 3)
        Me.btnTIS_ViewPallet.Name = "btnTIS_ViewPallet"
        Me.btnTIS_ViewPallet.Size = New System.Drawing.Size(26, 20)
        Me.btnTIS_ViewPallet.TabIndex = 67
        Me.btnTIS_ViewPallet.Text = "P#"
        '
        'cboTIS_PackPalletNo
        '
        Me.cboTIS_PackPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTIS_PackPalletNo.DisplayMember = "12"
        Me.cboTIS_PackPalletNo.EscCodeEnabled = False
        Me.cboTIS_PackPalletNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cboTIS_PackPalletNo.HelpCaption = Nothing
        Me.cboTIS_PackPalletNo.HelpURL = Nothing
        Me.cboTIS_PackPalletNo.Location = New System.Drawing.Point(60, 3)
        Me.cboTIS_PackPalletNo.Name = "cboTIS_PackPalletNo"
        Me.cboTIS_PackPalletNo.Size = New System.Drawing.Size(170, 20)
        Me.cboTIS_PackPalletNo.TabIndex = 65
        Me.cboTIS_PackPalletNo.Tag_Validating = ""
        '
        'btnTIS_NewPallet
        '
        Me.btnTIS_NewPallet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnTIS_NewPallet.HelpCaption = Nothing
        Me.btnTIS_NewPallet.HelpURL = Nothing
        Me.btnTIS_NewPallet.Location = New System.Drawing.Point(40, 3)
        Me.btnTIS_NewPallet.Name = "btnTIS_NewPallet"
        Me.btnTIS_NewPallet.Size = New System.Drawing.Size(18, 20)
        Me.btnTIS_NewPallet.TabIndex = 66
        Me.btnTIS_NewPallet.Text = "N"
        '
        'CsButton8
        '
        Me.CsButton8.BackColor = System.Drawing.Color.Gold
        Me.CsButton8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton8.HelpCaption = Nothing
        Me.CsButton8.HelpURL = Nothing
        Me.CsButton8.Location = New System.Drawing.Point(66, 222)
        Me.CsButton8.Name = "CsButton8"
        Me.CsButton8.Size = New System.Drawing.Size(15, 20)
        Me.CsButton8.TabIndex = 158
        Me.CsButton8.Text = "A"
        '
        'CsButton9
        '
        Me.CsButton9.BackColor = System.Drawing.Color.Gold
        Me.CsButton9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton9.HelpCaption = Nothing
        Me.CsButton9.HelpURL = Nothing
        Me.CsButton9.Location = New System.Drawing.Point(46, 222)
        Me.CsButton9.Name = "CsButton9"
        Me.CsButton9.Size = New System.Drawing.Size(15, 20)
        Me.CsButton9.TabIndex = 157
        Me.CsButton9.Text = "D"
        '
        'CsButton10
        '
        Me.CsButton10.BackColor = System.Drawing.Color.Gold
        Me.CsButton10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton10.HelpCaption = Nothing
        Me.CsButton10.HelpURL = Nothing
        Me.CsButton10.Location = New System.Drawing.Point(26, 222)
        Me.CsButton10.Name = "CsButton10"
        Me.CsButton10.Size = New System.Drawing.Size(15, 20)
        Me.CsButton10.TabIndex = 156
        Me.CsButton10.Text = "H"
        '
        'CsButton11
        '
        Me.CsButton11.BackColor = System.Drawing.Color.Gold
        Me.CsButton11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton11.HelpCaption = Nothing
        Me.CsButton11.HelpURL = Nothing
        Me.CsButton11.Location = New System.Drawing.Point(6, 222)
        Me.CsButton11.Name = "CsButton11"
        Me.CsButton11.Size = New System.Drawing.Size(15, 20)
        Me.CsButton11.TabIndex = 155
        Me.CsButton11.Text = "<"
        '
        'CsButton12
        '
        Me.CsButton12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CsButton12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton12.HelpCaption = Nothing
        Me.CsButton12.HelpURL = Nothing
        Me.CsButton12.Location = New System.Drawing.Point(115, 222)
        Me.CsButton12.Name = "CsButton12"
        Me.CsButton12.Size = New System.Drawing.Size(44, 20)
        Me.CsButton12.TabIndex = 154
        Me.CsButton12.Text = "Clear"
        '
        'tabTrxPPQCtn
        '
        Me.tabTrxPPQCtn.Controls.Add(Me.Panel5)
        Me.tabTrxPPQCtn.Controls.Add(Me.Panel4)
        Me.tabTrxPPQCtn.Controls.Add(Me.CsButton2)
        Me.tabTrxPPQCtn.Controls.Add(Me.CsButton3)
        Me.tabTrxPPQCtn.Controls.Add(Me.CsButton5)
        Me.tabTrxPPQCtn.Controls.Add(Me.CsButton6)
        Me.tabTrxPPQCtn.Controls.Add(Me.CsButton7)
        Me.tabTrxPPQCtn.Controls.Add(Me.CsButton14)
        Me.tabTrxPPQCtn.Controls.Add(Me.UpperCaseTextBox2)
        Me.tabTrxPPQCtn.Controls.Add(Me.CsButton16)
        Me.tabTrxPPQCtn.Controls.Add(Me.UpperCaseTextBox4)
        Me.tabTrxPPQCtn.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxPPQCtn.Name = "tabTrxPPQCtn"
        Me.tabTrxPPQCtn.Size = New System.Drawing.Size(240, 245)
        Me.tabTrxPPQCtn.Text = "Trx (PPQCtn)"
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.Panel5.Controls.Add(Me.CsButton1)
        Me.Panel5.Controls.Add(Me.CsButton4)
        Me.Panel5.Controls.Add(Me.CsButton13)
        Me.Panel5.Controls.Add(Me.CsButton15)
        Me.Panel5.Controls.Add(Me.UpperCaseTextBox3)
        Me.Panel5.Controls.Add(Me.UpperCaseTextBox5)
        Me.Panel5.Controls.Add(Me.CsButton17)
        Me.Panel5.Controls.Add(Me.UpperCaseTextBox6)
        Me.Panel5.Location = New System.Drawing.Point(0, 25)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(240, 64)
        '
        'CsButton1
        '
        Me.CsButton1.BackColor = System.Drawing.Color.Lime
        Me.CsButton1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton1.HelpCaption = Nothing
        Me.CsButton1.HelpURL = Nothing
        Me.CsButton1.Location = New System.Drawing.Point(91, 42)
        Me.CsButton1.Name = "CsButton1"
        Me.CsButton1.Size = New System.Drawing.Size(62, 20)
        Me.CsButton1.TabIndex = 193
        Me.CsButton1.Text = "Abort"
        '
        'CsButton4
        '
        Me.CsButton4.BackColor = System.Drawing.Color.Lime
        Me.CsButton4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton4.HelpCaption = Nothing
        Me.CsButton4.HelpURL = Nothing
        Me.CsButton4.Location = New System.Drawing.Point(6, 42)
        Me.CsButton4.Name = "CsButton4"
        Me.CsButton4.Size = New System.Drawing.Size(62, 20)
        Me.CsButton4.TabIndex = 192
        Me.CsButton4.Text = "Start"
        '
        'CsButton13
        '
        Me.CsButton13.BackColor = System.Drawing.Color.Lime
        Me.CsButton13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton13.HelpCaption = Nothing
        Me.CsButton13.HelpURL = Nothing
        Me.CsButton13.Location = New System.Drawing.Point(173, 42)
        Me.CsButton13.Name = "CsButton13"
        Me.CsButton13.Size = New System.Drawing.Size(62, 20)
        Me.CsButton13.TabIndex = 191
        Me.CsButton13.Text = "Post Trx"
        '
        'CsButton15
        '
        Me.CsButton15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton15.HelpCaption = Nothing
        Me.CsButton15.HelpURL = Nothing
        Me.CsButton15.Location = New System.Drawing.Point(4, 22)
        Me.CsButton15.Name = "CsButton15"
        Me.CsButton15.Size = New System.Drawing.Size(54, 19)
        Me.CsButton15.TabIndex = 188
        Me.CsButton15.Text = "Pallet Fr"
        '
        'UpperCaseTextBox3
        '
        Me.UpperCaseTextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox3.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
        Me.UpperCaseTextBox3.EscCodeEnabled = False
        Me.UpperCaseTextBox3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.UpperCaseTextBox3.HelpCaption = Nothing
        Me.UpperCaseTextBox3.HelpURL = Nothing
        Me.UpperCaseTextBox3.Location = New System.Drawing.Point(150, 2)
        Me.UpperCaseTextBox3.Name = "UpperCaseTextBox3"
        Me.UpperCaseTextBox3.ReadOnly = True
        Me.UpperCaseTextBox3.Size = New System.Drawing.Size(83, 19)
        Me.UpperCaseTextBox3.TabIndex = 173
        Me.UpperCaseTextBox3.Tag_Validating = ""
        '
        'UpperCaseTextBox5
        '
        Me.UpperCaseTextBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpperCaseTextBox5.BackColor = System.Drawing.Color.White
        Me.UpperCaseTextBox5.EscCodeEnabled = False
        Me.UpperCaseTextBox5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.UpperCaseTextBox5.HelpCaption = Nothing
        Me.UpperCaseTextBox5.HelpURL = Nothing
        Me.UpperCaseTextBox5.Location = New System.Drawing.Point(59, 22)
        Me.UpperCaseTextBox5.Name = "UpperCaseTextBox5"
        Me.UpperCaseTextBox5.Size = New System.Drawing.Size(174, 19)
        Me.UpperCaseTextBox5.TabIndex = 2
        Me.UpperCaseTextBox5.Tag_Validating = ""
        '
        'CsButton17
        '
        Me.CsButton17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton17.HelpCaption = Nothing
        Me.CsButton17.HelpURL = Nothing
    End Sub

#End Region

End Class
