<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryWholeLoose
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
        Me.lblItemNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblInQty = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtInQty = New WMS_RF3_ControlLibrary.NumericTextBox()
        Me.txtInUOM = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnCalculate = New WMS_RF3_ControlLibrary.CSButton()
        Me.lblWhole = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtWholeQty = New WMS_RF3_ControlLibrary.NumericTextBox()
        Me.txtWholeUOM = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblLoose = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtLooseQty = New WMS_RF3_ControlLibrary.NumericTextBox()
        Me.txtLooseUOM = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblLuom = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtLuomQty = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.txtLuomUOM = New WMS_RF3_ControlLibrary.CSTextBox()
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
        Me.MenuItem1.Text = "Back"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Calc"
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
        'lblItemNo
        '
        Me.lblItemNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblItemNo.HelpCaption = Nothing
        Me.lblItemNo.HelpURL = Nothing
        Me.lblItemNo.Location = New System.Drawing.Point(3, 30)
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
        Me.txtItemNo.Location = New System.Drawing.Point(76, 28)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(160, 21)
        Me.txtItemNo.TabIndex = 3
        '
        'lblInQty
        '
        Me.lblInQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblInQty.HelpCaption = Nothing
        Me.lblInQty.HelpURL = Nothing
        Me.lblInQty.Location = New System.Drawing.Point(3, 54)
        Me.lblInQty.Name = "lblInQty"
        Me.lblInQty.Size = New System.Drawing.Size(70, 20)
        Me.lblInQty.Text = "Qty / UOM"
        '
        'txtInQty
        '
        Me.txtInQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtInQty.HelpCaption = Nothing
        Me.txtInQty.HelpURL = Nothing
        Me.txtInQty.EscCodeEnabled = False
        Me.txtInQty.Tag_Validating = ""
        Me.txtInQty.Location = New System.Drawing.Point(76, 52)
        Me.txtInQty.Name = "txtInQty"
        Me.txtInQty.Size = New System.Drawing.Size(80, 21)
        Me.txtInQty.TabIndex = 5
        '
        'txtInUOM
        '
        Me.txtInUOM.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtInUOM.HelpCaption = Nothing
        Me.txtInUOM.HelpURL = Nothing
        Me.txtInUOM.EscCodeEnabled = False
        Me.txtInUOM.Tag_Validating = ""
        Me.txtInUOM.Location = New System.Drawing.Point(160, 52)
        Me.txtInUOM.Name = "txtInUOM"
        Me.txtInUOM.Size = New System.Drawing.Size(76, 21)
        Me.txtInUOM.TabIndex = 6
        '
        'btnCalculate
        '
        Me.btnCalculate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnCalculate.HelpCaption = Nothing
        Me.btnCalculate.HelpURL = Nothing
        Me.btnCalculate.Location = New System.Drawing.Point(166, 78)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(70, 22)
        Me.btnCalculate.TabIndex = 7
        Me.btnCalculate.Text = "Calc"
        '
        'lblWhole
        '
        Me.lblWhole.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblWhole.HelpCaption = Nothing
        Me.lblWhole.HelpURL = Nothing
        Me.lblWhole.Location = New System.Drawing.Point(3, 110)
        Me.lblWhole.Name = "lblWhole"
        Me.lblWhole.Size = New System.Drawing.Size(70, 20)
        Me.lblWhole.Text = "Whole"
        '
        'txtWholeQty
        '
        Me.txtWholeQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtWholeQty.HelpCaption = Nothing
        Me.txtWholeQty.HelpURL = Nothing
        Me.txtWholeQty.EscCodeEnabled = False
        Me.txtWholeQty.Tag_Validating = ""
        Me.txtWholeQty.Location = New System.Drawing.Point(76, 108)
        Me.txtWholeQty.Name = "txtWholeQty"
        Me.txtWholeQty.Size = New System.Drawing.Size(80, 21)
        Me.txtWholeQty.TabIndex = 9
        '
        'txtWholeUOM
        '
        Me.txtWholeUOM.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtWholeUOM.HelpCaption = Nothing
        Me.txtWholeUOM.HelpURL = Nothing
        Me.txtWholeUOM.EscCodeEnabled = False
        Me.txtWholeUOM.Tag_Validating = ""
        Me.txtWholeUOM.ReadOnly = True
        Me.txtWholeUOM.Location = New System.Drawing.Point(160, 108)
        Me.txtWholeUOM.Name = "txtWholeUOM"
        Me.txtWholeUOM.Size = New System.Drawing.Size(76, 21)
        Me.txtWholeUOM.TabIndex = 10
        '
        'lblLoose
        '
        Me.lblLoose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblLoose.HelpCaption = Nothing
        Me.lblLoose.HelpURL = Nothing
        Me.lblLoose.Location = New System.Drawing.Point(3, 134)
        Me.lblLoose.Name = "lblLoose"
        Me.lblLoose.Size = New System.Drawing.Size(70, 20)
        Me.lblLoose.Text = "Loose"
        '
        'txtLooseQty
        '
        Me.txtLooseQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtLooseQty.HelpCaption = Nothing
        Me.txtLooseQty.HelpURL = Nothing
        Me.txtLooseQty.EscCodeEnabled = False
        Me.txtLooseQty.Tag_Validating = ""
        Me.txtLooseQty.Location = New System.Drawing.Point(76, 132)
        Me.txtLooseQty.Name = "txtLooseQty"
        Me.txtLooseQty.Size = New System.Drawing.Size(80, 21)
        Me.txtLooseQty.TabIndex = 12
        '
        'txtLooseUOM
        '
        Me.txtLooseUOM.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtLooseUOM.HelpCaption = Nothing
        Me.txtLooseUOM.HelpURL = Nothing
        Me.txtLooseUOM.EscCodeEnabled = False
        Me.txtLooseUOM.Tag_Validating = ""
        Me.txtLooseUOM.ReadOnly = True
        Me.txtLooseUOM.Location = New System.Drawing.Point(160, 132)
        Me.txtLooseUOM.Name = "txtLooseUOM"
        Me.txtLooseUOM.Size = New System.Drawing.Size(76, 21)
        Me.txtLooseUOM.TabIndex = 13
        '
        'lblLuom
        '
        Me.lblLuom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblLuom.HelpCaption = Nothing
        Me.lblLuom.HelpURL = Nothing
        Me.lblLuom.Location = New System.Drawing.Point(3, 158)
        Me.lblLuom.Name = "lblLuom"
        Me.lblLuom.Size = New System.Drawing.Size(70, 20)
        Me.lblLuom.Text = "Lowest"
        '
        'txtLuomQty
        '
        Me.txtLuomQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtLuomQty.HelpCaption = Nothing
        Me.txtLuomQty.HelpURL = Nothing
        Me.txtLuomQty.EscCodeEnabled = False
        Me.txtLuomQty.Tag_Validating = ""
        Me.txtLuomQty.ReadOnly = True
        Me.txtLuomQty.Location = New System.Drawing.Point(76, 156)
        Me.txtLuomQty.Name = "txtLuomQty"
        Me.txtLuomQty.Size = New System.Drawing.Size(80, 21)
        Me.txtLuomQty.TabIndex = 15
        '
        'txtLuomUOM
        '
        Me.txtLuomUOM.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtLuomUOM.HelpCaption = Nothing
        Me.txtLuomUOM.HelpURL = Nothing
        Me.txtLuomUOM.EscCodeEnabled = False
        Me.txtLuomUOM.Tag_Validating = ""
        Me.txtLuomUOM.ReadOnly = True
        Me.txtLuomUOM.Location = New System.Drawing.Point(160, 156)
        Me.txtLuomUOM.Name = "txtLuomUOM"
        Me.txtLuomUOM.Size = New System.Drawing.Size(76, 21)
        Me.txtLuomUOM.TabIndex = 16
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
        'frmQueryWholeLoose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.lblItemNo)
        Me.Controls.Add(Me.txtItemNo)
        Me.Controls.Add(Me.lblInQty)
        Me.Controls.Add(Me.txtInQty)
        Me.Controls.Add(Me.txtInUOM)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.lblWhole)
        Me.Controls.Add(Me.txtWholeQty)
        Me.Controls.Add(Me.txtWholeUOM)
        Me.Controls.Add(Me.lblLoose)
        Me.Controls.Add(Me.txtLooseQty)
        Me.Controls.Add(Me.txtLooseUOM)
        Me.Controls.Add(Me.lblLuom)
        Me.Controls.Add(Me.txtLuomQty)
        Me.Controls.Add(Me.txtLuomUOM)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmQueryWholeLoose"
        Me.Text = "Whole/Loose"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblItemNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblInQty As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtInQty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents txtInUOM As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnCalculate As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblWhole As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtWholeQty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents txtWholeUOM As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblLoose As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLooseQty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents txtLooseUOM As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblLuom As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLuomQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtLuomUOM As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
