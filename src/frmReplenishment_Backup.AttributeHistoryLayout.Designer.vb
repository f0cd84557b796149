Partial Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        '
        'txtA2_PPQQty
        '
        Me.txtA2_PPQQty.Size = New System.Drawing.Size(157, 22)
        Me.txtA2_PPQQty.TabIndex = 69
        Me.txtA2_PPQQty.Tag_Validating = ""
        Me.txtA2_PPQQty.Text2 = ""
        '
        'CsLabel25
        '
        Me.CsLabel25.HelpCaption = Nothing
        Me.CsLabel25.HelpURL = Nothing
        Me.CsLabel25.Location = New System.Drawing.Point(4, 119)
        Me.CsLabel25.Name = "CsLabel25"
        Me.CsLabel25.Size = New System.Drawing.Size(59, 22)
        Me.CsLabel25.Text = "PPQ Pkg"
        '
        'txtA2_PPQPacking
        '
        Me.txtA2_PPQPacking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_PPQPacking.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_PPQPacking.EscCodeEnabled = False
        Me.txtA2_PPQPacking.HelpCaption = Nothing
        Me.txtA2_PPQPacking.HelpURL = Nothing
        Me.txtA2_PPQPacking.Location = New System.Drawing.Point(68, 118)
        Me.txtA2_PPQPacking.Name = "txtA2_PPQPacking"
        Me.txtA2_PPQPacking.ReadOnly = True
        Me.txtA2_PPQPacking.Size = New System.Drawing.Size(157, 22)
        Me.txtA2_PPQPacking.TabIndex = 68
        Me.txtA2_PPQPacking.Tag_Validating = ""
        Me.txtA2_PPQPacking.Text2 = ""
        '
        'CsLabel26
        '
        Me.CsLabel26.HelpCaption = Nothing
        Me.CsLabel26.HelpURL = Nothing
        Me.CsLabel26.Location = New System.Drawing.Point(4, 96)
        Me.CsLabel26.Name = "CsLabel26"
        Me.CsLabel26.Size = New System.Drawing.Size(59, 22)
        Me.CsLabel26.Text = "Weight"
        '
        'txtA2_ItemWeight
        '
        Me.txtA2_ItemWeight.AllowNegative = False
        Me.txtA2_ItemWeight.AllowSpace = False
        Me.txtA2_ItemWeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemWeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_ItemWeight.ClearIfInvalid = True
        Me.txtA2_ItemWeight.EscCodeEnabled = False
        Me.txtA2_ItemWeight.HelpCaption = Nothing
        Me.txtA2_ItemWeight.HelpURL = Nothing
        Me.txtA2_ItemWeight.Location = New System.Drawing.Point(68, 95)
        Me.txtA2_ItemWeight.Name = "txtA2_ItemWeight"
        Me.txtA2_ItemWeight.ReadOnly = True
        Me.txtA2_ItemWeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemWeight.Size = New System.Drawing.Size(127, 22)
        Me.txtA2_ItemWeight.TabIndex = 67
        Me.txtA2_ItemWeight.Tag_Validating = ""
        Me.txtA2_ItemWeight.Text2 = ""
        '
        'CsLabel27
        '
        Me.CsLabel27.HelpCaption = Nothing
        Me.CsLabel27.HelpURL = Nothing
        Me.CsLabel27.Location = New System.Drawing.Point(4, 73)
        Me.CsLabel27.Name = "CsLabel27"
        Me.CsLabel27.Size = New System.Drawing.Size(59, 22)
        Me.CsLabel27.Text = "Depth"
        '
        'txtA2_ItemDepth
        '
        Me.txtA2_ItemDepth.AllowNegative = False
        Me.txtA2_ItemDepth.AllowSpace = False
        Me.txtA2_ItemDepth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemDepth.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_ItemDepth.ClearIfInvalid = True
        Me.txtA2_ItemDepth.EscCodeEnabled = False
        Me.txtA2_ItemDepth.HelpCaption = Nothing
        Me.txtA2_ItemDepth.HelpURL = Nothing
        Me.txtA2_ItemDepth.Location = New System.Drawing.Point(68, 72)
        Me.txtA2_ItemDepth.Name = "txtA2_ItemDepth"
        Me.txtA2_ItemDepth.ReadOnly = True
        Me.txtA2_ItemDepth.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemDepth.Size = New System.Drawing.Size(127, 22)
        Me.txtA2_ItemDepth.TabIndex = 66
        Me.txtA2_ItemDepth.Tag_Validating = ""
        Me.txtA2_ItemDepth.Text2 = ""
        '
        'CsLabel28
        '
        Me.CsLabel28.HelpCaption = Nothing
        Me.CsLabel28.HelpURL = Nothing
        Me.CsLabel28.Location = New System.Drawing.Point(4, 50)
        Me.CsLabel28.Name = "CsLabel28"
        Me.CsLabel28.Size = New System.Drawing.Size(59, 22)
        Me.CsLabel28.Text = "Width"
        '
        'txtA2_ItemWidth
        '
        Me.txtA2_ItemWidth.AllowNegative = False
        Me.txtA2_ItemWidth.AllowSpace = False
        Me.txtA2_ItemWidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemWidth.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_ItemWidth.ClearIfInvalid = True
        Me.txtA2_ItemWidth.EscCodeEnabled = False
        Me.txtA2_ItemWidth.HelpCaption = Nothing
        Me.txtA2_ItemWidth.HelpURL = Nothing
        Me.txtA2_ItemWidth.Location = New System.Drawing.Point(68, 49)
        Me.txtA2_ItemWidth.Name = "txtA2_ItemWidth"
        Me.txtA2_ItemWidth.ReadOnly = True
        Me.txtA2_ItemWidth.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemWidth.Size = New System.Drawing.Size(127, 22)
        Me.txtA2_ItemWidth.TabIndex = 65
        Me.txtA2_ItemWidth.Tag_Validating = ""
        Me.txtA2_ItemWidth.Text2 = ""
        '
        'CsLabel29
        '
        Me.CsLabel29.HelpCaption = Nothing
        Me.CsLabel29.HelpURL = Nothing
        Me.CsLabel29.Location = New System.Drawing.Point(4, 27)
        Me.CsLabel29.Name = "CsLabel29"
        Me.CsLabel29.Size = New System.Drawing.Size(59, 22)
        Me.CsLabel29.Text = "Height"
        '
        'txtA2_ItemHeight
        '
        Me.txtA2_ItemHeight.AllowNegative = False
        Me.txtA2_ItemHeight.AllowSpace = False
        Me.txtA2_ItemHeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA2_ItemHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA2_ItemHeight.ClearIfInvalid = True
        Me.txtA2_ItemHeight.EscCodeEnabled = False
        Me.txtA2_ItemHeight.HelpCaption = Nothing
        Me.txtA2_ItemHeight.HelpURL = Nothing
        Me.txtA2_ItemHeight.Location = New System.Drawing.Point(68, 26)
        Me.txtA2_ItemHeight.Name = "txtA2_ItemHeight"
        Me.txtA2_ItemHeight.ReadOnly = True
        Me.txtA2_ItemHeight.ShowInvalidNumericErrorMessage = True
        Me.txtA2_ItemHeight.Size = New System.Drawing.Size(127, 22)
        Me.txtA2_ItemHeight.TabIndex = 64
        Me.txtA2_ItemHeight.Tag_Validating = ""
        Me.txtA2_ItemHeight.Text2 = ""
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
        Me.chkA3_Acknowledge.Size = New System.Drawing.Size(107, 19)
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
        Me.btnA3_Trx.Size = New System.Drawing.Size(15, 19)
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
        Me.btnA3_Details.Size = New System.Drawing.Size(15, 19)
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
        Me.btnA3_Header.Size = New System.Drawing.Size(15, 19)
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
        Me.btnA3_Back.Size = New System.Drawing.Size(15, 19)
        Me.btnA3_Back.TabIndex = 131
        Me.btnA3_Back.Text = "<"
        '
        'txtA3_UDF5
        '
        Me.txtA3_UDF5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF5.EscCodeEnabled = False
        Me.txtA3_UDF5.HelpCaption = Nothing
        Me.txtA3_UDF5.HelpURL = Nothing
        Me.txtA3_UDF5.Location = New System.Drawing.Point(8, 176)
        Me.txtA3_UDF5.Name = "txtA3_UDF5"
        Me.txtA3_UDF5.ReadOnly = True
        Me.txtA3_UDF5.Size = New System.Drawing.Size(218, 22)
        Me.txtA3_UDF5.TabIndex = 130
        Me.txtA3_UDF5.Tag_Validating = ""
        Me.txtA3_UDF5.Text2 = ""
        '
        'txtA3_UDF4
        '
        Me.txtA3_UDF4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF4.EscCodeEnabled = False
        Me.txtA3_UDF4.HelpCaption = Nothing
        Me.txtA3_UDF4.HelpURL = Nothing
        Me.txtA3_UDF4.Location = New System.Drawing.Point(8, 136)
        Me.txtA3_UDF4.Name = "txtA3_UDF4"
        Me.txtA3_UDF4.ReadOnly = True
        Me.txtA3_UDF4.Size = New System.Drawing.Size(218, 22)
        Me.txtA3_UDF4.TabIndex = 129
        Me.txtA3_UDF4.Tag_Validating = ""
        Me.txtA3_UDF4.Text2 = ""
        '
        'txtA3_UDF3
        '
        Me.txtA3_UDF3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF3.EscCodeEnabled = False
        Me.txtA3_UDF3.HelpCaption = Nothing
        Me.txtA3_UDF3.HelpURL = Nothing
        Me.txtA3_UDF3.Location = New System.Drawing.Point(8, 96)
        Me.txtA3_UDF3.Name = "txtA3_UDF3"
        Me.txtA3_UDF3.ReadOnly = True
        Me.txtA3_UDF3.Size = New System.Drawing.Size(218, 22)
        Me.txtA3_UDF3.TabIndex = 128
        Me.txtA3_UDF3.Tag_Validating = ""
        Me.txtA3_UDF3.Text2 = ""
        '
        'txtA3_UDF2
        '
        Me.txtA3_UDF2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF2.EscCodeEnabled = False
        Me.txtA3_UDF2.HelpCaption = Nothing
        Me.txtA3_UDF2.HelpURL = Nothing
        Me.txtA3_UDF2.Location = New System.Drawing.Point(8, 56)
        Me.txtA3_UDF2.Name = "txtA3_UDF2"
        Me.txtA3_UDF2.ReadOnly = True
        Me.txtA3_UDF2.Size = New System.Drawing.Size(218, 22)
        Me.txtA3_UDF2.TabIndex = 127
        Me.txtA3_UDF2.Tag_Validating = ""
        Me.txtA3_UDF2.Text2 = ""
        '
        'txtA3_UDF1
        '
        Me.txtA3_UDF1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtA3_UDF1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA3_UDF1.EscCodeEnabled = False
        Me.txtA3_UDF1.HelpCaption = Nothing
        Me.txtA3_UDF1.HelpURL = Nothing
        Me.txtA3_UDF1.Location = New System.Drawing.Point(8, 16)
        Me.txtA3_UDF1.Name = "txtA3_UDF1"
        Me.txtA3_UDF1.ReadOnly = True
        Me.txtA3_UDF1.Size = New System.Drawing.Size(218, 22)
        Me.txtA3_UDF1.TabIndex = 126
        Me.txtA3_UDF1.Tag_Validating = ""
        Me.txtA3_UDF1.Text2 = ""
        '
        'lblA3_UDF1
        '
        Me.lblA3_UDF1.HelpCaption = Nothing
        Me.lblA3_UDF1.HelpURL = Nothing
        Me.lblA3_UDF1.Location = New System.Drawing.Point(8, 1)
        Me.lblA3_UDF1.Name = "lblA3_UDF1"
        Me.lblA3_UDF1.Size = New System.Drawing.Size(59, 22)
        Me.lblA3_UDF1.Text = "UDF1"
        '
        'lblA3_UDF2
        '
        Me.lblA3_UDF2.HelpCaption = Nothing
        Me.lblA3_UDF2.HelpURL = Nothing
        Me.lblA3_UDF2.Location = New System.Drawing.Point(8, 41)
        Me.lblA3_UDF2.Name = "lblA3_UDF2"
        Me.lblA3_UDF2.Size = New System.Drawing.Size(59, 22)
        Me.lblA3_UDF2.Text = "UDF2"
        '
        'lblA3_UDF3
        '
        Me.lblA3_UDF3.HelpCaption = Nothing
        Me.lblA3_UDF3.HelpURL = Nothing
        Me.lblA3_UDF3.Location = New System.Drawing.Point(8, 81)
        Me.lblA3_UDF3.Name = "lblA3_UDF3"
        Me.lblA3_UDF3.Size = New System.Drawing.Size(59, 22)
        Me.lblA3_UDF3.Text = "UDF3"
        '
        'lblA3_UDF4
        '
        Me.lblA3_UDF4.HelpCaption = Nothing
        Me.lblA3_UDF4.HelpURL = Nothing
        Me.lblA3_UDF4.Location = New System.Drawing.Point(8, 121)
        Me.lblA3_UDF4.Name = "lblA3_UDF4"
        Me.lblA3_UDF4.Size = New System.Drawing.Size(59, 22)
        Me.lblA3_UDF4.Text = "UDF4"
        '
        'lblA3_UDF5
        '
        Me.lblA3_UDF5.HelpCaption = Nothing
        Me.lblA3_UDF5.HelpURL = Nothing
        Me.lblA3_UDF5.Location = New System.Drawing.Point(8, 161)
        Me.lblA3_UDF5.Name = "lblA3_UDF5"
        Me.lblA3_UDF5.Size = New System.Drawing.Size(59, 22)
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
        Me.chkA4_Acknowledge.Size = New System.Drawing.Size(107, 19)
        Me.chkA4_Acknowledge.TabIndex = 137
        Me.chkA4_Acknowledge.Text = "Acknowledge"
        '
        'txtA4_LineRemark
        '
        Me.txtA4_LineRemark.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtA4_LineRemark.Location = New System.Drawing.Point(7, 19)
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
        Me.btnA4_Trx.Size = New System.Drawing.Size(15, 19)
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
        Me.btnA4_Details.Size = New System.Drawing.Size(15, 19)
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
        Me.btnA4_Header.Size = New System.Drawing.Size(15, 19)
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
        Me.btnA4_Back.Size = New System.Drawing.Size(15, 19)
        Me.btnA4_Back.TabIndex = 127
        Me.btnA4_Back.Text = "<"
        '
        'lblA4_LineRemark
        '
        Me.lblA4_LineRemark.HelpCaption = Nothing
        Me.lblA4_LineRemark.HelpURL = Nothing
        Me.lblA4_LineRemark.Location = New System.Drawing.Point(8, 3)
        Me.lblA4_LineRemark.Name = "lblA4_LineRemark"
        Me.lblA4_LineRemark.Size = New System.Drawing.Size(188, 22)
        Me.lblA4_LineRemark.Text = "Line Remark"
        '
        'tabMobilePallet
        '
        Me.tabMobilePallet.Controls.Add(Me.btnD_Undo)
        Me.tabMobilePallet.Controls.Add(Me.CsLabel41)
        Me.tabMobilePallet.Controls.Add(Me.lvwD_MobilePalletContents)
        Me.tabMobilePallet.Location = New System.Drawing.Point(0, 0)
        Me.tabMobilePallet.Name = "tabMobilePallet"
        Me.tabMobilePallet.Size = New System.Drawing.Size(232, 242)
        Me.tabMobilePallet.Text = "Mob Plt"
        '
        'btnD_Undo
        '
        Me.btnD_Undo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnD_Undo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Undo.HelpCaption = Nothing
        Me.btnD_Undo.HelpURL = Nothing
        Me.btnD_Undo.Location = New System.Drawing.Point(127, 221)
        Me.btnD_Undo.Name = "btnD_Undo"
        Me.btnD_Undo.Size = New System.Drawing.Size(98, 19)
        Me.btnD_Undo.TabIndex = 191
        Me.btnD_Undo.Text = "Undo"
        '
        'CsLabel41
        '
        Me.CsLabel41.HelpCaption = Nothing
        Me.CsLabel41.HelpURL = Nothing
        Me.CsLabel41.Location = New System.Drawing.Point(7, 4)
        Me.CsLabel41.Name = "CsLabel41"
        Me.CsLabel41.Size = New System.Drawing.Size(226, 20)
        Me.CsLabel41.Text = "Mobile Pallet Contents"
        '
        'lvwD_MobilePalletContents
        '
        Me.lvwD_MobilePalletContents.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwD_MobilePalletContents.Location = New System.Drawing.Point(5, 30)
        Me.lvwD_MobilePalletContents.Name = "lvwD_MobilePalletContents"
        Me.lvwD_MobilePalletContents.Size = New System.Drawing.Size(230, 189)
        Me.lvwD_MobilePalletContents.TabIndex = 190
        Me.lvwD_MobilePalletContents.View = System.Windows.Forms.View.Details
        '
        'tabHistory
        '
        Me.tabHistory.Controls.Add(Me.lblTH_UOM)
        Me.tabHistory.Controls.Add(Me.Label3)
        Me.tabHistory.Controls.Add(Me.Label4)
        Me.tabHistory.Controls.Add(Me.Label6)
        Me.tabHistory.Controls.Add(Me.txtTH_WONo)
        Me.tabHistory.Controls.Add(Me.txtTH_Qty)
        Me.tabHistory.Controls.Add(Me.txtTH_ItemNo)
        Me.tabHistory.Controls.Add(Me.txtTH_SCPNo)
        Me.tabHistory.Controls.Add(Me.lblTH_SCPType)
        Me.tabHistory.Controls.Add(Me.lvwTH_Listview)
        Me.tabHistory.Location = New System.Drawing.Point(0, 0)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.Size = New System.Drawing.Size(232, 242)
        Me.tabHistory.Text = "History"
        '
        'lblTH_UOM
        '
        Me.lblTH_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTH_UOM.HelpCaption = Nothing
        Me.lblTH_UOM.HelpURL = Nothing
        Me.lblTH_UOM.Location = New System.Drawing.Point(161, 196)
        Me.lblTH_UOM.Name = "lblTH_UOM"
        Me.lblTH_UOM.Size = New System.Drawing.Size(64, 22)
        Me.lblTH_UOM.Text = "uom"
        '
        'Label3
        '
        Me.Label3.HelpCaption = Nothing
        Me.Label3.HelpURL = Nothing
        Me.Label3.Location = New System.Drawing.Point(8, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 22)
        Me.Label3.Text = "WO #"
        '
        'Label4
        '
        Me.Label4.HelpCaption = Nothing
        Me.Label4.HelpURL = Nothing
        Me.Label4.Location = New System.Drawing.Point(8, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 22)
        Me.Label4.Text = "Qty"
        '
        'Label6
        '
        Me.Label6.HelpCaption = Nothing
        Me.Label6.HelpURL = Nothing
        Me.Label6.Location = New System.Drawing.Point(7, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 22)
        Me.Label6.Text = "Item"
        '
        'txtTH_WONo
        '
        Me.txtTH_WONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_WONo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_WONo.EscCodeEnabled = False
        Me.txtTH_WONo.HelpCaption = Nothing
        Me.txtTH_WONo.HelpURL = Nothing
        Me.txtTH_WONo.Location = New System.Drawing.Point(66, 147)
        Me.txtTH_WONo.Name = "txtTH_WONo"
        Me.txtTH_WONo.ReadOnly = True
        Me.txtTH_WONo.Size = New System.Drawing.Size(159, 22)
        Me.txtTH_WONo.TabIndex = 45
        Me.txtTH_WONo.Tag_Validating = ""
        Me.txtTH_WONo.Text2 = ""
        '
        'txtTH_Qty
        '
        Me.txtTH_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_Qty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_Qty.EscCodeEnabled = False
        Me.txtTH_Qty.HelpCaption = Nothing
        Me.txtTH_Qty.HelpURL = Nothing
        Me.txtTH_Qty.Location = New System.Drawing.Point(66, 196)
        Me.txtTH_Qty.Name = "txtTH_Qty"
        Me.txtTH_Qty.ReadOnly = True
        Me.txtTH_Qty.Size = New System.Drawing.Size(89, 22)
        Me.txtTH_Qty.TabIndex = 44
        Me.txtTH_Qty.Tag_Validating = ""
        Me.txtTH_Qty.Text2 = ""
        '
        'txtTH_ItemNo
        '
        Me.txtTH_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_ItemNo.EscCodeEnabled = False
        Me.txtTH_ItemNo.HelpCaption = Nothing
        Me.txtTH_ItemNo.HelpURL = Nothing
        Me.txtTH_ItemNo.Location = New System.Drawing.Point(66, 171)
        Me.txtTH_ItemNo.Name = "txtTH_ItemNo"
        Me.txtTH_ItemNo.ReadOnly = True
        Me.txtTH_ItemNo.Size = New System.Drawing.Size(159, 22)
        Me.txtTH_ItemNo.TabIndex = 43
        Me.txtTH_ItemNo.Tag_Validating = ""
        Me.txtTH_ItemNo.Text2 = ""
        '
        'txtTH_SCPNo
        '
        Me.txtTH_SCPNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_SCPNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_SCPNo.EscCodeEnabled = False
        Me.txtTH_SCPNo.HelpCaption = Nothing
        Me.txtTH_SCPNo.HelpURL = Nothing
        Me.txtTH_SCPNo.Location = New System.Drawing.Point(66, 220)
        Me.txtTH_SCPNo.Name = "txtTH_SCPNo"
        Me.txtTH_SCPNo.ReadOnly = True
        Me.txtTH_SCPNo.Size = New System.Drawing.Size(159, 22)
        Me.txtTH_SCPNo.TabIndex = 42
        Me.txtTH_SCPNo.Tag_Validating = ""
        Me.txtTH_SCPNo.Text2 = ""
        '
        'lblTH_SCPType
        '
        Me.lblTH_SCPType.HelpCaption = Nothing
        Me.lblTH_SCPType.HelpURL = Nothing
        Me.lblTH_SCPType.Location = New System.Drawing.Point(7, 220)
        Me.lblTH_SCPType.Name = "lblTH_SCPType"
        Me.lblTH_SCPType.Size = New System.Drawing.Size(53, 22)
        Me.lblTH_SCPType.Text = "S/C/P #"
        '
        'lvwTH_Listview
        '
        Me.lvwTH_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwTH_Listview.FullRowSelect = True
        Me.lvwTH_Listview.Location = New System.Drawing.Point(0, 3)
        Me.lvwTH_Listview.Name = "lvwTH_Listview"
        Me.lvwTH_Listview.Size = New System.Drawing.Size(232, 138)
        Me.lvwTH_Listview.TabIndex = 41
        Me.lvwTH_Listview.View = System.Windows.Forms.View.Details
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
        Me.txtTSK_ScanQtyTotal.ShowInvalidNumericErrorMessage = True
        Me.txtTSK_ScanQtyTotal.Size = New System.Drawing.Size(47, 22)
        Me.txtTSK_ScanQtyTotal.TabIndex = 189
        Me.txtTSK_ScanQtyTotal.Tag_Validating = ""
        Me.txtTSK_ScanQtyTotal.Text2 = ""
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
        Me.cboTSK_ActionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboTSK_ActionMode.EscCodeEnabled = False
        Me.cboTSK_ActionMode.ForeColor = System.Drawing.Color.White
        Me.cboTSK_ActionMode.HelpCaption = Nothing
        Me.cboTSK_ActionMode.HelpURL = Nothing
        Me.cboTSK_ActionMode.Items.Add("Add Item")
        Me.cboTSK_ActionMode.Items.Add("Remove Item")
        Me.cboTSK_ActionMode.Location = New System.Drawing.Point(3, 105)
        Me.cboTSK_ActionMode.Name = "cboTSK_ActionMode"
        Me.cboTSK_ActionMode.Size = New System.Drawing.Size(100, 22)
        Me.cboTSK_ActionMode.TabIndex = 186
        Me.cboTSK_ActionMode.Tag_Validating = ""
        Me.cboTSK_ActionMode.Text2 = ""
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
        Me.txtTSK_SkuNo.Size = New System.Drawing.Size(173, 20)
        Me.txtTSK_SkuNo.TabIndex = 182
        Me.txtTSK_SkuNo.Tag_Validating = ""
        Me.txtTSK_SkuNo.Text2 = ""
        '
        'CsLabel37
        '
        Me.CsLabel37.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel37.HelpCaption = Nothing
        Me.CsLabel37.HelpURL = Nothing
        Me.CsLabel37.Location = New System.Drawing.Point(6, 3)
        Me.CsLabel37.Name = "CsLabel37"
        Me.CsLabel37.Size = New System.Drawing.Size(68, 22)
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
        Me.btnTSK_Attr.Size = New System.Drawing.Size(15, 19)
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
        Me.btnTSK_Details.Size = New System.Drawing.Size(15, 19)
        Me.btnTSK_Details.TabIndex = 152
        Me.btnTSK_Details.Text = "D"
        '
        'btnTSK_Header
        '
        Me.btnTSK_Header.BackColor = System.Drawing.Color.Gold
    End Sub
End Class
