<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelocateQtyRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnClear = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.btnClient = New WMS_RF3_ControlLibrary.CSButton
        Me.lblCurrentLocation = New WMS_RF3_ControlLibrary.CSLabel
        Me.lblNewLocation = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnRelocate = New WMS_RF3_ControlLibrary.CSButton
        Me.Label1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtStatusMessage = New WMS_RF3_ControlLibrary.CSTextBox
        Me.chkGrade = New System.Windows.Forms.CheckBox
        Me.btnGrade = New WMS_RF3_ControlLibrary.CSButton
        Me.txtGrade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtWarehouse = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtNewLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtCurrentLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtClient = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnPalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.chkPrintLabel = New System.Windows.Forms.CheckBox
        Me.PanelA.SuspendLayout()
        Me.PanelB.SuspendLayout()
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
        Me.MenuItem2.Text = "Details"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnClear)
        Me.PanelA.Location = New System.Drawing.Point(9, 235)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(62, 31)
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClear.HelpCaption = Nothing
        Me.btnClear.HelpURL = Nothing
        Me.btnClear.Location = New System.Drawing.Point(3, 2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(50, 26)
        Me.btnClear.TabIndex = 21
        Me.btnClear.Text = "Clear"
        '
        'PanelB
        '
        Me.PanelB.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.PanelB.Controls.Add(Me.btnDetails)
        Me.PanelB.Location = New System.Drawing.Point(180, 235)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(56, 31)
        '
        'btnDetails
        '
        Me.btnDetails.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnDetails.HelpCaption = Nothing
        Me.btnDetails.HelpURL = Nothing
        Me.btnDetails.Location = New System.Drawing.Point(4, 2)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(49, 26)
        Me.btnDetails.TabIndex = 23
        Me.btnDetails.Text = "Details"
        '
        'btnClient
        '
        Me.btnClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClient.HelpCaption = Nothing
        Me.btnClient.HelpURL = Nothing
        Me.btnClient.Location = New System.Drawing.Point(5, 3)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(65, 20)
        Me.btnClient.TabIndex = 26
        Me.btnClient.Text = "Client"
        '
        'lblCurrentLocation
        '
        Me.lblCurrentLocation.HelpCaption = Nothing
        Me.lblCurrentLocation.HelpURL = Nothing
        Me.lblCurrentLocation.Location = New System.Drawing.Point(3, 74)
        Me.lblCurrentLocation.Name = "lblCurrentLocation"
        Me.lblCurrentLocation.Size = New System.Drawing.Size(74, 21)
        Me.lblCurrentLocation.Text = "Current Loc"
        '
        'lblNewLocation
        '
        Me.lblNewLocation.HelpCaption = Nothing
        Me.lblNewLocation.HelpURL = Nothing
        Me.lblNewLocation.Location = New System.Drawing.Point(5, 100)
        Me.lblNewLocation.Name = "lblNewLocation"
        Me.lblNewLocation.Size = New System.Drawing.Size(74, 21)
        Me.lblNewLocation.Text = "New Loc"
        '
        'btnRelocate
        '
        Me.btnRelocate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRelocate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnRelocate.HelpCaption = Nothing
        Me.btnRelocate.HelpURL = Nothing
        Me.btnRelocate.Location = New System.Drawing.Point(162, 150)
        Me.btnRelocate.Name = "btnRelocate"
        Me.btnRelocate.Size = New System.Drawing.Size(74, 26)
        Me.btnRelocate.TabIndex = 5
        Me.btnRelocate.Text = "Relocate"
        '
        'Label1
        '
        Me.Label1.HelpCaption = Nothing
        Me.Label1.HelpURL = Nothing
        Me.Label1.Location = New System.Drawing.Point(3, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 21)
        Me.Label1.Text = "Warehouse"
        '
        'txtStatusMessage
        '
        Me.txtStatusMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtStatusMessage.HelpCaption = Nothing
        Me.txtStatusMessage.HelpURL = Nothing
        Me.txtStatusMessage.Location = New System.Drawing.Point(9, 180)
        Me.txtStatusMessage.Multiline = True
        Me.txtStatusMessage.Name = "txtStatusMessage"
        Me.txtStatusMessage.ReadOnly = True
        Me.txtStatusMessage.Size = New System.Drawing.Size(227, 48)
        Me.txtStatusMessage.TabIndex = 68
        Me.txtStatusMessage.Tag_Validating = ""
        '
        'chkGrade
        '
        Me.chkGrade.Location = New System.Drawing.Point(5, 125)
        Me.chkGrade.Name = "chkGrade"
        Me.chkGrade.Size = New System.Drawing.Size(23, 20)
        Me.chkGrade.TabIndex = 75
        '
        'btnGrade
        '
        Me.btnGrade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnGrade.HelpCaption = Nothing
        Me.btnGrade.HelpURL = Nothing
        Me.btnGrade.Location = New System.Drawing.Point(34, 125)
        Me.btnGrade.Name = "btnGrade"
        Me.btnGrade.Size = New System.Drawing.Size(45, 20)
        Me.btnGrade.TabIndex = 84
        Me.btnGrade.Text = "Grade"
        '
        'txtGrade
        '
        Me.txtGrade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGrade.BackColor = System.Drawing.Color.White
        Me.txtGrade.HelpCaption = Nothing
        Me.txtGrade.HelpURL = Nothing
        Me.txtGrade.Location = New System.Drawing.Point(85, 125)
        Me.txtGrade.Name = "txtGrade"
        Me.txtGrade.Size = New System.Drawing.Size(152, 21)
        Me.txtGrade.TabIndex = 83
        Me.txtGrade.Tag_Validating = ""
        '
        'txtWarehouse
        '
        Me.txtWarehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtWarehouse.HelpCaption = Nothing
        Me.txtWarehouse.HelpURL = Nothing
        Me.txtWarehouse.Location = New System.Drawing.Point(83, 50)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(153, 21)
        Me.txtWarehouse.TabIndex = 2
        Me.txtWarehouse.Tag_Validating = ""
        '
        'txtNewLocation
        '
        Me.txtNewLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNewLocation.HelpCaption = Nothing
        Me.txtNewLocation.HelpURL = Nothing
        Me.txtNewLocation.Location = New System.Drawing.Point(84, 100)
        Me.txtNewLocation.Name = "txtNewLocation"
        Me.txtNewLocation.Size = New System.Drawing.Size(153, 21)
        Me.txtNewLocation.TabIndex = 4
        Me.txtNewLocation.Tag_Validating = ""
        '
        'txtCurrentLocation
        '
        Me.txtCurrentLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCurrentLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCurrentLocation.HelpCaption = Nothing
        Me.txtCurrentLocation.HelpURL = Nothing
        Me.txtCurrentLocation.Location = New System.Drawing.Point(83, 74)
        Me.txtCurrentLocation.Name = "txtCurrentLocation"
        Me.txtCurrentLocation.ReadOnly = True
        Me.txtCurrentLocation.Size = New System.Drawing.Size(153, 21)
        Me.txtCurrentLocation.TabIndex = 3
        Me.txtCurrentLocation.Tag_Validating = ""
        '
        'txtPalletNo
        '
        Me.txtPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPalletNo.BackColor = System.Drawing.Color.White
        Me.txtPalletNo.HelpCaption = Nothing
        Me.txtPalletNo.HelpURL = Nothing
        Me.txtPalletNo.Location = New System.Drawing.Point(83, 25)
        Me.txtPalletNo.Name = "txtPalletNo"
        Me.txtPalletNo.Size = New System.Drawing.Size(153, 21)
        Me.txtPalletNo.TabIndex = 1
        Me.txtPalletNo.Tag_Validating = ""
        '
        'txtClient
        '
        Me.txtClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClient.HelpCaption = Nothing
        Me.txtClient.HelpURL = Nothing
        Me.txtClient.Location = New System.Drawing.Point(84, 3)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(153, 21)
        Me.txtClient.TabIndex = 0
        Me.txtClient.Tag_Validating = ""
        '
        'btnPalletNo
        '
        Me.btnPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnPalletNo.HelpCaption = Nothing
        Me.btnPalletNo.HelpURL = Nothing
        Me.btnPalletNo.Location = New System.Drawing.Point(5, 25)
        Me.btnPalletNo.Name = "btnPalletNo"
        Me.btnPalletNo.Size = New System.Drawing.Size(65, 20)
        Me.btnPalletNo.TabIndex = 91
        Me.btnPalletNo.Text = "Pallet"
        '
        'chkPrintLabel
        '
        Me.chkPrintLabel.Location = New System.Drawing.Point(5, 154)
        Me.chkPrintLabel.Name = "chkPrintLabel"
        Me.chkPrintLabel.Size = New System.Drawing.Size(116, 19)
        Me.chkPrintLabel.TabIndex = 99
        Me.chkPrintLabel.Text = "Print Label"
        '
        'frmRelocateQtyRALVIMEX_WELTAVEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.chkPrintLabel)
        Me.Controls.Add(Me.btnPalletNo)
        Me.Controls.Add(Me.btnGrade)
        Me.Controls.Add(Me.txtGrade)
        Me.Controls.Add(Me.chkGrade)
        Me.Controls.Add(Me.txtStatusMessage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtWarehouse)
        Me.Controls.Add(Me.btnRelocate)
        Me.Controls.Add(Me.lblNewLocation)
        Me.Controls.Add(Me.txtNewLocation)
        Me.Controls.Add(Me.lblCurrentLocation)
        Me.Controls.Add(Me.txtCurrentLocation)
        Me.Controls.Add(Me.txtPalletNo)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.PanelB)
        Me.Controls.Add(Me.PanelA)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmRelocateQtyRALVIMEX_WELTAVEX"
        Me.Text = "Relocate Qty"
        Me.PanelA.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents btnClear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtCurrentLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblCurrentLocation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtNewLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblNewLocation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnRelocate As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtWarehouse As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtStatusMessage As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents chkGrade As System.Windows.Forms.CheckBox
    Friend WithEvents txtGrade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnGrade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents chkPrintLabel As System.Windows.Forms.CheckBox
End Class
