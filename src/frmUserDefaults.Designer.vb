<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserDefaults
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
        Me.lblWarehouse = New WMS_RF3_ControlLibrary.CSLabel()
        Me.cboWarehouse = New WMS_RF3_ControlLibrary.CSComboBox()
        Me.lblReceiptStation = New WMS_RF3_ControlLibrary.CSLabel()
        Me.cboReceiptStation = New WMS_RF3_ControlLibrary.CSComboBox()
        Me.lblDespatchStation = New WMS_RF3_ControlLibrary.CSLabel()
        Me.cboDespatchStation = New WMS_RF3_ControlLibrary.CSComboBox()
        Me.btnSave = New WMS_RF3_ControlLibrary.CSButton()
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
        Me.MenuItem1.Text = "Cancel"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Save"
        '
        'lblWarehouse
        '
        Me.lblWarehouse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblWarehouse.HelpCaption = Nothing
        Me.lblWarehouse.HelpURL = Nothing
        Me.lblWarehouse.Location = New System.Drawing.Point(3, 10)
        Me.lblWarehouse.Name = "lblWarehouse"
        Me.lblWarehouse.Size = New System.Drawing.Size(90, 20)
        Me.lblWarehouse.Text = "Warehouse"
        '
        'cboWarehouse
        '
        Me.cboWarehouse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cboWarehouse.HelpCaption = Nothing
        Me.cboWarehouse.HelpURL = Nothing
        Me.cboWarehouse.EscCodeEnabled = False
        Me.cboWarehouse.Tag_Validating = ""
        Me.cboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarehouse.Location = New System.Drawing.Point(96, 8)
        Me.cboWarehouse.Name = "cboWarehouse"
        Me.cboWarehouse.Size = New System.Drawing.Size(140, 22)
        Me.cboWarehouse.TabIndex = 1
        '
        'lblReceiptStation
        '
        Me.lblReceiptStation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblReceiptStation.HelpCaption = Nothing
        Me.lblReceiptStation.HelpURL = Nothing
        Me.lblReceiptStation.Location = New System.Drawing.Point(3, 40)
        Me.lblReceiptStation.Name = "lblReceiptStation"
        Me.lblReceiptStation.Size = New System.Drawing.Size(90, 20)
        Me.lblReceiptStation.Text = "Receipt Stn"
        '
        'cboReceiptStation
        '
        Me.cboReceiptStation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cboReceiptStation.HelpCaption = Nothing
        Me.cboReceiptStation.HelpURL = Nothing
        Me.cboReceiptStation.EscCodeEnabled = False
        Me.cboReceiptStation.Tag_Validating = ""
        Me.cboReceiptStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReceiptStation.Location = New System.Drawing.Point(96, 38)
        Me.cboReceiptStation.Name = "cboReceiptStation"
        Me.cboReceiptStation.Size = New System.Drawing.Size(140, 22)
        Me.cboReceiptStation.TabIndex = 3
        '
        'lblDespatchStation
        '
        Me.lblDespatchStation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblDespatchStation.HelpCaption = Nothing
        Me.lblDespatchStation.HelpURL = Nothing
        Me.lblDespatchStation.Location = New System.Drawing.Point(3, 70)
        Me.lblDespatchStation.Name = "lblDespatchStation"
        Me.lblDespatchStation.Size = New System.Drawing.Size(90, 20)
        Me.lblDespatchStation.Text = "Despatch Stn"
        '
        'cboDespatchStation
        '
        Me.cboDespatchStation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cboDespatchStation.HelpCaption = Nothing
        Me.cboDespatchStation.HelpURL = Nothing
        Me.cboDespatchStation.EscCodeEnabled = False
        Me.cboDespatchStation.Tag_Validating = ""
        Me.cboDespatchStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDespatchStation.Location = New System.Drawing.Point(96, 68)
        Me.cboDespatchStation.Name = "cboDespatchStation"
        Me.cboDespatchStation.Size = New System.Drawing.Size(140, 22)
        Me.cboDespatchStation.TabIndex = 5
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSave.HelpCaption = Nothing
        Me.btnSave.HelpURL = Nothing
        Me.btnSave.Location = New System.Drawing.Point(170, 100)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(66, 22)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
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
        'frmUserDefaults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblWarehouse)
        Me.Controls.Add(Me.cboWarehouse)
        Me.Controls.Add(Me.lblReceiptStation)
        Me.Controls.Add(Me.cboReceiptStation)
        Me.Controls.Add(Me.lblDespatchStation)
        Me.Controls.Add(Me.cboDespatchStation)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmUserDefaults"
        Me.Text = "User Defaults"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents lblWarehouse As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboWarehouse As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents lblReceiptStation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboReceiptStation As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents lblDespatchStation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboDespatchStation As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents btnSave As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
