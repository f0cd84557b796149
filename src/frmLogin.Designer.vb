<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Label1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.Label2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnCancel = New WMS_RF3_ControlLibrary.CSButton
        Me.btnLogin = New WMS_RF3_ControlLibrary.CSButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblAppInfo = New WMS_RF3_ControlLibrary.CSLabel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnSetup = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnExit = New WMS_RF3_ControlLibrary.CSButton
        Me.chkShowPassword = New System.Windows.Forms.CheckBox
        Me.txtUserID = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtUserPassword = New WMS_RF3_ControlLibrary.UpperCaseTextBox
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
        Me.MenuItem1.Text = "Setup"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Exit"
        '
        'Label1
        '
        Me.Label1.HelpCaption = Nothing
        Me.Label1.HelpURL = Nothing
        Me.Label1.Location = New System.Drawing.Point(19, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 22)
        Me.Label1.Text = "User ID"
        '
        'Label2
        '
        Me.Label2.HelpCaption = Nothing
        Me.Label2.HelpURL = Nothing
        Me.Label2.Location = New System.Drawing.Point(19, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 15)
        Me.Label2.Text = "Password"
        '
        'btnCancel
        '
        Me.btnCancel.HelpCaption = Nothing
        Me.btnCancel.HelpURL = Nothing
        Me.btnCancel.Location = New System.Drawing.Point(19, 60)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'btnLogin
        '
        Me.btnLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLogin.HelpCaption = Nothing
        Me.btnLogin.HelpURL = Nothing
        Me.btnLogin.Location = New System.Drawing.Point(125, 60)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(87, 25)
        Me.btnLogin.TabIndex = 5
        Me.btnLogin.Text = "Login"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 91)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(234, 67)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblAppInfo
        '
        Me.lblAppInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAppInfo.HelpCaption = Nothing
        Me.lblAppInfo.HelpURL = Nothing
        Me.lblAppInfo.Location = New System.Drawing.Point(3, 161)
        Me.lblAppInfo.Name = "lblAppInfo"
        Me.lblAppInfo.Size = New System.Drawing.Size(234, 106)
        Me.lblAppInfo.Text = "Version 3.1.26" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright 2008 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CYSAZO Solutions Pte Ltd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "www.cysazosolutions.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblAppInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelA
        '
        Me.PanelA.BackColor = System.Drawing.Color.Transparent
        Me.PanelA.Controls.Add(Me.btnSetup)
        Me.PanelA.Location = New System.Drawing.Point(0, 227)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(51, 40)
        '
        'btnSetup
        '
        Me.btnSetup.HelpCaption = Nothing
        Me.btnSetup.HelpURL = Nothing
        Me.btnSetup.Location = New System.Drawing.Point(0, 8)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(50, 25)
        Me.btnSetup.TabIndex = 6
        Me.btnSetup.Text = "Setup"
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.BackColor = System.Drawing.Color.Transparent
        Me.PanelB.Controls.Add(Me.btnExit)
        Me.PanelB.Location = New System.Drawing.Point(190, 227)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(51, 40)
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.HelpCaption = Nothing
        Me.btnExit.HelpURL = Nothing
        Me.btnExit.Location = New System.Drawing.Point(0, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(50, 25)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "Exit"
        '
        'chkShowPassword
        '
        Me.chkShowPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowPassword.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular)
        Me.chkShowPassword.Location = New System.Drawing.Point(216, 33)
        Me.chkShowPassword.Name = "chkShowPassword"
        Me.chkShowPassword.Size = New System.Drawing.Size(21, 21)
        Me.chkShowPassword.TabIndex = 8
        '
        'txtUserID
        '
        Me.txtUserID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserID.HelpCaption = Nothing
        Me.txtUserID.HelpURL = Nothing
        Me.txtUserID.Location = New System.Drawing.Point(98, 8)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(114, 21)
        Me.txtUserID.TabIndex = 9
        Me.txtUserID.Tag_Validating = ""
        '
        'txtUserPassword
        '
        Me.txtUserPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserPassword.HelpCaption = Nothing
        Me.txtUserPassword.HelpURL = Nothing
        Me.txtUserPassword.Location = New System.Drawing.Point(98, 33)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserPassword.Size = New System.Drawing.Size(114, 21)
        Me.txtUserPassword.TabIndex = 10
        Me.txtUserPassword.Tag_Validating = ""
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.chkShowPassword)
        Me.Controls.Add(Me.PanelB)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.lblAppInfo)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtUserID)
        Me.Controls.Add(Me.txtUserPassword)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.Text = "WMS RF Login"
        Me.PanelA.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnCancel As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnLogin As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblAppInfo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents chkShowPassword As System.Windows.Forms.CheckBox
    Friend WithEvents txtUserID As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtUserPassword As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnSetup As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnExit As WMS_RF3_ControlLibrary.CSButton
End Class
