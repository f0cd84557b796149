Partial Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'CsLabel5
        '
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
        '
        'tabAttribute2
        '
        Me.tabAttribute2.Controls.Add(Me.chkA2_Acknowledge)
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
        Me.txtA2_PPQQty.AllowSpace = False
        Me.txtA2_PPQQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtA2_PPQPacking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtA3_UDF5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtA3_UDF4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtA3_UDF3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtA3_UDF2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.txtA3_UDF1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
    End Sub

End Class
