<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabel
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
        Me.rbLocation = New System.Windows.Forms.RadioButton()
        Me.rbItem = New System.Windows.Forms.RadioButton()
        Me.rbPallet = New System.Windows.Forms.RadioButton()
        Me.btnClient = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtClient = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblLabelNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtLabelNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblCopies = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtCopies = New WMS_RF3_ControlLibrary.NumericTextBox()
        Me.btnPrint = New WMS_RF3_ControlLibrary.CSButton()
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
        Me.MenuItem2.Text = "Print"
        '
        'rbLocation
        '
        Me.rbLocation.Checked = True
        Me.rbLocation.Location = New System.Drawing.Point(3, 4)
        Me.rbLocation.Name = "rbLocation"
        Me.rbLocation.Size = New System.Drawing.Size(78, 20)
        Me.rbLocation.TabIndex = 0
        Me.rbLocation.Text = "Location"
        '
        'rbItem
        '
        Me.rbItem.Location = New System.Drawing.Point(82, 4)
        Me.rbItem.Name = "rbItem"
        Me.rbItem.Size = New System.Drawing.Size(60, 20)
        Me.rbItem.TabIndex = 1
        Me.rbItem.Text = "Item"
        '
        'rbPallet
        '
        Me.rbPallet.Location = New System.Drawing.Point(144, 4)
        Me.rbPallet.Name = "rbPallet"
        Me.rbPallet.Size = New System.Drawing.Size(94, 20)
        Me.rbPallet.TabIndex = 2
        Me.rbPallet.Text = "Serial Pallet"
        '
        'btnClient
        '
        Me.btnClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClient.HelpCaption = Nothing
        Me.btnClient.HelpURL = Nothing
        Me.btnClient.Location = New System.Drawing.Point(3, 30)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(70, 20)
        Me.btnClient.TabIndex = 3
        Me.btnClient.Text = "Client"
        '
        'txtClient
        '
        Me.txtClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtClient.HelpCaption = Nothing
        Me.txtClient.HelpURL = Nothing
        Me.txtClient.EscCodeEnabled = False
        Me.txtClient.Tag_Validating = ""
        Me.txtClient.Location = New System.Drawing.Point(76, 30)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(160, 21)
        Me.txtClient.TabIndex = 4
        '
        'lblLabelNo
        '
        Me.lblLabelNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblLabelNo.HelpCaption = Nothing
        Me.lblLabelNo.HelpURL = Nothing
        Me.lblLabelNo.Location = New System.Drawing.Point(3, 56)
        Me.lblLabelNo.Name = "lblLabelNo"
        Me.lblLabelNo.Size = New System.Drawing.Size(70, 20)
        Me.lblLabelNo.Text = "Location"
        '
        'txtLabelNo
        '
        Me.txtLabelNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtLabelNo.HelpCaption = Nothing
        Me.txtLabelNo.HelpURL = Nothing
        Me.txtLabelNo.EscCodeEnabled = False
        Me.txtLabelNo.Tag_Validating = ""
        Me.txtLabelNo.Location = New System.Drawing.Point(76, 54)
        Me.txtLabelNo.Name = "txtLabelNo"
        Me.txtLabelNo.Size = New System.Drawing.Size(160, 21)
        Me.txtLabelNo.TabIndex = 6
        '
        'lblCopies
        '
        Me.lblCopies.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblCopies.HelpCaption = Nothing
        Me.lblCopies.HelpURL = Nothing
        Me.lblCopies.Location = New System.Drawing.Point(3, 80)
        Me.lblCopies.Name = "lblCopies"
        Me.lblCopies.Size = New System.Drawing.Size(70, 20)
        Me.lblCopies.Text = "Copies"
        '
        'txtCopies
        '
        Me.txtCopies.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtCopies.HelpCaption = Nothing
        Me.txtCopies.HelpURL = Nothing
        Me.txtCopies.EscCodeEnabled = False
        Me.txtCopies.Tag_Validating = ""
        Me.txtCopies.Location = New System.Drawing.Point(76, 78)
        Me.txtCopies.Name = "txtCopies"
        Me.txtCopies.Size = New System.Drawing.Size(60, 21)
        Me.txtCopies.TabIndex = 8
        Me.txtCopies.Text = "1"
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnPrint.HelpCaption = Nothing
        Me.btnPrint.HelpURL = Nothing
        Me.btnPrint.Location = New System.Drawing.Point(166, 104)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(70, 22)
        Me.btnPrint.TabIndex = 9
        Me.btnPrint.Text = "Print"
        '
        'txtStatusMessage
        '
        Me.txtStatusMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtStatusMessage.HelpCaption = Nothing
        Me.txtStatusMessage.HelpURL = Nothing
        Me.txtStatusMessage.EscCodeEnabled = False
        Me.txtStatusMessage.Tag_Validating = ""
        Me.txtStatusMessage.ReadOnly = True
        Me.txtStatusMessage.Location = New System.Drawing.Point(0, 132)
        Me.txtStatusMessage.Name = "txtStatusMessage"
        Me.txtStatusMessage.Size = New System.Drawing.Size(240, 60)
        Me.txtStatusMessage.TabIndex = 10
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
        'frmLabel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.rbLocation)
        Me.Controls.Add(Me.rbItem)
        Me.Controls.Add(Me.rbPallet)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.lblLabelNo)
        Me.Controls.Add(Me.txtLabelNo)
        Me.Controls.Add(Me.lblCopies)
        Me.Controls.Add(Me.txtCopies)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.txtStatusMessage)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmLabel"
        Me.Text = "Labels"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents rbLocation As System.Windows.Forms.RadioButton
    Friend WithEvents rbItem As System.Windows.Forms.RadioButton
    Friend WithEvents rbPallet As System.Windows.Forms.RadioButton
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblLabelNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLabelNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblCopies As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtCopies As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents btnPrint As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtStatusMessage As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
