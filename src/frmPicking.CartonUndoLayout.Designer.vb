Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary.CS_ClsConstants
Imports System
Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary

Partial Public Class frmPicking
    Inherits CSForm

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
        ' 
        'CsButton17
        ' 
        Me.CsButton17.Location = New System.Drawing.Point(4, 2)
        Me.CsButton17.Name = "CsButton17"
        Me.CsButton17.Size = New System.Drawing.Size(54, 19)
        Me.CsButton17.TabIndex = 117
        Me.CsButton17.Text = "Loc Fr"
        ' 
        'UpperCaseTextBox6
        ' 
        Me.UpperCaseTextBox6.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.UpperCaseTextBox6.BackColor = System.Drawing.Color.White
        Me.UpperCaseTextBox6.EscCodeEnabled = False
        Me.UpperCaseTextBox6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.UpperCaseTextBox6.HelpCaption = Nothing
        Me.UpperCaseTextBox6.HelpURL = Nothing
        Me.UpperCaseTextBox6.Location = New System.Drawing.Point(59, 2)
        Me.UpperCaseTextBox6.Name = "UpperCaseTextBox6"
        Me.UpperCaseTextBox6.Size = New System.Drawing.Size(85, 19)
        Me.UpperCaseTextBox6.TabIndex = 1
        Me.UpperCaseTextBox6.Tag_Validating = ""
        ' 
        'Panel4
        ' 
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(255)))), (CInt((CByte(192)))), (CInt((CByte(192)))))
        Me.Panel4.Controls.Add(Me.NumericTextBox1)
        Me.Panel4.Controls.Add(Me.CsLabel61)
        Me.Panel4.Controls.Add(Me.CsComboBox1)
        Me.Panel4.Controls.Add(Me.lvwTPC_ListView)
        Me.Panel4.Controls.Add(Me.UpperCaseTextBox1)
        Me.Panel4.Controls.Add(Me.CsLabel62)
        Me.Panel4.Location = New System.Drawing.Point(0, 89)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(240, 130)
        ' 
        'NumericTextBox1
        ' 
        Me.NumericTextBox1.AllowNegative = False
        Me.NumericTextBox1.AllowSpace = False
        Me.NumericTextBox1.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(255)))), (CInt((CByte(255)))), (CInt((CByte(128)))))
        Me.NumericTextBox1.ClearIfInvalid = True
        Me.NumericTextBox1.EscCodeEnabled = False
        Me.NumericTextBox1.HelpCaption = Nothing
        Me.NumericTextBox1.HelpURL = Nothing
        Me.NumericTextBox1.Location = New System.Drawing.Point(186, 105)
        Me.NumericTextBox1.Name = "NumericTextBox1"
        Me.NumericTextBox1.ReadOnly = True
        Me.NumericTextBox1.ShowInvalidNumbersInRed = True
        Me.NumericTextBox1.ShowInvalidNumericErrorMessage = True
        Me.NumericTextBox1.ShowNegativeNumbersInRead = True
        Me.NumericTextBox1.Size = New System.Drawing.Size(47, 21)
        Me.NumericTextBox1.TabIndex = 189
        Me.NumericTextBox1.Tag_Validating = ""
        ' 
        'CsLabel61
        ' 
        Me.CsLabel61.HelpCaption = Nothing
        Me.CsLabel61.HelpURL = Nothing
        Me.CsLabel61.Location = New System.Drawing.Point(115, 105)
        Me.CsLabel61.Name = "CsLabel61"
        Me.CsLabel61.Size = New System.Drawing.Size(42, 14)
        Me.CsLabel61.Text = "Total"
        ' 
        'CsComboBox1
        ' 
        Me.CsComboBox1.BackColor = System.Drawing.Color.Red
        Me.CsComboBox1.EscCodeEnabled = False
        Me.CsComboBox1.ForeColor = System.Drawing.Color.White
        Me.CsComboBox1.HelpCaption = Nothing
        Me.CsComboBox1.HelpURL = Nothing
        Me.CsComboBox1.Items.Add("Add SKU")
        Me.CsComboBox1.Items.Add("Remove SKU")
        Me.CsComboBox1.Location = New System.Drawing.Point(3, 105)
        Me.CsComboBox1.Name = "CsComboBox1"
        Me.CsComboBox1.Size = New System.Drawing.Size(100, 22)
        Me.CsComboBox1.TabIndex = 186
        Me.CsComboBox1.Tag_Validating = ""
        ' 
        'lvwTPC_ListView
        ' 
        Me.lvwTPC_ListView.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwTPC_ListView.Location = New System.Drawing.Point(3, 24)
        Me.lvwTPC_ListView.Name = "lvwTPC_ListView"
        Me.lvwTPC_ListView.Size = New System.Drawing.Size(230, 79)
        Me.lvwTPC_ListView.TabIndex = 185
        Me.lvwTPC_ListView.View = System.Windows.Forms.View.Details
        ' 
        'UpperCaseTextBox1
        ' 
        Me.UpperCaseTextBox1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.UpperCaseTextBox1.EscCodeEnabled = False
        Me.UpperCaseTextBox1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.UpperCaseTextBox1.HelpCaption = Nothing
        Me.UpperCaseTextBox1.HelpURL = Nothing
        Me.UpperCaseTextBox1.Location = New System.Drawing.Point(59, 3)
        Me.UpperCaseTextBox1.Name = "UpperCaseTextBox1"
        Me.UpperCaseTextBox1.Size = New System.Drawing.Size(173, 19)
        Me.UpperCaseTextBox1.TabIndex = 182
        Me.UpperCaseTextBox1.Tag_Validating = ""
        ' 
        'CsLabel62
        ' 
        Me.CsLabel62.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel62.HelpCaption = Nothing
        Me.CsLabel62.HelpURL = Nothing
        Me.CsLabel62.Location = New System.Drawing.Point(6, 3)
        Me.CsLabel62.Name = "CsLabel62"
        Me.CsLabel62.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel62.Text = "CTN #"
        ' 
        'CsButton2
        ' 
        Me.CsButton2.BackColor = System.Drawing.Color.Gold
        Me.CsButton2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton2.HelpCaption = Nothing
        Me.CsButton2.HelpURL = Nothing
        Me.CsButton2.Location = New System.Drawing.Point(66, 222)
        Me.CsButton2.Name = "CsButton2"
        Me.CsButton2.Size = New System.Drawing.Size(15, 20)
        Me.CsButton2.TabIndex = 205
        Me.CsButton2.Text = "A"
        ' 
        'CsButton3
        ' 
        Me.CsButton3.BackColor = System.Drawing.Color.Gold
        Me.CsButton3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton3.HelpCaption = Nothing
        Me.CsButton3.HelpURL = Nothing
        Me.CsButton3.Location = New System.Drawing.Point(46, 222)
        Me.CsButton3.Name = "CsButton3"
        Me.CsButton3.Size = New System.Drawing.Size(15, 20)
        Me.CsButton3.TabIndex = 204
        Me.CsButton3.Text = "D"
        ' 
        'CsButton5
        ' 
        Me.CsButton5.BackColor = System.Drawing.Color.Gold
        Me.CsButton5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton5.HelpCaption = Nothing
        Me.CsButton5.HelpURL = Nothing
        Me.CsButton5.Location = New System.Drawing.Point(26, 222)
        Me.CsButton5.Name = "CsButton5"
        Me.CsButton5.Size = New System.Drawing.Size(15, 20)
        Me.CsButton5.TabIndex = 203
        Me.CsButton5.Text = "H"
        ' 
        'CsButton6
        ' 
        Me.CsButton6.BackColor = System.Drawing.Color.Gold
        Me.CsButton6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton6.HelpCaption = Nothing
        Me.CsButton6.HelpURL = Nothing
        Me.CsButton6.Location = New System.Drawing.Point(6, 222)
        Me.CsButton6.Name = "CsButton6"
        Me.CsButton6.Size = New System.Drawing.Size(15, 20)
        Me.CsButton6.TabIndex = 202
        Me.CsButton6.Text = "<"
        ' 
        'CsButton7
        ' 
        Me.CsButton7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton7.HelpCaption = Nothing
        Me.CsButton7.HelpURL = Nothing
        Me.CsButton7.Location = New System.Drawing.Point(4, 3)
        Me.CsButton7.Name = "CsButton7"
        Me.CsButton7.Size = New System.Drawing.Size(26, 20)
        Me.CsButton7.TabIndex = 199
        Me.CsButton7.Text = "P#"
        ' 
        'CsButton14
        ' 
        Me.CsButton14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton14.HelpCaption = Nothing
        Me.CsButton14.HelpURL = Nothing
        Me.CsButton14.Location = New System.Drawing.Point(40, 3)
        Me.CsButton14.Name = "CsButton14"
        Me.CsButton14.Size = New System.Drawing.Size(18, 20)
        Me.CsButton14.TabIndex = 198
        Me.CsButton14.Text = "N"
        ' 
        'UpperCaseTextBox2
        ' 
        Me.UpperCaseTextBox2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.UpperCaseTextBox2.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(255)))), (CInt((CByte(255)))), (CInt((CByte(128)))))
        Me.UpperCaseTextBox2.EscCodeEnabled = False
        Me.UpperCaseTextBox2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.UpperCaseTextBox2.HelpCaption = Nothing
        Me.UpperCaseTextBox2.HelpURL = Nothing
        Me.UpperCaseTextBox2.Location = New System.Drawing.Point(150, 2)
        Me.UpperCaseTextBox2.Name = "UpperCaseTextBox2"
        Me.UpperCaseTextBox2.ReadOnly = True
        Me.UpperCaseTextBox2.Size = New System.Drawing.Size(83, 19)
        Me.UpperCaseTextBox2.TabIndex = 206
        Me.UpperCaseTextBox2.Tag_Validating = ""
        ' 
        'CsButton16
        ' 
        Me.CsButton16.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.CsButton16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton16.HelpCaption = Nothing
        Me.CsButton16.HelpURL = Nothing
        Me.CsButton16.Location = New System.Drawing.Point(115, 222)
        Me.CsButton16.Name = "CsButton16"
        Me.CsButton16.Size = New System.Drawing.Size(44, 20)
        Me.CsButton16.TabIndex = 201
        Me.CsButton16.Text = "Clear"
        ' 
        'UpperCaseTextBox4
        ' 
        Me.UpperCaseTextBox4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.UpperCaseTextBox4.BackColor = System.Drawing.Color.White
        Me.UpperCaseTextBox4.EscCodeEnabled = False
        Me.UpperCaseTextBox4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.UpperCaseTextBox4.HelpCaption = Nothing
        Me.UpperCaseTextBox4.HelpURL = Nothing
        Me.UpperCaseTextBox4.Location = New System.Drawing.Point(59, 2)
        Me.UpperCaseTextBox4.Name = "UpperCaseTextBox4"
        Me.UpperCaseTextBox4.Size = New System.Drawing.Size(85, 19)
        Me.UpperCaseTextBox4.TabIndex = 195
        Me.UpperCaseTextBox4.Tag_Validating = ""
        ' 
        'tabTrxHB
        ' 
        Me.tabTrxHB.Controls.Add(Me.btnTHB_Attr)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_Details)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_Header)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_Back)
        Me.tabTrxHB.Controls.Add(Me.chkTHB_BondedStatus)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_Pick)
        Me.tabTrxHB.Controls.Add(Me.Panel_THB)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_ViewPallet)
        Me.tabTrxHB.Controls.Add(Me.cboTHB_PackPalletNo)
        Me.tabTrxHB.Controls.Add(Me.btnTHB_NewPallet)
        Me.tabTrxHB.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxHB.Name = "tabTrxHB"
        Me.tabTrxHB.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxHB.Text = "Trx (HB)"
        ' 
        'btnTHB_Attr
        ' 
        Me.btnTHB_Attr.BackColor = System.Drawing.Color.Gold
        Me.btnTHB_Attr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTHB_Attr.HelpCaption = Nothing
        Me.btnTHB_Attr.HelpURL = Nothing
        Me.btnTHB_Attr.Location = New System.Drawing.Point(66, 222)
        Me.btnTHB_Attr.Name = "btnTHB_Attr"
        Me.btnTHB_Attr.Size = New System.Drawing.Size(15, 20)
        Me.btnTHB_Attr.TabIndex = 151
        Me.btnTHB_Attr.Text = "A"
        ' 
        'btnTHB_Details
        ' 
        Me.btnTHB_Details.BackColor = System.Drawing.Color.Gold
        Me.btnTHB_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTHB_Details.HelpCaption = Nothing
        Me.btnTHB_Details.HelpURL = Nothing
        Me.btnTHB_Details.Location = New System.Drawing.Point(46, 222)
        Me.btnTHB_Details.Name = "btnTHB_Details"
        Me.btnTHB_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnTHB_Details.TabIndex = 150
        Me.btnTHB_Details.Text = "D"
        ' 
        'btnTHB_Header
        ' 
        Me.btnTHB_Header.BackColor = System.Drawing.Color.Gold
        Me.btnTHB_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTHB_Header.HelpCaption = Nothing
        Me.btnTHB_Header.HelpURL = Nothing
        Me.btnTHB_Header.Location = New System.Drawing.Point(26, 222)
        Me.btnTHB_Header.Name = "btnTHB_Header"
        Me.btnTHB_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnTHB_Header.TabIndex = 149
        Me.btnTHB_Header.Text = "H"
        ' 
        'btnTHB_Back
        ' 
        Me.btnTHB_Back.BackColor = System.Drawing.Color.Gold
        Me.btnTHB_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTHB_Back.HelpCaption = Nothing
        Me.btnTHB_Back.HelpURL = Nothing
        Me.btnTHB_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnTHB_Back.Name = "btnTHB_Back"
        Me.btnTHB_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnTHB_Back.TabIndex = 148
        Me.btnTHB_Back.Text = "<"
        ' 
        'chkTHB_BondedStatus
        ' 
        Me.chkTHB_BondedStatus.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.chkTHB_BondedStatus.Location = New System.Drawing.Point(91, 222)
        Me.chkTHB_BondedStatus.Name = "chkTHB_BondedStatus"
        Me.chkTHB_BondedStatus.Size = New System.Drawing.Size(74, 20)
        Me.chkTHB_BondedStatus.TabIndex = 114
        Me.chkTHB_BondedStatus.Text = "Bonded"
        Me.chkTHB_BondedStatus.Visible = False
        ' 
        'btnTHB_Pick
        ' 
        Me.btnTHB_Pick.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnTHB_Pick.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTHB_Pick.HelpCaption = Nothing
        Me.btnTHB_Pick.HelpURL = Nothing
        Me.btnTHB_Pick.Location = New System.Drawing.Point(181, 222)
        Me.btnTHB_Pick.Name = "btnTHB_Pick"
        Me.btnTHB_Pick.Size = New System.Drawing.Size(44, 20)
        Me.btnTHB_Pick.TabIndex = 112
        Me.btnTHB_Pick.Text = "Pick"
        ' 
        'Panel_THB
        ' 
        Me.Panel_THB.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Panel_THB.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(192)))), (CInt((CByte(255)))), (CInt((CByte(192)))))
        Me.Panel_THB.Controls.Add(Me.CsLabel15)
        Me.Panel_THB.Controls.Add(Me.CsLabel14)
        Me.Panel_THB.Controls.Add(Me.CsLabel13)
        Me.Panel_THB.Controls.Add(Me.txtTHB_SOUOM)
        Me.Panel_THB.Controls.Add(Me.txtTHB_SOGrade)
        Me.Panel_THB.Controls.Add(Me.CsLabel12)
        Me.Panel_THB.Controls.Add(Me.CsLabel11)
        Me.Panel_THB.Controls.Add(Me.txtTHB_SOQtyOpen)
        Me.Panel_THB.Controls.Add(Me.CsLabel34)
        Me.Panel_THB.Controls.Add(Me.txtTHB_CartonNo)
        Me.Panel_THB.Controls.Add(Me.txtTHB_Grade)
        Me.Panel_THB.Controls.Add(Me.txtTHB_UOM)
        Me.Panel_THB.Controls.Add(Me.txtTHB_Qty)
        Me.Panel_THB.Controls.Add(Me.txtTHB_ItemNo)
        Me.Panel_THB.Controls.Add(Me.Label19)
        Me.Panel_THB.Location = New System.Drawing.Point(3, 32)
        Me.Panel_THB.Name = "Panel_THB"
        Me.Panel_THB.Size = New System.Drawing.Size(226, 180)
        ' 
        'CsLabel15
        ' 
        Me.CsLabel15.HelpCaption = Nothing
        Me.CsLabel15.HelpURL = Nothing
        Me.CsLabel15.Location = New System.Drawing.Point(5, 131)
        Me.CsLabel15.Name = "CsLabel15"
        Me.CsLabel15.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel15.Text = "UOM"
        ' 
        'CsLabel14
        ' 
        Me.CsLabel14.HelpCaption = Nothing
        Me.CsLabel14.HelpURL = Nothing
        Me.CsLabel14.Location = New System.Drawing.Point(5, 105)
        Me.CsLabel14.Name = "CsLabel14"
        Me.CsLabel14.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel14.Text = "Grade"
        ' 
        'CsLabel13
        ' 
        Me.CsLabel13.HelpCaption = Nothing
        Me.CsLabel13.HelpURL = Nothing
        Me.CsLabel13.Location = New System.Drawing.Point(3, 30)
        Me.CsLabel13.Name = "CsLabel13"
        Me.CsLabel13.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel13.Text = "Item"
        ' 
        'txtTHB_SOUOM
        ' 
        Me.txtTHB_SOUOM.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTHB_SOUOM.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(255)))), (CInt((CByte(255)))), (CInt((CByte(128)))))
        Me.txtTHB_SOUOM.EscCodeEnabled = False
        Me.txtTHB_SOUOM.HelpCaption = Nothing
        Me.txtTHB_SOUOM.HelpURL = Nothing
        Me.txtTHB_SOUOM.Location = New System.Drawing.Point(61, 131)
        Me.txtTHB_SOUOM.Name = "txtTHB_SOUOM"
        Me.txtTHB_SOUOM.ReadOnly = True
        Me.txtTHB_SOUOM.Size = New System.Drawing.Size(63, 21)
        Me.txtTHB_SOUOM.TabIndex = 80
        Me.txtTHB_SOUOM.Tag_Validating = ""
        ' 
        'txtTHB_SOGrade
        ' 
        Me.txtTHB_SOGrade.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTHB_SOGrade.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(255)))), (CInt((CByte(255)))), (CInt((CByte(128)))))
        Me.txtTHB_SOGrade.EscCodeEnabled = False
        Me.txtTHB_SOGrade.HelpCaption = Nothing
        Me.txtTHB_SOGrade.HelpURL = Nothing
        Me.txtTHB_SOGrade.Location = New System.Drawing.Point(61, 106)
        Me.txtTHB_SOGrade.Name = "txtTHB_SOGrade"
        Me.txtTHB_SOGrade.ReadOnly = True
        Me.txtTHB_SOGrade.Size = New System.Drawing.Size(63, 21)
        Me.txtTHB_SOGrade.TabIndex = 79
        Me.txtTHB_SOGrade.Tag_Validating = ""
        ' 
        'CsLabel12
        ' 
        Me.CsLabel12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
        Me.CsLabel12.HelpCaption = Nothing
        Me.CsLabel12.HelpURL = Nothing
        Me.CsLabel12.Location = New System.Drawing.Point(142, 57)
        Me.CsLabel12.Name = "CsLabel12"
        Me.CsLabel12.Size = New System.Drawing.Size(60, 19)
        Me.CsLabel12.Text = "Carton"
        ' 
        'CsLabel11
        ' 
        Me.CsLabel11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
        Me.CsLabel11.HelpCaption = Nothing
        Me.CsLabel11.HelpURL = Nothing
        Me.CsLabel11.Location = New System.Drawing.Point(61, 57)
        Me.CsLabel11.Name = "CsLabel11"
        Me.CsLabel11.Size = New System.Drawing.Size(60, 19)
        Me.CsLabel11.Text = "SO"
        ' 
        'txtTHB_SOQtyOpen
        ' 
        Me.txtTHB_SOQtyOpen.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTHB_SOQtyOpen.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(255)))), (CInt((CByte(255)))), (CInt((CByte(128)))))
        Me.txtTHB_SOQtyOpen.EscCodeEnabled = False
        Me.txtTHB_SOQtyOpen.HelpCaption = Nothing
        Me.txtTHB_SOQtyOpen.HelpURL = Nothing
        Me.txtTHB_SOQtyOpen.Location = New System.Drawing.Point(61, 79)
        Me.txtTHB_SOQtyOpen.Name = "txtTHB_SOQtyOpen"
        Me.txtTHB_SOQtyOpen.ReadOnly = True
        Me.txtTHB_SOQtyOpen.Size = New System.Drawing.Size(63, 21)
        Me.txtTHB_SOQtyOpen.TabIndex = 71
        Me.txtTHB_SOQtyOpen.Tag_Validating = ""
        ' 
        'CsLabel34
        ' 
        Me.CsLabel34.HelpCaption = Nothing
        Me.CsLabel34.HelpURL = Nothing
        Me.CsLabel34.Location = New System.Drawing.Point(3, 3)
        Me.CsLabel34.Name = "CsLabel34"
        Me.CsLabel34.Size = New System.Drawing.Size(46, 19)
        Me.CsLabel34.Text = "Carton"
        ' 
        'txtTHB_CartonNo
        ' 
        Me.txtTHB_CartonNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTHB_CartonNo.EscCodeEnabled = False
        Me.txtTHB_CartonNo.HelpCaption = Nothing
        Me.txtTHB_CartonNo.HelpURL = Nothing
        Me.txtTHB_CartonNo.Location = New System.Drawing.Point(59, 3)
        Me.txtTHB_CartonNo.Name = "txtTHB_CartonNo"
        Me.txtTHB_CartonNo.Size = New System.Drawing.Size(157, 21)
        Me.txtTHB_CartonNo.TabIndex = 68
        Me.txtTHB_CartonNo.Tag_Validating = ""
        ' 
        'txtTHB_Grade
        ' 
        Me.txtTHB_Grade.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTHB_Grade.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(192)))), (CInt((CByte(224)))), (CInt((CByte(255)))))
        Me.txtTHB_Grade.EscCodeEnabled = False
        Me.txtTHB_Grade.HelpCaption = Nothing
        Me.txtTHB_Grade.HelpURL = Nothing
        Me.txtTHB_Grade.Location = New System.Drawing.Point(142, 105)
        Me.txtTHB_Grade.Name = "txtTHB_Grade"
        Me.txtTHB_Grade.ReadOnly = True
        Me.txtTHB_Grade.Size = New System.Drawing.Size(63, 21)
        Me.txtTHB_Grade.TabIndex = 3
        Me.txtTHB_Grade.Tag_Validating = ""
        ' 
        'txtTHB_UOM
        ' 
        Me.txtTHB_UOM.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTHB_UOM.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(192)))), (CInt((CByte(224)))), (CInt((CByte(255)))))
        Me.txtTHB_UOM.EscCodeEnabled = False
        Me.txtTHB_UOM.HelpCaption = Nothing
        Me.txtTHB_UOM.HelpURL = Nothing
        Me.txtTHB_UOM.Location = New System.Drawing.Point(142, 130)
        Me.txtTHB_UOM.Name = "txtTHB_UOM"
        Me.txtTHB_UOM.ReadOnly = True
        Me.txtTHB_UOM.Size = New System.Drawing.Size(63, 21)
        Me.txtTHB_UOM.TabIndex = 1
        Me.txtTHB_UOM.Tag_Validating = ""
        ' 
        'txtTHB_Qty
        ' 
        Me.txtTHB_Qty.AllowNegative = False
        Me.txtTHB_Qty.AllowSpace = False
        Me.txtTHB_Qty.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTHB_Qty.BackColor = System.Drawing.Color.White
        Me.txtTHB_Qty.ClearIfInvalid = True
        Me.txtTHB_Qty.EscCodeEnabled = False
        Me.txtTHB_Qty.HelpCaption = Nothing
        Me.txtTHB_Qty.HelpURL = Nothing
        Me.txtTHB_Qty.Location = New System.Drawing.Point(142, 79)
        Me.txtTHB_Qty.Name = "txtTHB_Qty"
        Me.txtTHB_Qty.ShowInvalidNumbersInRed = True
        Me.txtTHB_Qty.ShowInvalidNumericErrorMessage = True
        Me.txtTHB_Qty.ShowNegativeNumbersInRead = True
        Me.txtTHB_Qty.Size = New System.Drawing.Size(63, 21)
        Me.txtTHB_Qty.TabIndex = 2
        Me.txtTHB_Qty.Tag_Validating = ""
        ' 
        'txtTHB_ItemNo
        ' 
        Me.txtTHB_ItemNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTHB_ItemNo.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(192)))), (CInt((CByte(224)))), (CInt((CByte(255)))))
        Me.txtTHB_ItemNo.EscCodeEnabled = False
        Me.txtTHB_ItemNo.HelpCaption = Nothing
        Me.txtTHB_ItemNo.HelpURL = Nothing
        Me.txtTHB_ItemNo.Location = New System.Drawing.Point(59, 28)
        Me.txtTHB_ItemNo.Name = "txtTHB_ItemNo"
        Me.txtTHB_ItemNo.ReadOnly = True
        Me.txtTHB_ItemNo.Size = New System.Drawing.Size(157, 21)
        Me.txtTHB_ItemNo.TabIndex = 0
        Me.txtTHB_ItemNo.Tag_Validating = ""
        ' 
        'Label19
        ' 
        Me.Label19.HelpCaption = Nothing
        Me.Label19.HelpURL = Nothing
        Me.Label19.Location = New System.Drawing.Point(5, 79)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 19)
        Me.Label19.Text = "Qty"
        ' 
        'btnTHB_ViewPallet
        ' 
        Me.btnTHB_ViewPallet.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnTHB_ViewPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTHB_ViewPallet.HelpCaption = Nothing
        Me.btnTHB_ViewPallet.HelpURL = Nothing
        Me.btnTHB_ViewPallet.Location = New System.Drawing.Point(0, 4)
        Me.btnTHB_ViewPallet.Name = "btnTHB_ViewPallet"
        Me.btnTHB_ViewPallet.Size = New System.Drawing.Size(26, 20)
        Me.btnTHB_ViewPallet.TabIndex = 58
        Me.btnTHB_ViewPallet.Text = "P#"
        ' 
        'cboTHB_PackPalletNo
        ' 
        Me.cboTHB_PackPalletNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.cboTHB_PackPalletNo.DisplayMember = "12"
        Me.cboTHB_PackPalletNo.EscCodeEnabled = False
        Me.cboTHB_PackPalletNo.HelpCaption = Nothing
        Me.cboTHB_PackPalletNo.HelpURL = Nothing
        Me.cboTHB_PackPalletNo.Location = New System.Drawing.Point(62, 4)
        Me.cboTHB_PackPalletNo.Name = "cboTHB_PackPalletNo"
        Me.cboTHB_PackPalletNo.Size = New System.Drawing.Size(157, 22)
        Me.cboTHB_PackPalletNo.TabIndex = 56
        Me.cboTHB_PackPalletNo.Tag_Validating = ""
        ' 
        'btnTHB_NewPallet
        ' 
        Me.btnTHB_NewPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTHB_NewPallet.HelpCaption = Nothing
        Me.btnTHB_NewPallet.HelpURL = Nothing
        Me.btnTHB_NewPallet.Location = New System.Drawing.Point(38, 4)
        Me.btnTHB_NewPallet.Name = "btnTHB_NewPallet"
        Me.btnTHB_NewPallet.Size = New System.Drawing.Size(18, 20)
        Me.btnTHB_NewPallet.TabIndex = 57
        Me.btnTHB_NewPallet.Text = "N"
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
        Me.tabUndo.Text = "Undo"
        ' 
        'btnU_UnPick
        ' 
        Me.btnU_UnPick.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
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
        Me.pnlU_Input.BackColor = System.Drawing.Color.FromArgb((CInt((CByte(255)))), (CInt((CByte(192)))), (CInt((CByte(192)))))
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
    End Sub

#End Region

End Class
