<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGS1Scanner
    Inherits WMS_RF3_ControlLibrary.CSForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.lblScan = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtScan = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblIsGS1 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.lblGTIN01 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtGTIN01 = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblGTIN02 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtGTIN02 = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblItemNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtItemNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblSerialNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtSerialNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblPalletNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtPalletNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblCartonNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtCartonNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Clear"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = ""
        '
        'lblScan
        '
        Me.lblScan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblScan.HelpCaption = Nothing
        Me.lblScan.HelpURL = Nothing
        Me.lblScan.Location = New System.Drawing.Point(3, 4)
        Me.lblScan.Name = "lblScan"
        Me.lblScan.Size = New System.Drawing.Size(230, 18)
        Me.lblScan.Text = "Scan barcode"
        '
        'txtScan
        '
        Me.txtScan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtScan.HelpCaption = Nothing
        Me.txtScan.HelpURL = Nothing
        Me.txtScan.EscCodeEnabled = False
        Me.txtScan.Tag_Validating = ""
        Me.txtScan.Location = New System.Drawing.Point(3, 24)
        Me.txtScan.Name = "txtScan"
        Me.txtScan.Size = New System.Drawing.Size(233, 21)
        Me.txtScan.TabIndex = 1
        '
        'lblIsGS1
        '
        Me.lblIsGS1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblIsGS1.HelpCaption = Nothing
        Me.lblIsGS1.HelpURL = Nothing
        Me.lblIsGS1.Location = New System.Drawing.Point(3, 50)
        Me.lblIsGS1.Name = "lblIsGS1"
        Me.lblIsGS1.Size = New System.Drawing.Size(230, 18)
        '
        'lblGTIN01
        '
        Me.lblGTIN01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblGTIN01.HelpCaption = Nothing
        Me.lblGTIN01.HelpURL = Nothing
        Me.lblGTIN01.Location = New System.Drawing.Point(3, 72)
        Me.lblGTIN01.Name = "lblGTIN01"
        Me.lblGTIN01.Size = New System.Drawing.Size(70, 20)
        Me.lblGTIN01.Text = "GTIN (01)"
        '
        'txtGTIN01
        '
        Me.txtGTIN01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtGTIN01.HelpCaption = Nothing
        Me.txtGTIN01.HelpURL = Nothing
        Me.txtGTIN01.EscCodeEnabled = False
        Me.txtGTIN01.Tag_Validating = ""
        Me.txtGTIN01.ReadOnly = True
        Me.txtGTIN01.Location = New System.Drawing.Point(76, 70)
        Me.txtGTIN01.Name = "txtGTIN01"
        Me.txtGTIN01.Size = New System.Drawing.Size(160, 21)
        Me.txtGTIN01.TabIndex = 4
        '
        'lblGTIN02
        '
        Me.lblGTIN02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblGTIN02.HelpCaption = Nothing
        Me.lblGTIN02.HelpURL = Nothing
        Me.lblGTIN02.Location = New System.Drawing.Point(3, 96)
        Me.lblGTIN02.Name = "lblGTIN02"
        Me.lblGTIN02.Size = New System.Drawing.Size(70, 20)
        Me.lblGTIN02.Text = "GTIN (02)"
        '
        'txtGTIN02
        '
        Me.txtGTIN02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtGTIN02.HelpCaption = Nothing
        Me.txtGTIN02.HelpURL = Nothing
        Me.txtGTIN02.EscCodeEnabled = False
        Me.txtGTIN02.Tag_Validating = ""
        Me.txtGTIN02.ReadOnly = True
        Me.txtGTIN02.Location = New System.Drawing.Point(76, 94)
        Me.txtGTIN02.Name = "txtGTIN02"
        Me.txtGTIN02.Size = New System.Drawing.Size(160, 21)
        Me.txtGTIN02.TabIndex = 6
        '
        'lblItemNo
        '
        Me.lblItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblItemNo.HelpCaption = Nothing
        Me.lblItemNo.HelpURL = Nothing
        Me.lblItemNo.Location = New System.Drawing.Point(3, 120)
        Me.lblItemNo.Name = "lblItemNo"
        Me.lblItemNo.Size = New System.Drawing.Size(70, 20)
        Me.lblItemNo.Text = "Item No"
        '
        'txtItemNo
        '
        Me.txtItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtItemNo.HelpCaption = Nothing
        Me.txtItemNo.HelpURL = Nothing
        Me.txtItemNo.EscCodeEnabled = False
        Me.txtItemNo.Tag_Validating = ""
        Me.txtItemNo.ReadOnly = True
        Me.txtItemNo.Location = New System.Drawing.Point(76, 118)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(160, 21)
        Me.txtItemNo.TabIndex = 8
        '
        'lblSerialNo
        '
        Me.lblSerialNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblSerialNo.HelpCaption = Nothing
        Me.lblSerialNo.HelpURL = Nothing
        Me.lblSerialNo.Location = New System.Drawing.Point(3, 144)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.Size = New System.Drawing.Size(70, 20)
        Me.lblSerialNo.Text = "Serial (21)"
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtSerialNo.HelpCaption = Nothing
        Me.txtSerialNo.HelpURL = Nothing
        Me.txtSerialNo.EscCodeEnabled = False
        Me.txtSerialNo.Tag_Validating = ""
        Me.txtSerialNo.ReadOnly = True
        Me.txtSerialNo.Location = New System.Drawing.Point(76, 142)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(160, 21)
        Me.txtSerialNo.TabIndex = 10
        '
        'lblPalletNo
        '
        Me.lblPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblPalletNo.HelpCaption = Nothing
        Me.lblPalletNo.HelpURL = Nothing
        Me.lblPalletNo.Location = New System.Drawing.Point(3, 168)
        Me.lblPalletNo.Name = "lblPalletNo"
        Me.lblPalletNo.Size = New System.Drawing.Size(70, 20)
        Me.lblPalletNo.Text = "SSCC (00)"
        '
        'txtPalletNo
        '
        Me.txtPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtPalletNo.HelpCaption = Nothing
        Me.txtPalletNo.HelpURL = Nothing
        Me.txtPalletNo.EscCodeEnabled = False
        Me.txtPalletNo.Tag_Validating = ""
        Me.txtPalletNo.ReadOnly = True
        Me.txtPalletNo.Location = New System.Drawing.Point(76, 166)
        Me.txtPalletNo.Name = "txtPalletNo"
        Me.txtPalletNo.Size = New System.Drawing.Size(160, 21)
        Me.txtPalletNo.TabIndex = 12
        '
        'lblCartonNo
        '
        Me.lblCartonNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblCartonNo.HelpCaption = Nothing
        Me.lblCartonNo.HelpURL = Nothing
        Me.lblCartonNo.Location = New System.Drawing.Point(3, 192)
        Me.lblCartonNo.Name = "lblCartonNo"
        Me.lblCartonNo.Size = New System.Drawing.Size(70, 20)
        Me.lblCartonNo.Text = "Carton"
        '
        'txtCartonNo
        '
        Me.txtCartonNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtCartonNo.HelpCaption = Nothing
        Me.txtCartonNo.HelpURL = Nothing
        Me.txtCartonNo.EscCodeEnabled = False
        Me.txtCartonNo.Tag_Validating = ""
        Me.txtCartonNo.ReadOnly = True
        Me.txtCartonNo.Location = New System.Drawing.Point(76, 190)
        Me.txtCartonNo.Name = "txtCartonNo"
        Me.txtCartonNo.Size = New System.Drawing.Size(160, 21)
        Me.txtCartonNo.TabIndex = 14
        '
        'PanelA
        '
        Me.PanelA.Location = New System.Drawing.Point(0, 244)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(60, 22)
        '
        'PanelB
        '
        Me.PanelB.Location = New System.Drawing.Point(180, 244)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(60, 22)
        '
        'frmGS1Scanner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblScan)
        Me.Controls.Add(Me.txtScan)
        Me.Controls.Add(Me.lblIsGS1)
        Me.Controls.Add(Me.lblGTIN01)
        Me.Controls.Add(Me.txtGTIN01)
        Me.Controls.Add(Me.lblGTIN02)
        Me.Controls.Add(Me.txtGTIN02)
        Me.Controls.Add(Me.lblItemNo)
        Me.Controls.Add(Me.txtItemNo)
        Me.Controls.Add(Me.lblSerialNo)
        Me.Controls.Add(Me.txtSerialNo)
        Me.Controls.Add(Me.lblPalletNo)
        Me.Controls.Add(Me.txtPalletNo)
        Me.Controls.Add(Me.lblCartonNo)
        Me.Controls.Add(Me.txtCartonNo)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmGS1Scanner"
        Me.Text = "GS1-128"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents lblScan As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtScan As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblIsGS1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblGTIN01 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtGTIN01 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblGTIN02 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtGTIN02 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblItemNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtItemNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblSerialNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtSerialNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblPalletNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtPalletNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblCartonNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtCartonNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
