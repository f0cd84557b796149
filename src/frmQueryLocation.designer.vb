<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryLocation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpgLocationPallets = New System.Windows.Forms.TabPage
        Me.btnPalletDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.btnWarehouse = New WMS_RF3_ControlLibrary.CSButton
        Me.lblZone = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtZone = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtWarehouse = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnQuery = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnClear = New WMS_RF3_ControlLibrary.CSButton
        Me.ListView_PL = New System.Windows.Forms.ListView
        Me.tpgLocationItems = New System.Windows.Forms.TabPage
        Me.ListView_PI_Details = New System.Windows.Forms.ListView
        Me.chkShowDetails = New System.Windows.Forms.CheckBox
        Me.btnFind_PI = New WMS_RF3_ControlLibrary.CSButton
        Me.txtToFind_PI = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.ListView_PI = New System.Windows.Forms.ListView
        Me.tpgLocationDetails = New System.Windows.Forms.TabPage
        Me.ListView_LD = New System.Windows.Forms.ListView
        Me.TabControl1.SuspendLayout()
        Me.tpgLocationPallets.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tpgLocationItems.SuspendLayout()
        Me.tpgLocationDetails.SuspendLayout()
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
        Me.MenuItem2.Text = "Query"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpgLocationPallets)
        Me.TabControl1.Controls.Add(Me.tpgLocationItems)
        Me.TabControl1.Controls.Add(Me.tpgLocationDetails)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 265)
        Me.TabControl1.TabIndex = 42
        '
        'tpgLocationPallets
        '
        Me.tpgLocationPallets.Controls.Add(Me.btnPalletDetails)
        Me.tpgLocationPallets.Controls.Add(Me.btnWarehouse)
        Me.tpgLocationPallets.Controls.Add(Me.lblZone)
        Me.tpgLocationPallets.Controls.Add(Me.txtZone)
        Me.tpgLocationPallets.Controls.Add(Me.txtWarehouse)
        Me.tpgLocationPallets.Controls.Add(Me.txtLocation)
        Me.tpgLocationPallets.Controls.Add(Me.btnLocation)
        Me.tpgLocationPallets.Controls.Add(Me.PanelB)
        Me.tpgLocationPallets.Controls.Add(Me.PanelA)
        Me.tpgLocationPallets.Controls.Add(Me.ListView_PL)
        Me.tpgLocationPallets.Location = New System.Drawing.Point(0, 0)
        Me.tpgLocationPallets.Name = "tpgLocationPallets"
        Me.tpgLocationPallets.Size = New System.Drawing.Size(240, 242)
        Me.tpgLocationPallets.Text = "Pallets"
        '
        'btnPalletDetails
        '
        Me.btnPalletDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPalletDetails.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnPalletDetails.HelpCaption = Nothing
        Me.btnPalletDetails.HelpURL = Nothing
        Me.btnPalletDetails.Location = New System.Drawing.Point(77, 210)
        Me.btnPalletDetails.Name = "btnPalletDetails"
        Me.btnPalletDetails.Size = New System.Drawing.Size(91, 20)
        Me.btnPalletDetails.TabIndex = 72
        Me.btnPalletDetails.Text = "Pallet Details"
        '
        'btnWarehouse
        '
        Me.btnWarehouse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnWarehouse.HelpCaption = Nothing
        Me.btnWarehouse.HelpURL = Nothing
        Me.btnWarehouse.Location = New System.Drawing.Point(6, 3)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(67, 20)
        Me.btnWarehouse.TabIndex = 63
        Me.btnWarehouse.Text = "WH"
        '
        'lblZone
        '
        Me.lblZone.HelpCaption = Nothing
        Me.lblZone.HelpURL = Nothing
        Me.lblZone.Location = New System.Drawing.Point(15, 51)
        Me.lblZone.Name = "lblZone"
        Me.lblZone.Size = New System.Drawing.Size(55, 17)
        Me.lblZone.Text = "Zone"
        '
        'txtZone
        '
        Me.txtZone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtZone.EscCodeEnabled = False
        Me.txtZone.HelpCaption = Nothing
        Me.txtZone.HelpURL = Nothing
        Me.txtZone.Location = New System.Drawing.Point(77, 51)
        Me.txtZone.Name = "txtZone"
        Me.txtZone.ReadOnly = True
        Me.txtZone.Size = New System.Drawing.Size(156, 21)
        Me.txtZone.TabIndex = 58
        Me.txtZone.Tag_Validating = ""
        '
        'txtWarehouse
        '
        Me.txtWarehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWarehouse.BackColor = System.Drawing.Color.White
        Me.txtWarehouse.EscCodeEnabled = False
        Me.txtWarehouse.HelpCaption = Nothing
        Me.txtWarehouse.HelpURL = Nothing
        Me.txtWarehouse.Location = New System.Drawing.Point(77, 3)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(156, 21)
        Me.txtWarehouse.TabIndex = 0
        Me.txtWarehouse.Tag_Validating = ""
        '
        'txtLocation
        '
        Me.txtLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocation.BackColor = System.Drawing.Color.White
        Me.txtLocation.EscCodeEnabled = False
        Me.txtLocation.HelpCaption = Nothing
        Me.txtLocation.HelpURL = Nothing
        Me.txtLocation.Location = New System.Drawing.Point(77, 27)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(156, 21)
        Me.txtLocation.TabIndex = 1
        Me.txtLocation.Tag_Validating = ""
        '
        'btnLocation
        '
        Me.btnLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnLocation.HelpCaption = Nothing
        Me.btnLocation.HelpURL = Nothing
        Me.btnLocation.Location = New System.Drawing.Point(6, 27)
        Me.btnLocation.Name = "btnLocation"
        Me.btnLocation.Size = New System.Drawing.Size(67, 20)
        Me.btnLocation.TabIndex = 47
        Me.btnLocation.Text = "Location"
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnQuery)
        Me.PanelB.Location = New System.Drawing.Point(179, 209)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(52, 30)
        '
        'btnQuery
        '
        Me.btnQuery.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnQuery.HelpCaption = Nothing
        Me.btnQuery.HelpURL = Nothing
        Me.btnQuery.Location = New System.Drawing.Point(0, 0)
        Me.btnQuery.Name = "btnQuery"
        Me.btnQuery.Size = New System.Drawing.Size(50, 21)
        Me.btnQuery.TabIndex = 45
        Me.btnQuery.Text = "Query"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnClear)
        Me.PanelA.Location = New System.Drawing.Point(8, 209)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(51, 30)
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClear.HelpCaption = Nothing
        Me.btnClear.HelpURL = Nothing
        Me.btnClear.Location = New System.Drawing.Point(0, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(50, 21)
        Me.btnClear.TabIndex = 46
        Me.btnClear.Text = "Clear"
        '
        'ListView_PL
        '
        Me.ListView_PL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_PL.Location = New System.Drawing.Point(0, 78)
        Me.ListView_PL.Name = "ListView_PL"
        Me.ListView_PL.Size = New System.Drawing.Size(240, 125)
        Me.ListView_PL.TabIndex = 68
        '
        'tpgLocationItems
        '
        Me.tpgLocationItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tpgLocationItems.Controls.Add(Me.ListView_PI_Details)
        Me.tpgLocationItems.Controls.Add(Me.chkShowDetails)
        Me.tpgLocationItems.Controls.Add(Me.btnFind_PI)
        Me.tpgLocationItems.Controls.Add(Me.txtToFind_PI)
        Me.tpgLocationItems.Controls.Add(Me.ListView_PI)
        Me.tpgLocationItems.Location = New System.Drawing.Point(0, 0)
        Me.tpgLocationItems.Name = "tpgLocationItems"
        Me.tpgLocationItems.Size = New System.Drawing.Size(240, 242)
        Me.tpgLocationItems.Text = "Items"
        '
        'ListView_PI_Details
        '
        Me.ListView_PI_Details.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_PI_Details.Location = New System.Drawing.Point(0, 0)
        Me.ListView_PI_Details.Name = "ListView_PI_Details"
        Me.ListView_PI_Details.Size = New System.Drawing.Size(240, 209)
        Me.ListView_PI_Details.TabIndex = 63
        '
        'chkShowDetails
        '
        Me.chkShowDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowDetails.Location = New System.Drawing.Point(177, 215)
        Me.chkShowDetails.Name = "chkShowDetails"
        Me.chkShowDetails.Size = New System.Drawing.Size(47, 20)
        Me.chkShowDetails.TabIndex = 62
        Me.chkShowDetails.Text = "Det"
        '
        'btnFind_PI
        '
        Me.btnFind_PI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFind_PI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnFind_PI.HelpCaption = Nothing
        Me.btnFind_PI.HelpURL = Nothing
        Me.btnFind_PI.Location = New System.Drawing.Point(113, 215)
        Me.btnFind_PI.Name = "btnFind_PI"
        Me.btnFind_PI.Size = New System.Drawing.Size(20, 20)
        Me.btnFind_PI.TabIndex = 61
        Me.btnFind_PI.Text = "?"
        '
        'txtToFind_PI
        '
        Me.txtToFind_PI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtToFind_PI.EscCodeEnabled = False
        Me.txtToFind_PI.HelpCaption = Nothing
        Me.txtToFind_PI.HelpURL = Nothing
        Me.txtToFind_PI.Location = New System.Drawing.Point(7, 215)
        Me.txtToFind_PI.Name = "txtToFind_PI"
        Me.txtToFind_PI.Size = New System.Drawing.Size(100, 21)
        Me.txtToFind_PI.TabIndex = 60
        Me.txtToFind_PI.Tag_Validating = ""
        '
        'ListView_PI
        '
        Me.ListView_PI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_PI.Location = New System.Drawing.Point(0, 0)
        Me.ListView_PI.Name = "ListView_PI"
        Me.ListView_PI.Size = New System.Drawing.Size(240, 209)
        Me.ListView_PI.TabIndex = 57
        '
        'tpgLocationDetails
        '
        Me.tpgLocationDetails.Controls.Add(Me.ListView_LD)
        Me.tpgLocationDetails.Location = New System.Drawing.Point(0, 0)
        Me.tpgLocationDetails.Name = "tpgLocationDetails"
        Me.tpgLocationDetails.Size = New System.Drawing.Size(240, 242)
        Me.tpgLocationDetails.Text = "Location Details"
        '
        'ListView_LD
        '
        Me.ListView_LD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_LD.Location = New System.Drawing.Point(0, 0)
        Me.ListView_LD.Name = "ListView_LD"
        Me.ListView_LD.Size = New System.Drawing.Size(240, 242)
        Me.ListView_LD.TabIndex = 64
        '
        'frmQueryLocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.Name = "frmQueryLocation"
        Me.Text = "Query Location"
        Me.TabControl1.ResumeLayout(False)
        Me.tpgLocationPallets.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tpgLocationItems.ResumeLayout(False)
        Me.tpgLocationDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgLocationPallets As System.Windows.Forms.TabPage
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnQuery As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnClear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tpgLocationItems As System.Windows.Forms.TabPage
    Friend WithEvents ListView_PI As System.Windows.Forms.ListView
    Friend WithEvents btnFind_PI As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtToFind_PI As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents chkShowDetails As System.Windows.Forms.CheckBox
    Friend WithEvents ListView_PI_Details As System.Windows.Forms.ListView
    Friend WithEvents txtLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblZone As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtZone As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtWarehouse As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnWarehouse As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnPalletDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents ListView_PL As System.Windows.Forms.ListView
    Friend WithEvents tpgLocationDetails As System.Windows.Forms.TabPage
    Friend WithEvents ListView_LD As System.Windows.Forms.ListView
End Class
