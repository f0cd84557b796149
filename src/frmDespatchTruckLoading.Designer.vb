<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDespatchTruckLoading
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
        Me.btnLoadSummaryNo = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtLoadSummaryNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnGet = New WMS_RF3_ControlLibrary.CSButton()
        Me.lblVehicle = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtVehicleNo = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.txtStatus = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblDriver = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtDriver = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblRoute = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtRoute = New WMS_RF3_ControlLibrary.CSTextBox()
        Me.lblPalletNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblCount = New WMS_RF3_ControlLibrary.CSLabel()
        Me.lvwPallets = New System.Windows.Forms.ListView()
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
        Me.MenuItem2.Text = "Get"
        '
        'btnLoadSummaryNo
        '
        Me.btnLoadSummaryNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnLoadSummaryNo.HelpCaption = Nothing
        Me.btnLoadSummaryNo.HelpURL = Nothing
        Me.btnLoadSummaryNo.Location = New System.Drawing.Point(3, 4)
        Me.btnLoadSummaryNo.Name = "btnLoadSummaryNo"
        Me.btnLoadSummaryNo.Size = New System.Drawing.Size(70, 20)
        Me.btnLoadSummaryNo.TabIndex = 0
        Me.btnLoadSummaryNo.Text = "Load No"
        '
        'txtLoadSummaryNo
        '
        Me.txtLoadSummaryNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtLoadSummaryNo.HelpCaption = Nothing
        Me.txtLoadSummaryNo.HelpURL = Nothing
        Me.txtLoadSummaryNo.EscCodeEnabled = False
        Me.txtLoadSummaryNo.Tag_Validating = ""
        Me.txtLoadSummaryNo.Location = New System.Drawing.Point(76, 4)
        Me.txtLoadSummaryNo.Name = "txtLoadSummaryNo"
        Me.txtLoadSummaryNo.Size = New System.Drawing.Size(110, 21)
        Me.txtLoadSummaryNo.TabIndex = 1
        '
        'btnGet
        '
        Me.btnGet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnGet.HelpCaption = Nothing
        Me.btnGet.HelpURL = Nothing
        Me.btnGet.Location = New System.Drawing.Point(190, 4)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(46, 21)
        Me.btnGet.TabIndex = 2
        Me.btnGet.Text = "Get"
        '
        'lblVehicle
        '
        Me.lblVehicle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblVehicle.HelpCaption = Nothing
        Me.lblVehicle.HelpURL = Nothing
        Me.lblVehicle.Location = New System.Drawing.Point(3, 30)
        Me.lblVehicle.Name = "lblVehicle"
        Me.lblVehicle.Size = New System.Drawing.Size(70, 20)
        Me.lblVehicle.Text = "Vehicle"
        '
        'txtVehicleNo
        '
        Me.txtVehicleNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtVehicleNo.HelpCaption = Nothing
        Me.txtVehicleNo.HelpURL = Nothing
        Me.txtVehicleNo.EscCodeEnabled = False
        Me.txtVehicleNo.Tag_Validating = ""
        Me.txtVehicleNo.ReadOnly = True
        Me.txtVehicleNo.Location = New System.Drawing.Point(76, 28)
        Me.txtVehicleNo.Name = "txtVehicleNo"
        Me.txtVehicleNo.Size = New System.Drawing.Size(80, 21)
        Me.txtVehicleNo.TabIndex = 4
        '
        'txtStatus
        '
        Me.txtStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtStatus.HelpCaption = Nothing
        Me.txtStatus.HelpURL = Nothing
        Me.txtStatus.EscCodeEnabled = False
        Me.txtStatus.Tag_Validating = ""
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Location = New System.Drawing.Point(160, 28)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(76, 21)
        Me.txtStatus.TabIndex = 5
        '
        'lblDriver
        '
        Me.lblDriver.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblDriver.HelpCaption = Nothing
        Me.lblDriver.HelpURL = Nothing
        Me.lblDriver.Location = New System.Drawing.Point(3, 54)
        Me.lblDriver.Name = "lblDriver"
        Me.lblDriver.Size = New System.Drawing.Size(70, 20)
        Me.lblDriver.Text = "Driver"
        '
        'txtDriver
        '
        Me.txtDriver.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtDriver.HelpCaption = Nothing
        Me.txtDriver.HelpURL = Nothing
        Me.txtDriver.EscCodeEnabled = False
        Me.txtDriver.Tag_Validating = ""
        Me.txtDriver.ReadOnly = True
        Me.txtDriver.Location = New System.Drawing.Point(76, 52)
        Me.txtDriver.Name = "txtDriver"
        Me.txtDriver.Size = New System.Drawing.Size(160, 21)
        Me.txtDriver.TabIndex = 7
        '
        'lblRoute
        '
        Me.lblRoute.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblRoute.HelpCaption = Nothing
        Me.lblRoute.HelpURL = Nothing
        Me.lblRoute.Location = New System.Drawing.Point(3, 78)
        Me.lblRoute.Name = "lblRoute"
        Me.lblRoute.Size = New System.Drawing.Size(70, 20)
        Me.lblRoute.Text = "Route"
        '
        'txtRoute
        '
        Me.txtRoute.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtRoute.HelpCaption = Nothing
        Me.txtRoute.HelpURL = Nothing
        Me.txtRoute.EscCodeEnabled = False
        Me.txtRoute.Tag_Validating = ""
        Me.txtRoute.ReadOnly = True
        Me.txtRoute.Location = New System.Drawing.Point(76, 76)
        Me.txtRoute.Name = "txtRoute"
        Me.txtRoute.Size = New System.Drawing.Size(160, 21)
        Me.txtRoute.TabIndex = 9
        '
        'lblPalletNo
        '
        Me.lblPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblPalletNo.HelpCaption = Nothing
        Me.lblPalletNo.HelpURL = Nothing
        Me.lblPalletNo.Location = New System.Drawing.Point(3, 102)
        Me.lblPalletNo.Name = "lblPalletNo"
        Me.lblPalletNo.Size = New System.Drawing.Size(70, 20)
        Me.lblPalletNo.Text = "Pallet No"
        '
        'txtPalletNo
        '
        Me.txtPalletNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtPalletNo.HelpCaption = Nothing
        Me.txtPalletNo.HelpURL = Nothing
        Me.txtPalletNo.EscCodeEnabled = False
        Me.txtPalletNo.Tag_Validating = ""
        Me.txtPalletNo.Location = New System.Drawing.Point(76, 100)
        Me.txtPalletNo.Name = "txtPalletNo"
        Me.txtPalletNo.Size = New System.Drawing.Size(160, 21)
        Me.txtPalletNo.TabIndex = 11
        '
        'lblCount
        '
        Me.lblCount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblCount.HelpCaption = Nothing
        Me.lblCount.HelpURL = Nothing
        Me.lblCount.Location = New System.Drawing.Point(3, 124)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(230, 18)
        '
        'lvwPallets
        '
        Me.lvwPallets.FullRowSelect = True
        Me.lvwPallets.View = System.Windows.Forms.View.Details
        Me.lvwPallets.Location = New System.Drawing.Point(0, 144)
        Me.lvwPallets.Name = "lvwPallets"
        Me.lvwPallets.Size = New System.Drawing.Size(240, 96)
        Me.lvwPallets.TabIndex = 13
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
        'frmDespatchTruckLoading
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnLoadSummaryNo)
        Me.Controls.Add(Me.txtLoadSummaryNo)
        Me.Controls.Add(Me.btnGet)
        Me.Controls.Add(Me.lblVehicle)
        Me.Controls.Add(Me.txtVehicleNo)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.lblDriver)
        Me.Controls.Add(Me.txtDriver)
        Me.Controls.Add(Me.lblRoute)
        Me.Controls.Add(Me.txtRoute)
        Me.Controls.Add(Me.lblPalletNo)
        Me.Controls.Add(Me.txtPalletNo)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lvwPallets)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmDespatchTruckLoading"
        Me.Text = "Truck Loading"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnLoadSummaryNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtLoadSummaryNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnGet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblVehicle As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtVehicleNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtStatus As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblDriver As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtDriver As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblRoute As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtRoute As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblPalletNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblCount As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwPallets As System.Windows.Forms.ListView
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
