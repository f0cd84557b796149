Imports WMS_RF3_ClassLibrary
Imports NETWorkPrintingHelper

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me.txtA2_PPQQty.AllowSpace = False
        Me.txtA2_PPQQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_PPQQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_PPQQty.ClearIfInvalid = True
        Me.txtA2_PPQQty.EscCodeEnabled = False
        Me.txtA2_PPQQty.HelpCaption = Nothing
        Me.txtA2_PPQQty.HelpURL = Nothing
        Me.txtA2_PPQQty.Location = New System.Drawing.Point(68, 141)
        Me.txtA2_PPQQty.Name = "txtA2_PPQQty"
        Me.txtA2_PPQQty.ReadOnly = True
        Me.txtA2_PPQQty.ShowInvalidNumbersInRed = True
        Me.txtA2_PPQQty.ShowInvalidNumericErrorMessage = True
        Me.txtA2_PPQQty.ShowNegativeNumbersInRead = True
        Me.txtA2_PPQQty.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_PPQQty.TabIndex = 69
        Me.txtA2_PPQQty.Tag_Validating = ""
        '
        'CsLabel25
        '
        Me.CsLabel25.HelpCaption = Nothing
        Me.CsLabel25.HelpURL = Nothing
        Me.CsLabel25.Location = New System.Drawing.Point(4, 119)
        Me.CsLabel25.Name = "CsLabel25"
        Me.CsLabel25.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel25.Text = "PPQ Pkg"
        '
        'txtA2_PPQPacking
        '
        Me.txtA2_PPQPacking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_PPQPacking.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_PPQPacking.EscCodeEnabled = False
        Me.txtA2_PPQPacking.HelpCaption = Nothing
        Me.txtA2_PPQPacking.HelpURL = Nothing
        Me.txtA2_PPQPacking.Location = New System.Drawing.Point(68, 118)
        Me.txtA2_PPQPacking.Name = "txtA2_PPQPacking"
        Me.txtA2_PPQPacking.ReadOnly = True
        Me.txtA2_PPQPacking.Size = New System.Drawing.Size(157, 21)
        Me.txtA2_PPQPacking.TabIndex = 68
        Me.txtA2_PPQPacking.Tag_Validating = ""
        '
        'CsLabel26
        '
        Me.CsLabel26.HelpCaption = Nothing
        Me.CsLabel26.HelpURL = Nothing
        Me.CsLabel26.Location = New System.Drawing.Point(4, 96)
        Me.CsLabel26.Name = "CsLabel26"
        Me.CsLabel26.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel26.Text = "Weight"
        '
        'txtA2_ItemWeight
        '
        Me.txtA2_ItemWeight.AllowNegative = False
        Me.txtA2_ItemWeight.AllowSpace = False
        Me.txtA2_ItemWeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemWeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_ItemWeight.ClearIfInvalid = True
        Me.txtA2_ItemWeight.EscCodeEnabled = False
        Me.txtA2_ItemWeight.HelpCaption = Nothing
        Me.txtA2_ItemWeight.HelpURL = Nothing
        Me.txtA2_ItemWeight.Location = New System.Drawing.Point(68, 95)
        Me.txtA2_ItemWeight.Name = "txtA2_ItemWeight"
        Me.txtA2_ItemWeight.ReadOnly = True
        Me.txtA2_ItemWeight.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemWeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemWeight.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemWeight.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemWeight.TabIndex = 67
        Me.txtA2_ItemWeight.Tag_Validating = ""
        '
        'CsLabel27
        '
        Me.CsLabel27.HelpCaption = Nothing
        Me.CsLabel27.HelpURL = Nothing
        Me.CsLabel27.Location = New System.Drawing.Point(4, 73)
        Me.CsLabel27.Name = "CsLabel27"
        Me.CsLabel27.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel27.Text = "Depth"
        '
        'txtA2_ItemDepth
        '
        Me.txtA2_ItemDepth.AllowNegative = False
        Me.txtA2_ItemDepth.AllowSpace = False
        Me.txtA2_ItemDepth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemDepth.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_ItemDepth.ClearIfInvalid = True
        Me.txtA2_ItemDepth.EscCodeEnabled = False
        Me.txtA2_ItemDepth.HelpCaption = Nothing
        Me.txtA2_ItemDepth.HelpURL = Nothing
        Me.txtA2_ItemDepth.Location = New System.Drawing.Point(68, 72)
        Me.txtA2_ItemDepth.Name = "txtA2_ItemDepth"
        Me.txtA2_ItemDepth.ReadOnly = True
        Me.txtA2_ItemDepth.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemDepth.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemDepth.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemDepth.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemDepth.TabIndex = 66
        Me.txtA2_ItemDepth.Tag_Validating = ""
        '
        'CsLabel28
        '
        Me.CsLabel28.HelpCaption = Nothing
        Me.CsLabel28.HelpURL = Nothing
        Me.CsLabel28.Location = New System.Drawing.Point(4, 50)
        Me.CsLabel28.Name = "CsLabel28"
        Me.CsLabel28.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel28.Text = "Width"
        '
        'txtA2_ItemWidth
        '
        Me.txtA2_ItemWidth.AllowNegative = False
        Me.txtA2_ItemWidth.AllowSpace = False
        Me.txtA2_ItemWidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemWidth.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_ItemWidth.ClearIfInvalid = True
        Me.txtA2_ItemWidth.EscCodeEnabled = False
        Me.txtA2_ItemWidth.HelpCaption = Nothing
        Me.txtA2_ItemWidth.HelpURL = Nothing
        Me.txtA2_ItemWidth.Location = New System.Drawing.Point(68, 49)
        Me.txtA2_ItemWidth.Name = "txtA2_ItemWidth"
        Me.txtA2_ItemWidth.ReadOnly = True
        Me.txtA2_ItemWidth.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemWidth.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemWidth.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemWidth.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemWidth.TabIndex = 65
        Me.txtA2_ItemWidth.Tag_Validating = ""
        '
        'CsLabel29
        '
        Me.CsLabel29.HelpCaption = Nothing
        Me.CsLabel29.HelpURL = Nothing
        Me.CsLabel29.Location = New System.Drawing.Point(4, 27)
        Me.CsLabel29.Name = "CsLabel29"
        Me.CsLabel29.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel29.Text = "Height"
        '
        'txtA2_ItemHeight
        '
        Me.txtA2_ItemHeight.AllowNegative = False
        Me.txtA2_ItemHeight.AllowSpace = False
        Me.txtA2_ItemHeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_ItemHeight.ClearIfInvalid = True
        Me.txtA2_ItemHeight.EscCodeEnabled = False
        Me.txtA2_ItemHeight.HelpCaption = Nothing
        Me.txtA2_ItemHeight.HelpURL = Nothing
        Me.txtA2_ItemHeight.Location = New System.Drawing.Point(68, 26)
        Me.txtA2_ItemHeight.Name = "txtA2_ItemHeight"
        Me.txtA2_ItemHeight.ReadOnly = True
        Me.txtA2_ItemHeight.ShowInvalidNumbersInRed = True
        Me.txtA2_ItemHeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemHeight.ShowNegativeNumbersInRead = True
        Me.txtA2_ItemHeight.Size = New System.Drawing.Size(127, 21)
        Me.txtA2_ItemHeight.TabIndex = 64
        Me.txtA2_ItemHeight.Tag_Validating = ""
        '
        'tabAttribute3
        '
        Me.tabAttribute3.Controls.Add(Me.chkA3_Acknowledge)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Trx)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Details)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Header)
        Me.tabAttribute3.Controls.Add(Me.btnA3_Back)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF5)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF4)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF3)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF2)
        Me.tabAttribute3.Controls.Add(Me.txtA3_UDF1)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF1)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF2)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF3)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF4)
        Me.tabAttribute3.Controls.Add(Me.lblA3_UDF5)
        Me.tabAttribute3.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute3.Name = "tabAttribute3"
        Me.tabAttribute3.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute3.Text = "Attr 3"
        '
        'chkA3_Acknowledge
        '
        Me.chkA3_Acknowledge.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkA3_Acknowledge.Location = New System.Drawing.Point(125, 221)
        Me.chkA3_Acknowledge.Name = "chkA3_Acknowledge"
        Me.chkA3_Acknowledge.Size = New System.Drawing.Size(107, 20)
        Me.chkA3_Acknowledge.TabIndex = 140
        Me.chkA3_Acknowledge.Text = "Acknowledge"
        '
        'btnA3_Trx
        '
        Me.btnA3_Trx.BackColor = System.Drawing.Color.Gold
        Me.btnA3_Trx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA3_Trx.HelpCaption = Nothing
        Me.btnA3_Trx.HelpURL = Nothing
        Me.btnA3_Trx.Location = New System.Drawing.Point(66, 222)
        Me.btnA3_Trx.Name = "btnA3_Trx"
        Me.btnA3_Trx.Size = New System.Drawing.Size(15, 20)
        Me.btnA3_Trx.TabIndex = 134
        Me.btnA3_Trx.Text = "T"
        '
        'btnA3_Details
        '
        Me.btnA3_Details.BackColor = System.Drawing.Color.Gold
        Me.btnA3_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA3_Details.HelpCaption = Nothing
        Me.btnA3_Details.HelpURL = Nothing
        Me.btnA3_Details.Location = New System.Drawing.Point(46, 222)
        Me.btnA3_Details.Name = "btnA3_Details"
        Me.btnA3_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnA3_Details.TabIndex = 133
        Me.btnA3_Details.Text = "D"
        '
        'btnA3_Header
        '
        Me.btnA3_Header.BackColor = System.Drawing.Color.Gold
        Me.btnA3_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA3_Header.HelpCaption = Nothing
        Me.btnA3_Header.HelpURL = Nothing
        Me.btnA3_Header.Location = New System.Drawing.Point(26, 222)
        Me.btnA3_Header.Name = "btnA3_Header"
        Me.btnA3_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnA3_Header.TabIndex = 132
        Me.btnA3_Header.Text = "H"
        '
        'btnA3_Back
        '
        Me.btnA3_Back.BackColor = System.Drawing.Color.Gold
        Me.btnA3_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA3_Back.HelpCaption = Nothing
        Me.btnA3_Back.HelpURL = Nothing
        Me.btnA3_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnA3_Back.Name = "btnA3_Back"
        Me.btnA3_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnA3_Back.TabIndex = 131
        Me.btnA3_Back.Text = "<"
        '
        'txtA3_UDF5
        '
        Me.txtA3_UDF5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF5.EscCodeEnabled = False
        Me.txtA3_UDF5.HelpCaption = Nothing
        Me.txtA3_UDF5.HelpURL = Nothing
        Me.txtA3_UDF5.Location = New System.Drawing.Point(8, 176)
        Me.txtA3_UDF5.Name = "txtA3_UDF5"
        Me.txtA3_UDF5.ReadOnly = True
        Me.txtA3_UDF5.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF5.TabIndex = 130
        Me.txtA3_UDF5.Tag_Validating = ""
        '
        'txtA3_UDF4
        '
        Me.txtA3_UDF4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF4.EscCodeEnabled = False
        Me.txtA3_UDF4.HelpCaption = Nothing
        Me.txtA3_UDF4.HelpURL = Nothing
        Me.txtA3_UDF4.Location = New System.Drawing.Point(8, 136)
        Me.txtA3_UDF4.Name = "txtA3_UDF4"
        Me.txtA3_UDF4.ReadOnly = True
        Me.txtA3_UDF4.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF4.TabIndex = 129
        Me.txtA3_UDF4.Tag_Validating = ""
        '
        'txtA3_UDF3
        '
        Me.txtA3_UDF3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF3.EscCodeEnabled = False
        Me.txtA3_UDF3.HelpCaption = Nothing
        Me.txtA3_UDF3.HelpURL = Nothing
        Me.txtA3_UDF3.Location = New System.Drawing.Point(8, 96)
        Me.txtA3_UDF3.Name = "txtA3_UDF3"
        Me.txtA3_UDF3.ReadOnly = True
        Me.txtA3_UDF3.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF3.TabIndex = 128
        Me.txtA3_UDF3.Tag_Validating = ""
        '
        'txtA3_UDF2
        '
        Me.txtA3_UDF2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF2.EscCodeEnabled = False
        Me.txtA3_UDF2.HelpCaption = Nothing
        Me.txtA3_UDF2.HelpURL = Nothing
        Me.txtA3_UDF2.Location = New System.Drawing.Point(8, 56)
        Me.txtA3_UDF2.Name = "txtA3_UDF2"
        Me.txtA3_UDF2.ReadOnly = True
        Me.txtA3_UDF2.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF2.TabIndex = 127
        Me.txtA3_UDF2.Tag_Validating = ""
        '
        'txtA3_UDF1
        '
        Me.txtA3_UDF1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF1.EscCodeEnabled = False
        Me.txtA3_UDF1.HelpCaption = Nothing
        Me.txtA3_UDF1.HelpURL = Nothing
        Me.txtA3_UDF1.Location = New System.Drawing.Point(8, 16)
        Me.txtA3_UDF1.Name = "txtA3_UDF1"
        Me.txtA3_UDF1.ReadOnly = True
        Me.txtA3_UDF1.Size = New System.Drawing.Size(218, 21)
        Me.txtA3_UDF1.TabIndex = 126
        Me.txtA3_UDF1.Tag_Validating = ""
        '
        'lblA3_UDF1
        '
        Me.lblA3_UDF1.HelpCaption = Nothing
        Me.lblA3_UDF1.HelpURL = Nothing
        Me.lblA3_UDF1.Location = New System.Drawing.Point(8, 1)
        Me.lblA3_UDF1.Name = "lblA3_UDF1"
        Me.lblA3_UDF1.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF1.Text = "UDF1"
        '
        'lblA3_UDF2
        '
        Me.lblA3_UDF2.HelpCaption = Nothing
        Me.lblA3_UDF2.HelpURL = Nothing
        Me.lblA3_UDF2.Location = New System.Drawing.Point(8, 41)
        Me.lblA3_UDF2.Name = "lblA3_UDF2"
        Me.lblA3_UDF2.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF2.Text = "UDF2"
        '
        'lblA3_UDF3
        '
        Me.lblA3_UDF3.HelpCaption = Nothing
        Me.lblA3_UDF3.HelpURL = Nothing
        Me.lblA3_UDF3.Location = New System.Drawing.Point(8, 81)
        Me.lblA3_UDF3.Name = "lblA3_UDF3"
        Me.lblA3_UDF3.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF3.Text = "UDF3"
        '
        'lblA3_UDF4
        '
        Me.lblA3_UDF4.HelpCaption = Nothing
        Me.lblA3_UDF4.HelpURL = Nothing
        Me.lblA3_UDF4.Location = New System.Drawing.Point(8, 121)
        Me.lblA3_UDF4.Name = "lblA3_UDF4"
        Me.lblA3_UDF4.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF4.Text = "UDF4"
        '
        'lblA3_UDF5
        '
        Me.lblA3_UDF5.HelpCaption = Nothing
        Me.lblA3_UDF5.HelpURL = Nothing
        Me.lblA3_UDF5.Location = New System.Drawing.Point(8, 161)
        Me.lblA3_UDF5.Name = "lblA3_UDF5"
        Me.lblA3_UDF5.Size = New System.Drawing.Size(59, 21)
        Me.lblA3_UDF5.Text = "UDF5"
        '
        'tabAttribute4
        '
        Me.tabAttribute4.Controls.Add(Me.chkA4_Acknowledge)
        Me.tabAttribute4.Controls.Add(Me.txtA4_LineRemark)
        Me.tabAttribute4.Controls.Add(Me.btnA4_Trx)
        Me.tabAttribute4.Controls.Add(Me.btnA4_Details)
        Me.tabAttribute4.Controls.Add(Me.btnA4_Header)
        Me.tabAttribute4.Controls.Add(Me.btnA4_Back)
        Me.tabAttribute4.Controls.Add(Me.lblA4_LineRemark)
        Me.tabAttribute4.Location = New System.Drawing.Point(0, 0)
        Me.tabAttribute4.Name = "tabAttribute4"
        Me.tabAttribute4.Size = New System.Drawing.Size(232, 242)
        Me.tabAttribute4.Text = "Attr 4"
        '
        'chkA4_Acknowledge
        '
        Me.chkA4_Acknowledge.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkA4_Acknowledge.Location = New System.Drawing.Point(125, 221)
        Me.chkA4_Acknowledge.Name = "chkA4_Acknowledge"
        Me.chkA4_Acknowledge.Size = New System.Drawing.Size(107, 20)
        Me.chkA4_Acknowledge.TabIndex = 137
        Me.chkA4_Acknowledge.Text = "Acknowledge"
        '
        'txtA4_LineRemark
        '
        Me.txtA4_LineRemark.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA4_LineRemark.Location = New System.Drawing.Point(7, 20)
        Me.txtA4_LineRemark.Multiline = True
        Me.txtA4_LineRemark.Name = "txtA4_LineRemark"
        Me.txtA4_LineRemark.ReadOnly = True
        Me.txtA4_LineRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtA4_LineRemark.Size = New System.Drawing.Size(227, 195)
        Me.txtA4_LineRemark.TabIndex = 131
        '
        'btnA4_Trx
        '
        Me.btnA4_Trx.BackColor = System.Drawing.Color.Gold
        Me.btnA4_Trx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA4_Trx.HelpCaption = Nothing
        Me.btnA4_Trx.HelpURL = Nothing
        Me.btnA4_Trx.Location = New System.Drawing.Point(66, 222)
        Me.btnA4_Trx.Name = "btnA4_Trx"
        Me.btnA4_Trx.Size = New System.Drawing.Size(15, 20)
        Me.btnA4_Trx.TabIndex = 130
        Me.btnA4_Trx.Text = "T"
        '
        'btnA4_Details
        '
        Me.btnA4_Details.BackColor = System.Drawing.Color.Gold
        Me.btnA4_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA4_Details.HelpCaption = Nothing
        Me.btnA4_Details.HelpURL = Nothing
        Me.btnA4_Details.Location = New System.Drawing.Point(46, 222)
        Me.btnA4_Details.Name = "btnA4_Details"
        Me.btnA4_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnA4_Details.TabIndex = 129
        Me.btnA4_Details.Text = "D"
        '
        'btnA4_Header
        '
        Me.btnA4_Header.BackColor = System.Drawing.Color.Gold
        Me.btnA4_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA4_Header.HelpCaption = Nothing
        Me.btnA4_Header.HelpURL = Nothing
        Me.btnA4_Header.Location = New System.Drawing.Point(26, 222)
        Me.btnA4_Header.Name = "btnA4_Header"
        Me.btnA4_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnA4_Header.TabIndex = 128
        Me.btnA4_Header.Text = "H"
        '
        'btnA4_Back
        '
        Me.btnA4_Back.BackColor = System.Drawing.Color.Gold
        Me.btnA4_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA4_Back.HelpCaption = Nothing
        Me.btnA4_Back.HelpURL = Nothing
        Me.btnA4_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnA4_Back.Name = "btnA4_Back"
        Me.btnA4_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnA4_Back.TabIndex = 127
        Me.btnA4_Back.Text = "<"
        '
        'lblA4_LineRemark
        '
        Me.lblA4_LineRemark.HelpCaption = Nothing
        Me.lblA4_LineRemark.HelpURL = Nothing
        Me.lblA4_LineRemark.Location = New System.Drawing.Point(8, 3)
        Me.lblA4_LineRemark.Name = "lblA4_LineRemark"
        Me.lblA4_LineRemark.Size = New System.Drawing.Size(188, 21)
        Me.lblA4_LineRemark.Text = "Line Remark"
        '
        'tabSOUDF
        '
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF10)
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF9)
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF8)
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF7)
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF6)
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF5)
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF4)
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF3)
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF2)
        Me.tabSOUDF.Controls.Add(Me.txtSO_UDF1)
        Me.tabSOUDF.Controls.Add(Me.CsLabel50)
        Me.tabSOUDF.Controls.Add(Me.CsLabel49)
        Me.tabSOUDF.Controls.Add(Me.CsLabel48)
        Me.tabSOUDF.Controls.Add(Me.CsLabel47)
        Me.tabSOUDF.Controls.Add(Me.CsLabel46)
        Me.tabSOUDF.Controls.Add(Me.CsLabel45)
        Me.tabSOUDF.Controls.Add(Me.CsLabel44)
        Me.tabSOUDF.Controls.Add(Me.CsLabel43)
        Me.tabSOUDF.Controls.Add(Me.CsLabel42)
        Me.tabSOUDF.Controls.Add(Me.CsLabel41)
        Me.tabSOUDF.Location = New System.Drawing.Point(0, 0)
        Me.tabSOUDF.Name = "tabSOUDF"
        Me.tabSOUDF.Size = New System.Drawing.Size(232, 242)
        Me.tabSOUDF.Text = "SO udf"
        '
        'txtSO_UDF10
        '
        Me.txtSO_UDF10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF10.EscCodeEnabled = False
        Me.txtSO_UDF10.HelpCaption = Nothing
        Me.txtSO_UDF10.HelpURL = Nothing
        Me.txtSO_UDF10.Location = New System.Drawing.Point(55, 220)
        Me.txtSO_UDF10.Name = "txtSO_UDF10"
        Me.txtSO_UDF10.ReadOnly = True
        Me.txtSO_UDF10.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF10.TabIndex = 138
        Me.txtSO_UDF10.Tag_Validating = ""
        '
        'txtSO_UDF9
        '
        Me.txtSO_UDF9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF9.EscCodeEnabled = False
        Me.txtSO_UDF9.HelpCaption = Nothing
        Me.txtSO_UDF9.HelpURL = Nothing
        Me.txtSO_UDF9.Location = New System.Drawing.Point(55, 196)
        Me.txtSO_UDF9.Name = "txtSO_UDF9"
        Me.txtSO_UDF9.ReadOnly = True
        Me.txtSO_UDF9.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF9.TabIndex = 137
        Me.txtSO_UDF9.Tag_Validating = ""
        '
        'txtSO_UDF8
        '
        Me.txtSO_UDF8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF8.EscCodeEnabled = False
        Me.txtSO_UDF8.HelpCaption = Nothing
        Me.txtSO_UDF8.HelpURL = Nothing
        Me.txtSO_UDF8.Location = New System.Drawing.Point(55, 172)
        Me.txtSO_UDF8.Name = "txtSO_UDF8"
        Me.txtSO_UDF8.ReadOnly = True
        Me.txtSO_UDF8.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF8.TabIndex = 136
        Me.txtSO_UDF8.Tag_Validating = ""
        '
        'txtSO_UDF7
        '
        Me.txtSO_UDF7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF7.EscCodeEnabled = False
        Me.txtSO_UDF7.HelpCaption = Nothing
        Me.txtSO_UDF7.HelpURL = Nothing
        Me.txtSO_UDF7.Location = New System.Drawing.Point(55, 148)
        Me.txtSO_UDF7.Name = "txtSO_UDF7"
        Me.txtSO_UDF7.ReadOnly = True
        Me.txtSO_UDF7.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF7.TabIndex = 135
        Me.txtSO_UDF7.Tag_Validating = ""
        '
        'txtSO_UDF6
        '
        Me.txtSO_UDF6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF6.EscCodeEnabled = False
        Me.txtSO_UDF6.HelpCaption = Nothing
        Me.txtSO_UDF6.HelpURL = Nothing
        Me.txtSO_UDF6.Location = New System.Drawing.Point(55, 124)
        Me.txtSO_UDF6.Name = "txtSO_UDF6"
        Me.txtSO_UDF6.ReadOnly = True
        Me.txtSO_UDF6.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF6.TabIndex = 134
        Me.txtSO_UDF6.Tag_Validating = ""
        '
        'txtSO_UDF5
        '
        Me.txtSO_UDF5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF5.EscCodeEnabled = False
        Me.txtSO_UDF5.HelpCaption = Nothing
        Me.txtSO_UDF5.HelpURL = Nothing
        Me.txtSO_UDF5.Location = New System.Drawing.Point(55, 100)
        Me.txtSO_UDF5.Name = "txtSO_UDF5"
        Me.txtSO_UDF5.ReadOnly = True
        Me.txtSO_UDF5.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF5.TabIndex = 133
        Me.txtSO_UDF5.Tag_Validating = ""
        '
        'txtSO_UDF4
        '
        Me.txtSO_UDF4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF4.EscCodeEnabled = False
        Me.txtSO_UDF4.HelpCaption = Nothing
        Me.txtSO_UDF4.HelpURL = Nothing
        Me.txtSO_UDF4.Location = New System.Drawing.Point(55, 76)
        Me.txtSO_UDF4.Name = "txtSO_UDF4"
        Me.txtSO_UDF4.ReadOnly = True
        Me.txtSO_UDF4.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF4.TabIndex = 132
        Me.txtSO_UDF4.Tag_Validating = ""
        '
        'txtSO_UDF3
        '
        Me.txtSO_UDF3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF3.EscCodeEnabled = False
        Me.txtSO_UDF3.HelpCaption = Nothing
        Me.txtSO_UDF3.HelpURL = Nothing
        Me.txtSO_UDF3.Location = New System.Drawing.Point(55, 52)
        Me.txtSO_UDF3.Name = "txtSO_UDF3"
        Me.txtSO_UDF3.ReadOnly = True
        Me.txtSO_UDF3.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF3.TabIndex = 131
        Me.txtSO_UDF3.Tag_Validating = ""
        '
        'txtSO_UDF2
        '
        Me.txtSO_UDF2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF2.EscCodeEnabled = False
        Me.txtSO_UDF2.HelpCaption = Nothing
        Me.txtSO_UDF2.HelpURL = Nothing
        Me.txtSO_UDF2.Location = New System.Drawing.Point(55, 28)
        Me.txtSO_UDF2.Name = "txtSO_UDF2"
        Me.txtSO_UDF2.ReadOnly = True
        Me.txtSO_UDF2.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF2.TabIndex = 130
        Me.txtSO_UDF2.Tag_Validating = ""
        '
        'txtSO_UDF1
        '
        Me.txtSO_UDF1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSO_UDF1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSO_UDF1.EscCodeEnabled = False
        Me.txtSO_UDF1.HelpCaption = Nothing
        Me.txtSO_UDF1.HelpURL = Nothing
        Me.txtSO_UDF1.Location = New System.Drawing.Point(55, 4)
        Me.txtSO_UDF1.Name = "txtSO_UDF1"
        Me.txtSO_UDF1.ReadOnly = True
        Me.txtSO_UDF1.Size = New System.Drawing.Size(170, 21)
        Me.txtSO_UDF1.TabIndex = 128
        Me.txtSO_UDF1.Tag_Validating = ""
        '
        'CsLabel50
        '
        Me.CsLabel50.HelpCaption = Nothing
        Me.CsLabel50.HelpURL = Nothing
        Me.CsLabel50.Location = New System.Drawing.Point(3, 220)
        Me.CsLabel50.Name = "CsLabel50"
        Me.CsLabel50.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel50.Text = "UDF 10"
        '
        'CsLabel49
        '
        Me.CsLabel49.HelpCaption = Nothing
        Me.CsLabel49.HelpURL = Nothing
        Me.CsLabel49.Location = New System.Drawing.Point(3, 196)
        Me.CsLabel49.Name = "CsLabel49"
        Me.CsLabel49.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel49.Text = "UDF 9"
        '
        'CsLabel48
        '
        Me.CsLabel48.HelpCaption = Nothing
        Me.CsLabel48.HelpURL = Nothing
        Me.CsLabel48.Location = New System.Drawing.Point(3, 172)
        Me.CsLabel48.Name = "CsLabel48"
        Me.CsLabel48.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel48.Text = "UDF 8"
        '
        'CsLabel47
        '
        Me.CsLabel47.HelpCaption = Nothing
        Me.CsLabel47.HelpURL = Nothing
        Me.CsLabel47.Location = New System.Drawing.Point(3, 148)
        Me.CsLabel47.Name = "CsLabel47"
        Me.CsLabel47.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel47.Text = "UDF 7"
        '
        'CsLabel46
        '
        Me.CsLabel46.HelpCaption = Nothing
        Me.CsLabel46.HelpURL = Nothing
        Me.CsLabel46.Location = New System.Drawing.Point(3, 124)
        Me.CsLabel46.Name = "CsLabel46"
        Me.CsLabel46.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel46.Text = "UDF 6"
        '
        'CsLabel45
        '
        Me.CsLabel45.HelpCaption = Nothing
        Me.CsLabel45.HelpURL = Nothing
        Me.CsLabel45.Location = New System.Drawing.Point(3, 100)
        Me.CsLabel45.Name = "CsLabel45"
        Me.CsLabel45.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel45.Text = "UDF 5"
        '
        'CsLabel44
        '
        Me.CsLabel44.HelpCaption = Nothing
        Me.CsLabel44.HelpURL = Nothing
        Me.CsLabel44.Location = New System.Drawing.Point(3, 76)
        Me.CsLabel44.Name = "CsLabel44"
        Me.CsLabel44.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel44.Text = "UDF 4"
        '
        'CsLabel43
        '
        Me.CsLabel43.HelpCaption = Nothing
        Me.CsLabel43.HelpURL = Nothing
        Me.CsLabel43.Location = New System.Drawing.Point(3, 52)
        Me.CsLabel43.Name = "CsLabel43"
        Me.CsLabel43.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel43.Text = "UDF 3"
        '
        'CsLabel42
        '
        Me.CsLabel42.HelpCaption = Nothing
        Me.CsLabel42.HelpURL = Nothing
        Me.CsLabel42.Location = New System.Drawing.Point(3, 28)
        Me.CsLabel42.Name = "CsLabel42"
        Me.CsLabel42.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel42.Text = "UDF 2"
        '
        'CsLabel41
        '
        Me.CsLabel41.HelpCaption = Nothing
        Me.CsLabel41.HelpURL = Nothing
        Me.CsLabel41.Location = New System.Drawing.Point(3, 4)
        Me.CsLabel41.Name = "CsLabel41"
        Me.CsLabel41.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel41.Text = "UDF 1"
        '
        'tabSDUDF
        '
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF10)
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF9)
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF8)
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF7)
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF6)
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF5)
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF4)
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF3)
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF2)
        Me.tabSDUDF.Controls.Add(Me.txtSD_UDF1)
        Me.tabSDUDF.Controls.Add(Me.CsLabel51)
        Me.tabSDUDF.Controls.Add(Me.CsLabel52)
        Me.tabSDUDF.Controls.Add(Me.CsLabel53)
        Me.tabSDUDF.Controls.Add(Me.CsLabel54)
        Me.tabSDUDF.Controls.Add(Me.CsLabel55)
        Me.tabSDUDF.Controls.Add(Me.CsLabel56)
        Me.tabSDUDF.Controls.Add(Me.CsLabel57)
        Me.tabSDUDF.Controls.Add(Me.CsLabel58)
        Me.tabSDUDF.Controls.Add(Me.CsLabel59)
        Me.tabSDUDF.Controls.Add(Me.CsLabel60)
        Me.tabSDUDF.Location = New System.Drawing.Point(0, 0)
        Me.tabSDUDF.Name = "tabSDUDF"
        Me.tabSDUDF.Size = New System.Drawing.Size(232, 242)
        Me.tabSDUDF.Text = "SD udf"
        '
        'txtSD_UDF10
        '
        Me.txtSD_UDF10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF10.EscCodeEnabled = False
        Me.txtSD_UDF10.HelpCaption = Nothing
        Me.txtSD_UDF10.HelpURL = Nothing
        Me.txtSD_UDF10.Location = New System.Drawing.Point(55, 221)
        Me.txtSD_UDF10.Name = "txtSD_UDF10"
        Me.txtSD_UDF10.ReadOnly = True
        Me.txtSD_UDF10.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF10.TabIndex = 148
        Me.txtSD_UDF10.Tag_Validating = ""
        '
        'txtSD_UDF9
        '
        Me.txtSD_UDF9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF9.EscCodeEnabled = False
        Me.txtSD_UDF9.HelpCaption = Nothing
        Me.txtSD_UDF9.HelpURL = Nothing
        Me.txtSD_UDF9.Location = New System.Drawing.Point(55, 197)
        Me.txtSD_UDF9.Name = "txtSD_UDF9"
        Me.txtSD_UDF9.ReadOnly = True
        Me.txtSD_UDF9.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF9.TabIndex = 147
        Me.txtSD_UDF9.Tag_Validating = ""
        '
        'txtSD_UDF8
        '
        Me.txtSD_UDF8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF8.EscCodeEnabled = False
        Me.txtSD_UDF8.HelpCaption = Nothing
        Me.txtSD_UDF8.HelpURL = Nothing
    End Sub

#End Region

End Class
