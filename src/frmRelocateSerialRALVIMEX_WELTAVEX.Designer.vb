<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelocateSerialRALVIMEX_WELTAVEX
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
        Me.lblSerialNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtSerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblItemNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtItemNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblCurrent = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtCurrentLocation = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.txtCurrentPalletNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblDestPalletNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtDestPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblDestLocation = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtDestLocation = New WMS_RF3_ControlLibrary.CSTextBox()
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
        'lblSerialNo
        '
        Me.lblSerialNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblSerialNo.HelpCaption = Nothing
        Me.lblSerialNo.HelpURL = Nothing
        Me.lblSerialNo.Location = New System.Drawing.Point(3, 30)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.Size = New System.Drawing.Size(70, 20)
        Me.lblSerialNo.Text = "Serial No"
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtSerialNo.HelpCaption = Nothing
        Me.txtSerialNo.HelpURL = Nothing
        Me.txtSerialNo.EscCodeEnabled = False
        Me.txtSerialNo.Tag_Validating = ""
        Me.txtSerialNo.Location = New System.Drawing.Point(76, 28)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(160, 21)
        Me.txtSerialNo.TabIndex = 3
        '
        'lblItemNo
        '
        Me.lblItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblItemNo.HelpCaption = Nothing
        Me.lblItemNo.HelpURL = Nothing
        Me.lblItemNo.Location = New System.Drawing.Point(3, 54)
        Me.lblItemNo.Name = "lblItemNo"
        Me.lblItemNo.Size = New System.Drawing.Size(70, 20)
        Me.lblItemNo.Text = "Item"
        '
        'txtItemNo
        '
        Me.txtItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtItemNo.HelpCaption = Nothing
        Me.txtItemNo.HelpURL = Nothing
        Me.txtItemNo.EscCodeEnabled = False
        Me.txtItemNo.Tag_Validating = ""
        Me.txtItemNo.ReadOnly = True
        Me.txtItemNo.Location = New System.Drawing.Point(76, 52)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(160, 21)
        Me.txtItemNo.TabIndex = 5
        '
        'lblCurrent
        '
        Me.lblCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblCurrent.HelpCaption = Nothing
        Me.lblCurrent.HelpURL = Nothing
        Me.lblCurrent.Location = New System.Drawing.Point(3, 78)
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
        Me.txtCurrentLocation.Location = New System.Drawing.Point(76, 76)
        Me.txtCurrentLocation.Name = "txtCurrentLocation"
        Me.txtCurrentLocation.Size = New System.Drawing.Size(80, 21)
        Me.txtCurrentLocation.TabIndex = 7
        '
        'txtCurrentPalletNo
        '
        Me.txtCurrentPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtCurrentPalletNo.HelpCaption = Nothing
        Me.txtCurrentPalletNo.HelpURL = Nothing
        Me.txtCurrentPalletNo.EscCodeEnabled = False
        Me.txtCurrentPalletNo.Tag_Validating = ""
        Me.txtCurrentPalletNo.ReadOnly = True
        Me.txtCurrentPalletNo.Location = New System.Drawing.Point(160, 76)
        Me.txtCurrentPalletNo.Name = "txtCurrentPalletNo"
        Me.txtCurrentPalletNo.Size = New System.Drawing.Size(76, 21)
        Me.txtCurrentPalletNo.TabIndex = 8
        '
        'lblDestPalletNo
        '
        Me.lblDestPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblDestPalletNo.HelpCaption = Nothing
        Me.lblDestPalletNo.HelpURL = Nothing
        Me.lblDestPalletNo.Location = New System.Drawing.Point(3, 104)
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
        Me.txtDestPalletNo.Location = New System.Drawing.Point(76, 102)
        Me.txtDestPalletNo.Name = "txtDestPalletNo"
        Me.txtDestPalletNo.Size = New System.Drawing.Size(160, 21)
        Me.txtDestPalletNo.TabIndex = 10
        '
        'lblDestLocation
        '
        Me.lblDestLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblDestLocation.HelpCaption = Nothing
        Me.lblDestLocation.HelpURL = Nothing
        Me.lblDestLocation.Location = New System.Drawing.Point(3, 128)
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
        Me.txtDestLocation.ReadOnly = True
        Me.txtDestLocation.Location = New System.Drawing.Point(76, 126)
        Me.txtDestLocation.Name = "txtDestLocation"
        Me.txtDestLocation.Size = New System.Drawing.Size(160, 21)
        Me.txtDestLocation.TabIndex = 12
        '
        'btnRelocate
        '
        Me.btnRelocate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnRelocate.HelpCaption = Nothing
        Me.btnRelocate.HelpURL = Nothing
        Me.btnRelocate.Location = New System.Drawing.Point(166, 152)
        Me.btnRelocate.Name = "btnRelocate"
        Me.btnRelocate.Size = New System.Drawing.Size(70, 22)
        Me.btnRelocate.TabIndex = 13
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
        Me.txtStatusMessage.TabIndex = 14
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
        'frmRelocateSerialRALVIMEX_WELTAVEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.lblSerialNo)
        Me.Controls.Add(Me.txtSerialNo)
        Me.Controls.Add(Me.lblItemNo)
        Me.Controls.Add(Me.txtItemNo)
        Me.Controls.Add(Me.lblCurrent)
        Me.Controls.Add(Me.txtCurrentLocation)
        Me.Controls.Add(Me.txtCurrentPalletNo)
        Me.Controls.Add(Me.lblDestPalletNo)
        Me.Controls.Add(Me.txtDestPalletNo)
        Me.Controls.Add(Me.lblDestLocation)
        Me.Controls.Add(Me.txtDestLocation)
        Me.Controls.Add(Me.btnRelocate)
        Me.Controls.Add(Me.txtStatusMessage)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmRelocateSerialRALVIMEX_WELTAVEX"
        Me.Text = "Relocate Serial"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblSerialNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtSerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblItemNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtItemNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblCurrent As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtCurrentLocation As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtCurrentPalletNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblDestPalletNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtDestPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblDestLocation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtDestLocation As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnRelocate As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtStatusMessage As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
