<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckdigit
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
        Me.rbSerial = New System.Windows.Forms.RadioButton()
        Me.rbItem = New System.Windows.Forms.RadioButton()
        Me.lblNumber = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtNumber = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblType = New WMS_RF3_ControlLibrary.CSLabel()
        Me.btnVerify = New WMS_RF3_ControlLibrary.CSButton()
        Me.lblResultNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtResultNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblResult = New WMS_RF3_ControlLibrary.CSLabel()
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
        Me.MenuItem2.Text = "Verify"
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
        'rbSerial
        '
        Me.rbSerial.Checked = True
        Me.rbSerial.Location = New System.Drawing.Point(3, 30)
        Me.rbSerial.Name = "rbSerial"
        Me.rbSerial.Size = New System.Drawing.Size(100, 20)
        Me.rbSerial.TabIndex = 2
        Me.rbSerial.Text = "Serial No"
        '
        'rbItem
        '
        Me.rbItem.Location = New System.Drawing.Point(110, 30)
        Me.rbItem.Name = "rbItem"
        Me.rbItem.Size = New System.Drawing.Size(100, 20)
        Me.rbItem.TabIndex = 3
        Me.rbItem.Text = "Item No"
        '
        'lblNumber
        '
        Me.lblNumber.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblNumber.HelpCaption = Nothing
        Me.lblNumber.HelpURL = Nothing
        Me.lblNumber.Location = New System.Drawing.Point(3, 56)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(70, 20)
        Me.lblNumber.Text = "Number"
        '
        'txtNumber
        '
        Me.txtNumber.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtNumber.HelpCaption = Nothing
        Me.txtNumber.HelpURL = Nothing
        Me.txtNumber.EscCodeEnabled = False
        Me.txtNumber.Tag_Validating = ""
        Me.txtNumber.Location = New System.Drawing.Point(76, 54)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(160, 21)
        Me.txtNumber.TabIndex = 5
        '
        'lblType
        '
        Me.lblType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblType.HelpCaption = Nothing
        Me.lblType.HelpURL = Nothing
        Me.lblType.Location = New System.Drawing.Point(3, 80)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(230, 18)
        '
        'btnVerify
        '
        Me.btnVerify.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnVerify.HelpCaption = Nothing
        Me.btnVerify.HelpURL = Nothing
        Me.btnVerify.Location = New System.Drawing.Point(166, 100)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(70, 22)
        Me.btnVerify.TabIndex = 7
        Me.btnVerify.Text = "Verify"
        '
        'lblResultNo
        '
        Me.lblResultNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblResultNo.HelpCaption = Nothing
        Me.lblResultNo.HelpURL = Nothing
        Me.lblResultNo.Location = New System.Drawing.Point(3, 130)
        Me.lblResultNo.Name = "lblResultNo"
        Me.lblResultNo.Size = New System.Drawing.Size(70, 20)
        Me.lblResultNo.Text = "Without"
        '
        'txtResultNo
        '
        Me.txtResultNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtResultNo.HelpCaption = Nothing
        Me.txtResultNo.HelpURL = Nothing
        Me.txtResultNo.EscCodeEnabled = False
        Me.txtResultNo.Tag_Validating = ""
        Me.txtResultNo.ReadOnly = True
        Me.txtResultNo.Location = New System.Drawing.Point(76, 128)
        Me.txtResultNo.Name = "txtResultNo"
        Me.txtResultNo.Size = New System.Drawing.Size(160, 21)
        Me.txtResultNo.TabIndex = 9
        '
        'lblResult
        '
        Me.lblResult.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblResult.HelpCaption = Nothing
        Me.lblResult.HelpURL = Nothing
        Me.lblResult.Location = New System.Drawing.Point(3, 154)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(230, 40)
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
        'frmCheckdigit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.rbSerial)
        Me.Controls.Add(Me.rbItem)
        Me.Controls.Add(Me.lblNumber)
        Me.Controls.Add(Me.txtNumber)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.btnVerify)
        Me.Controls.Add(Me.lblResultNo)
        Me.Controls.Add(Me.txtResultNo)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmCheckdigit"
        Me.Text = "Checkdigit"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents rbSerial As System.Windows.Forms.RadioButton
    Friend WithEvents rbItem As System.Windows.Forms.RadioButton
    Friend WithEvents lblNumber As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtNumber As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblType As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnVerify As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblResultNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtResultNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblResult As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
