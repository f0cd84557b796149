<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMiscRecordSerialCartonRALVIMEX_WELTAVEX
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
        Me.lblItemNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtItemNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblSerialNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtSerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblCount = New WMS_RF3_ControlLibrary.CSLabel()
        Me.lvwSerials = New System.Windows.Forms.ListView()
        Me.btnDone = New WMS_RF3_ControlLibrary.CSButton()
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
        Me.MenuItem2.Text = "Done"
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
        'lblItemNo
        '
        Me.lblItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblItemNo.HelpCaption = Nothing
        Me.lblItemNo.HelpURL = Nothing
        Me.lblItemNo.Location = New System.Drawing.Point(3, 54)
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
        Me.txtItemNo.Location = New System.Drawing.Point(76, 52)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(160, 21)
        Me.txtItemNo.TabIndex = 5
        '
        'lblSerialNo
        '
        Me.lblSerialNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblSerialNo.HelpCaption = Nothing
        Me.lblSerialNo.HelpURL = Nothing
        Me.lblSerialNo.Location = New System.Drawing.Point(3, 78)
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
        Me.txtSerialNo.Location = New System.Drawing.Point(76, 76)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(160, 21)
        Me.txtSerialNo.TabIndex = 7
        '
        'lblCount
        '
        Me.lblCount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblCount.HelpCaption = Nothing
        Me.lblCount.HelpURL = Nothing
        Me.lblCount.Location = New System.Drawing.Point(3, 102)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(150, 20)
        '
        'lvwSerials
        '
        Me.lvwSerials.FullRowSelect = True
        Me.lvwSerials.View = System.Windows.Forms.View.Details
        Me.lvwSerials.Location = New System.Drawing.Point(0, 124)
        Me.lvwSerials.Name = "lvwSerials"
        Me.lvwSerials.Size = New System.Drawing.Size(240, 90)
        Me.lvwSerials.TabIndex = 9
        '
        'btnDone
        '
        Me.btnDone.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnDone.HelpCaption = Nothing
        Me.btnDone.HelpURL = Nothing
        Me.btnDone.Location = New System.Drawing.Point(176, 218)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(60, 21)
        Me.btnDone.TabIndex = 10
        Me.btnDone.Text = "Done"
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
        'frmMiscRecordSerialCartonRALVIMEX_WELTAVEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.lblCartonNo)
        Me.Controls.Add(Me.txtCartonNo)
        Me.Controls.Add(Me.lblItemNo)
        Me.Controls.Add(Me.txtItemNo)
        Me.Controls.Add(Me.lblSerialNo)
        Me.Controls.Add(Me.txtSerialNo)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lvwSerials)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmMiscRecordSerialCartonRALVIMEX_WELTAVEX"
        Me.Text = "Serial Nos"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblCartonNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblItemNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtItemNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblSerialNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtSerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblCount As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwSerials As System.Windows.Forms.ListView
    Friend WithEvents btnDone As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
