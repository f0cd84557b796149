<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPutaway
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.txtPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnFindLocation = New System.Windows.Forms.Button()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.btnClear = New WMS_RF3_ControlLibrary.CSButton()
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.btnDetails = New WMS_RF3_ControlLibrary.CSButton()
        Me.btnPalletNo = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnPutaway = New System.Windows.Forms.Button()
        Me.txtLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblActualLocation = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtSuggestedLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblSuggestedLocation = New WMS_RF3_ControlLibrary.CSLabel()
        Me.btnClient = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtClient = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.PanelA.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        Me.MenuItem2.Text = "Pallet Contents"
        '
        'txtPalletNo
        '
        Me.txtPalletNo.EscCodeEnabled = False
        Me.txtPalletNo.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.txtPalletNo.HelpCaption = Nothing
        Me.txtPalletNo.HelpURL = Nothing
        Me.txtPalletNo.Location = New System.Drawing.Point(8, 30)
        Me.txtPalletNo.Name = "txtPalletNo"
        Me.txtPalletNo.Size = New System.Drawing.Size(229, 32)
        Me.txtPalletNo.TabIndex = 1
        Me.txtPalletNo.Tag_Validating = ""
        Me.txtPalletNo.Text = "CTN456789012345678"
        Me.txtPalletNo.Text2 = "CTN456789012345678"
        '
        'btnFindLocation
        '
        Me.btnFindLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnFindLocation.Location = New System.Drawing.Point(73, 68)
        Me.btnFindLocation.Name = "btnFindLocation"
        Me.btnFindLocation.Size = New System.Drawing.Size(98, 22)
        Me.btnFindLocation.TabIndex = 2
        Me.btnFindLocation.Text = "Find Location"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnClear)
        Me.PanelA.Location = New System.Drawing.Point(4, 234)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(65, 31)
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClear.HelpCaption = Nothing
        Me.btnClear.HelpURL = Nothing
        Me.btnClear.Location = New System.Drawing.Point(0, 2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(49, 26)
        Me.btnClear.TabIndex = 22
        Me.btnClear.Text = "Clear"
        '
        'PanelB
        '
        Me.PanelB.Controls.Add(Me.btnDetails)
        Me.PanelB.Location = New System.Drawing.Point(184, 234)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(56, 31)
        '
        'btnDetails
        '
        Me.btnDetails.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnDetails.HelpCaption = Nothing
        Me.btnDetails.HelpURL = Nothing
        Me.btnDetails.Location = New System.Drawing.Point(0, 2)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(49, 26)
        Me.btnDetails.TabIndex = 23
        Me.btnDetails.Text = "Details"
        '
        'btnPalletNo
        '
        Me.btnPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnPalletNo.Location = New System.Drawing.Point(8, 3)
        Me.btnPalletNo.Name = "btnPalletNo"
        Me.btnPalletNo.Size = New System.Drawing.Size(79, 20)
        Me.btnPalletNo.TabIndex = 24
        Me.btnPalletNo.Text = "Pallet #"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnPutaway)
        Me.Panel1.Controls.Add(Me.txtLocation)
        Me.Panel1.Controls.Add(Me.lblActualLocation)
        Me.Panel1.Controls.Add(Me.txtSuggestedLocation)
        Me.Panel1.Controls.Add(Me.lblSuggestedLocation)
        Me.Panel1.Location = New System.Drawing.Point(0, 105)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(239, 99)
        '
        'btnPutaway
        '
        Me.btnPutaway.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnPutaway.Location = New System.Drawing.Point(71, 69)
        Me.btnPutaway.Name = "btnPutaway"
        Me.btnPutaway.Size = New System.Drawing.Size(97, 26)
        Me.btnPutaway.TabIndex = 25
        Me.btnPutaway.Text = "Putaway"
        '
        'txtLocation
        '
        Me.txtLocation.BackColor = System.Drawing.Color.White
        Me.txtLocation.EscCodeEnabled = False
        Me.txtLocation.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtLocation.HelpCaption = Nothing
        Me.txtLocation.HelpURL = Nothing
        Me.txtLocation.Location = New System.Drawing.Point(71, 37)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(161, 26)
        Me.txtLocation.TabIndex = 0
        Me.txtLocation.Tag_Validating = ""
        Me.txtLocation.Text = "AA010203"
        Me.txtLocation.Text2 = "AA010203"
        '
        'lblActualLocation
        '
        Me.lblActualLocation.HelpCaption = Nothing
        Me.lblActualLocation.HelpURL = Nothing
        Me.lblActualLocation.Location = New System.Drawing.Point(5, 37)
        Me.lblActualLocation.Name = "lblActualLocation"
        Me.lblActualLocation.Size = New System.Drawing.Size(65, 32)
        Me.lblActualLocation.Text = "Actual Location"
        '
        'txtSuggestedLocation
        '
        Me.txtSuggestedLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSuggestedLocation.EscCodeEnabled = False
        Me.txtSuggestedLocation.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.txtSuggestedLocation.HelpCaption = Nothing
        Me.txtSuggestedLocation.HelpURL = Nothing
        Me.txtSuggestedLocation.Location = New System.Drawing.Point(71, 5)
        Me.txtSuggestedLocation.Name = "txtSuggestedLocation"
        Me.txtSuggestedLocation.Size = New System.Drawing.Size(161, 26)
        Me.txtSuggestedLocation.TabIndex = 23
        Me.txtSuggestedLocation.Tag_Validating = ""
        Me.txtSuggestedLocation.Text = "AA010203"
        Me.txtSuggestedLocation.Text2 = "AA010203"
        '
        'lblSuggestedLocation
        '
        Me.lblSuggestedLocation.HelpCaption = Nothing
        Me.lblSuggestedLocation.HelpURL = Nothing
        Me.lblSuggestedLocation.Location = New System.Drawing.Point(3, 5)
        Me.lblSuggestedLocation.Name = "lblSuggestedLocation"
        Me.lblSuggestedLocation.Size = New System.Drawing.Size(65, 32)
        Me.lblSuggestedLocation.Text = "Suggested Location"
        '
        'btnClient
        '
        Me.btnClient.BackColor = System.Drawing.Color.Red
        Me.btnClient.Enabled = False
        Me.btnClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClient.HelpCaption = Nothing
        Me.btnClient.HelpURL = Nothing
        Me.btnClient.Location = New System.Drawing.Point(97, 3)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(65, 20)
        Me.btnClient.TabIndex = 28
        Me.btnClient.Text = "Client"
        Me.btnClient.Visible = False
        '
        'txtClient
        '
        Me.txtClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClient.BackColor = System.Drawing.Color.Red
        Me.txtClient.Enabled = False
        Me.txtClient.EscCodeEnabled = False
        Me.txtClient.HelpCaption = Nothing
        Me.txtClient.HelpURL = Nothing
        Me.txtClient.Location = New System.Drawing.Point(168, 3)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(65, 21)
        Me.txtClient.TabIndex = 0
        Me.txtClient.Tag_Validating = ""
        Me.txtClient.Text2 = ""
        Me.txtClient.Visible = False
        '
        'frmPutaway
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnPalletNo)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelB)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.btnFindLocation)
        Me.Controls.Add(Me.txtPalletNo)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPutaway"
        Me.Text = "Putaway"
        Me.PanelA.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnFindLocation As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents btnClear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnPalletNo As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPutaway As System.Windows.Forms.Button
    Friend WithEvents txtLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblActualLocation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtSuggestedLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblSuggestedLocation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
End Class
