<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelocateCartonRALVIMEX_WELTAVEX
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
        Me.btnClient = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtClient = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblCartonNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblCurrent = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtCurrentLocation = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.txtCurrentPalletNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblDestPalletNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtDestPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnNewPallet = New WMS_RF3_ControlLibrary.CSButton()
        Me.lblDestLocation = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtDestLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.chkGrade = New System.Windows.Forms.CheckBox()
        Me.txtGrade = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnGrade = New WMS_RF3_ControlLibrary.CSButton()
        Me.btnRelocate = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtStatusMessage = New WMS_RF3_ControlLibrary.MultiLineTextBox()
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
        Me.MenuItem2.Text = "Relocate"
        '
        'btnClient
        '
        Me.btnClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClient.HelpCaption = Nothing
        Me.btnClient.HelpURL = Nothing
        Me.btnClient.Location = New System.Drawing.Point(3, 4)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(70, 20)
        Me.btnClient.TabIndex = 0
        Me.btnClient.Text = "Client"
        '
        'txtClient
        '
        Me.txtClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtClient.HelpCaption = Nothing
        Me.txtClient.HelpURL = Nothing
        Me.txtClient.EscCodeEnabled = False
        Me.txtClient.Tag_Validating = ""
        Me.txtClient.Location = New System.Drawing.Point(76, 4)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(160, 21)
        Me.txtClient.TabIndex = 1
        '
        'lblCartonNo
        '
        Me.lblCartonNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblCartonNo.HelpCaption = Nothing
        Me.lblCartonNo.HelpURL = Nothing
        Me.lblCartonNo.Location = New System.Drawing.Point(3, 30)
        Me.lblCartonNo.Name = "lblCartonNo"
        Me.lblCartonNo.Size = New System.Drawing.Size(70, 20)
        Me.lblCartonNo.Text = "Carton No"
        '
        'txtCartonNo
        '
        Me.txtCartonNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtCartonNo.HelpCaption = Nothing
        Me.txtCartonNo.HelpURL = Nothing
        Me.txtCartonNo.EscCodeEnabled = False
        Me.txtCartonNo.Tag_Validating = ""
        Me.txtCartonNo.Location = New System.Drawing.Point(76, 28)
        Me.txtCartonNo.Name = "txtCartonNo"
        Me.txtCartonNo.Size = New System.Drawing.Size(160, 21)
        Me.txtCartonNo.TabIndex = 3
        '
        'lblCurrent
        '
        Me.lblCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblCurrent.HelpCaption = Nothing
        Me.lblCurrent.HelpURL = Nothing
        Me.lblCurrent.Location = New System.Drawing.Point(3, 54)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(70, 20)
        Me.lblCurrent.Text = "Now in"
        '
        'txtCurrentLocation
        '
        Me.txtCurrentLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtCurrentLocation.HelpCaption = Nothing
        Me.txtCurrentLocation.HelpURL = Nothing
        Me.txtCurrentLocation.EscCodeEnabled = False
        Me.txtCurrentLocation.Tag_Validating = ""
        Me.txtCurrentLocation.ReadOnly = True
        Me.txtCurrentLocation.Location = New System.Drawing.Point(76, 52)
        Me.txtCurrentLocation.Name = "txtCurrentLocation"
        Me.txtCurrentLocation.Size = New System.Drawing.Size(80, 21)
        Me.txtCurrentLocation.TabIndex = 5
        '
        'txtCurrentPalletNo
        '
        Me.txtCurrentPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtCurrentPalletNo.HelpCaption = Nothing
        Me.txtCurrentPalletNo.HelpURL = Nothing
        Me.txtCurrentPalletNo.EscCodeEnabled = False
        Me.txtCurrentPalletNo.Tag_Validating = ""
        Me.txtCurrentPalletNo.ReadOnly = True
        Me.txtCurrentPalletNo.Location = New System.Drawing.Point(160, 52)
        Me.txtCurrentPalletNo.Name = "txtCurrentPalletNo"
        Me.txtCurrentPalletNo.Size = New System.Drawing.Size(76, 21)
        Me.txtCurrentPalletNo.TabIndex = 6
        '
        'lblDestPalletNo
        '
        Me.lblDestPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblDestPalletNo.HelpCaption = Nothing
        Me.lblDestPalletNo.HelpURL = Nothing
        Me.lblDestPalletNo.Location = New System.Drawing.Point(3, 80)
        Me.lblDestPalletNo.Name = "lblDestPalletNo"
        Me.lblDestPalletNo.Size = New System.Drawing.Size(70, 20)
        Me.lblDestPalletNo.Text = "To Pallet"
        '
        'txtDestPalletNo
        '
        Me.txtDestPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtDestPalletNo.HelpCaption = Nothing
        Me.txtDestPalletNo.HelpURL = Nothing
        Me.txtDestPalletNo.EscCodeEnabled = False
        Me.txtDestPalletNo.Tag_Validating = ""
        Me.txtDestPalletNo.Location = New System.Drawing.Point(76, 78)
        Me.txtDestPalletNo.Name = "txtDestPalletNo"
        Me.txtDestPalletNo.Size = New System.Drawing.Size(110, 21)
        Me.txtDestPalletNo.TabIndex = 8
        '
        'btnNewPallet
        '
        Me.btnNewPallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnNewPallet.HelpCaption = Nothing
        Me.btnNewPallet.HelpURL = Nothing
        Me.btnNewPallet.Location = New System.Drawing.Point(190, 78)
        Me.btnNewPallet.Name = "btnNewPallet"
        Me.btnNewPallet.Size = New System.Drawing.Size(46, 21)
        Me.btnNewPallet.TabIndex = 9
        Me.btnNewPallet.Text = "New"
        '
        'lblDestLocation
        '
        Me.lblDestLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblDestLocation.HelpCaption = Nothing
        Me.lblDestLocation.HelpURL = Nothing
        Me.lblDestLocation.Location = New System.Drawing.Point(3, 104)
        Me.lblDestLocation.Name = "lblDestLocation"
        Me.lblDestLocation.Size = New System.Drawing.Size(70, 20)
        Me.lblDestLocation.Text = "Location"
        '
        'txtDestLocation
        '
        Me.txtDestLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtDestLocation.HelpCaption = Nothing
        Me.txtDestLocation.HelpURL = Nothing
        Me.txtDestLocation.EscCodeEnabled = False
        Me.txtDestLocation.Tag_Validating = ""
        Me.txtDestLocation.Location = New System.Drawing.Point(76, 102)
        Me.txtDestLocation.Name = "txtDestLocation"
        Me.txtDestLocation.Size = New System.Drawing.Size(160, 21)
        Me.txtDestLocation.TabIndex = 11
        '
        'chkGrade
        '
        Me.chkGrade.Location = New System.Drawing.Point(3, 128)
        Me.chkGrade.Name = "chkGrade"
        Me.chkGrade.Size = New System.Drawing.Size(70, 20)
        Me.chkGrade.TabIndex = 12
        Me.chkGrade.Text = "Grade"
        '
        'txtGrade
        '
        Me.txtGrade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtGrade.HelpCaption = Nothing
        Me.txtGrade.HelpURL = Nothing
        Me.txtGrade.EscCodeEnabled = False
        Me.txtGrade.Tag_Validating = ""
        Me.txtGrade.Location = New System.Drawing.Point(76, 126)
        Me.txtGrade.Name = "txtGrade"
        Me.txtGrade.Size = New System.Drawing.Size(110, 21)
        Me.txtGrade.TabIndex = 13
        '
        'btnGrade
        '
        Me.btnGrade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnGrade.HelpCaption = Nothing
        Me.btnGrade.HelpURL = Nothing
        Me.btnGrade.Location = New System.Drawing.Point(190, 126)
        Me.btnGrade.Name = "btnGrade"
        Me.btnGrade.Size = New System.Drawing.Size(46, 21)
        Me.btnGrade.TabIndex = 14
        Me.btnGrade.Text = "..."
        '
        'btnRelocate
        '
        Me.btnRelocate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnRelocate.HelpCaption = Nothing
        Me.btnRelocate.HelpURL = Nothing
        Me.btnRelocate.Location = New System.Drawing.Point(166, 152)
        Me.btnRelocate.Name = "btnRelocate"
        Me.btnRelocate.Size = New System.Drawing.Size(70, 22)
        Me.btnRelocate.TabIndex = 15
        Me.btnRelocate.Text = "Relocate"
        '
        'txtStatusMessage
        '
        Me.txtStatusMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtStatusMessage.HelpCaption = Nothing
        Me.txtStatusMessage.HelpURL = Nothing
        Me.txtStatusMessage.EscCodeEnabled = False
        Me.txtStatusMessage.Tag_Validating = ""
        Me.txtStatusMessage.ReadOnly = True
        Me.txtStatusMessage.Location = New System.Drawing.Point(0, 180)
        Me.txtStatusMessage.Name = "txtStatusMessage"
        Me.txtStatusMessage.Size = New System.Drawing.Size(240, 56)
        Me.txtStatusMessage.TabIndex = 16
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
        'frmRelocateCartonRALVIMEX_WELTAVEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.lblCartonNo)
        Me.Controls.Add(Me.txtCartonNo)
        Me.Controls.Add(Me.lblCurrent)
        Me.Controls.Add(Me.txtCurrentLocation)
        Me.Controls.Add(Me.txtCurrentPalletNo)
        Me.Controls.Add(Me.lblDestPalletNo)
        Me.Controls.Add(Me.txtDestPalletNo)
        Me.Controls.Add(Me.btnNewPallet)
        Me.Controls.Add(Me.lblDestLocation)
        Me.Controls.Add(Me.txtDestLocation)
        Me.Controls.Add(Me.chkGrade)
        Me.Controls.Add(Me.txtGrade)
        Me.Controls.Add(Me.btnGrade)
        Me.Controls.Add(Me.btnRelocate)
        Me.Controls.Add(Me.txtStatusMessage)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmRelocateCartonRALVIMEX_WELTAVEX"
        Me.Text = "Relocate Carton"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblCartonNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblCurrent As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtCurrentLocation As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtCurrentPalletNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblDestPalletNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtDestPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnNewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblDestLocation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtDestLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents chkGrade As System.Windows.Forms.CheckBox
    Friend WithEvents txtGrade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnGrade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnRelocate As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtStatusMessage As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
