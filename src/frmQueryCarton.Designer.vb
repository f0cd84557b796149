<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryCarton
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
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpgGeneral = New System.Windows.Forms.TabPage
        Me.btnCartonNo = New WMS_RF3_ControlLibrary.CSButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtStatus = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtLocation = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtWarehouse = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtPalletNo = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnClient = New WMS_RF3_ControlLibrary.CSButton
        Me.txtClient = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnQuery = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnClear = New WMS_RF3_ControlLibrary.CSButton
        Me.tpgCartonItems = New System.Windows.Forms.TabPage
        Me.ListView_CI = New System.Windows.Forms.ListView
        Me.tpgCartonDetail = New System.Windows.Forms.TabPage
        Me.Listview_CD = New System.Windows.Forms.ListView
        Me.tpgCartonSerials = New System.Windows.Forms.TabPage
        Me.ListView_CS = New System.Windows.Forms.ListView
        Me.TabControl1.SuspendLayout()
        Me.tpgGeneral.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.tpgCartonItems.SuspendLayout()
        Me.tpgCartonDetail.SuspendLayout()
        Me.tpgCartonSerials.SuspendLayout()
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
        'SIP
        '
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpgGeneral)
        Me.TabControl1.Controls.Add(Me.tpgCartonItems)
        Me.TabControl1.Controls.Add(Me.tpgCartonDetail)
        Me.TabControl1.Controls.Add(Me.tpgCartonSerials)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 265)
        Me.TabControl1.TabIndex = 42
        '
        'tpgGeneral
        '
        Me.tpgGeneral.Controls.Add(Me.btnCartonNo)
        Me.tpgGeneral.Controls.Add(Me.Panel1)
        Me.tpgGeneral.Controls.Add(Me.txtCartonNo)
        Me.tpgGeneral.Controls.Add(Me.btnClient)
        Me.tpgGeneral.Controls.Add(Me.txtClient)
        Me.tpgGeneral.Controls.Add(Me.PanelB)
        Me.tpgGeneral.Controls.Add(Me.PanelA)
        Me.tpgGeneral.Location = New System.Drawing.Point(0, 0)
        Me.tpgGeneral.Name = "tpgGeneral"
        Me.tpgGeneral.Size = New System.Drawing.Size(240, 242)
        Me.tpgGeneral.Text = "General Info"
        '
        'btnCartonNo
        '
        Me.btnCartonNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnCartonNo.HelpCaption = Nothing
        Me.btnCartonNo.HelpURL = Nothing
        Me.btnCartonNo.Location = New System.Drawing.Point(6, 33)
        Me.btnCartonNo.Name = "btnCartonNo"
        Me.btnCartonNo.Size = New System.Drawing.Size(67, 20)
        Me.btnCartonNo.TabIndex = 47
        Me.btnCartonNo.Text = "Carton"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtStatus)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtLocation)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtWarehouse)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtPalletNo)
        Me.Panel1.Location = New System.Drawing.Point(8, 64)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 136)
        '
        'Label5
        '
        Me.Label5.HelpCaption = Nothing
        Me.Label5.HelpURL = Nothing
        Me.Label5.Location = New System.Drawing.Point(7, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 17)
        '
        'txtStatus
        '
        Me.txtStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtStatus.EscCodeEnabled = False
        Me.txtStatus.HelpCaption = Nothing
        Me.txtStatus.HelpURL = Nothing
        Me.txtStatus.Location = New System.Drawing.Point(68, 93)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(155, 21)
        Me.txtStatus.TabIndex = 9
        Me.txtStatus.Tag_Validating = ""
        Me.txtStatus.Visible = False
        '
        'Label4
        '
        Me.Label4.HelpCaption = Nothing
        Me.Label4.HelpURL = Nothing
        Me.Label4.Location = New System.Drawing.Point(7, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 17)
        Me.Label4.Text = "Location"
        '
        'txtLocation
        '
        Me.txtLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLocation.EscCodeEnabled = False
        Me.txtLocation.HelpCaption = Nothing
        Me.txtLocation.HelpURL = Nothing
        Me.txtLocation.Location = New System.Drawing.Point(68, 64)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        Me.txtLocation.Size = New System.Drawing.Size(155, 21)
        Me.txtLocation.TabIndex = 6
        Me.txtLocation.Tag_Validating = ""
        '
        'Label3
        '
        Me.Label3.HelpCaption = Nothing
        Me.Label3.HelpURL = Nothing
        Me.Label3.Location = New System.Drawing.Point(7, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 17)
        Me.Label3.Text = "WH"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtWarehouse.EscCodeEnabled = False
        Me.txtWarehouse.HelpCaption = Nothing
        Me.txtWarehouse.HelpURL = Nothing
        Me.txtWarehouse.Location = New System.Drawing.Point(68, 37)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(155, 21)
        Me.txtWarehouse.TabIndex = 3
        Me.txtWarehouse.Tag_Validating = ""
        '
        'Label2
        '
        Me.Label2.HelpCaption = Nothing
        Me.Label2.HelpURL = Nothing
        Me.Label2.Location = New System.Drawing.Point(7, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 17)
        Me.Label2.Text = "Pallet"
        '
        'txtPalletNo
        '
        Me.txtPalletNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPalletNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPalletNo.EscCodeEnabled = False
        Me.txtPalletNo.HelpCaption = Nothing
        Me.txtPalletNo.HelpURL = Nothing
        Me.txtPalletNo.Location = New System.Drawing.Point(68, 10)
        Me.txtPalletNo.Name = "txtPalletNo"
        Me.txtPalletNo.ReadOnly = True
        Me.txtPalletNo.Size = New System.Drawing.Size(155, 21)
        Me.txtPalletNo.TabIndex = 0
        Me.txtPalletNo.Tag_Validating = ""
        '
        'txtCartonNo
        '
        Me.txtCartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartonNo.EscCodeEnabled = False
        Me.txtCartonNo.HelpCaption = Nothing
        Me.txtCartonNo.HelpURL = Nothing
        Me.txtCartonNo.Location = New System.Drawing.Point(77, 33)
        Me.txtCartonNo.Name = "txtCartonNo"
        Me.txtCartonNo.Size = New System.Drawing.Size(165, 21)
        Me.txtCartonNo.TabIndex = 43
        Me.txtCartonNo.Tag_Validating = ""
        '
        'btnClient
        '
        Me.btnClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClient.HelpCaption = Nothing
        Me.btnClient.HelpURL = Nothing
        Me.btnClient.Location = New System.Drawing.Point(6, 7)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(67, 20)
        Me.btnClient.TabIndex = 42
        Me.btnClient.Text = "Client"
        '
        'txtClient
        '
        Me.txtClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClient.EscCodeEnabled = False
        Me.txtClient.HelpCaption = Nothing
        Me.txtClient.HelpURL = Nothing
        Me.txtClient.Location = New System.Drawing.Point(77, 6)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(165, 21)
        Me.txtClient.TabIndex = 41
        Me.txtClient.Tag_Validating = ""
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnQuery)
        Me.PanelB.Location = New System.Drawing.Point(194, 209)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(47, 30)
        '
        'btnQuery
        '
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
        Me.btnClear.HelpCaption = Nothing
        Me.btnClear.HelpURL = Nothing
        Me.btnClear.Location = New System.Drawing.Point(0, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(50, 21)
        Me.btnClear.TabIndex = 46
        Me.btnClear.Text = "Clear"
        '
        'tpgCartonItems
        '
        Me.tpgCartonItems.Controls.Add(Me.ListView_CI)
        Me.tpgCartonItems.Location = New System.Drawing.Point(0, 0)
        Me.tpgCartonItems.Name = "tpgCartonItems"
        Me.tpgCartonItems.Size = New System.Drawing.Size(240, 242)
        Me.tpgCartonItems.Text = "Items"
        '
        'ListView_CI
        '
        Me.ListView_CI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_CI.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListView_CI.Location = New System.Drawing.Point(0, 0)
        Me.ListView_CI.Name = "ListView_CI"
        Me.ListView_CI.Size = New System.Drawing.Size(240, 242)
        Me.ListView_CI.TabIndex = 54
        '
        'tpgCartonDetail
        '
        Me.tpgCartonDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tpgCartonDetail.Controls.Add(Me.Listview_CD)
        Me.tpgCartonDetail.Location = New System.Drawing.Point(0, 0)
        Me.tpgCartonDetail.Name = "tpgCartonDetail"
        Me.tpgCartonDetail.Size = New System.Drawing.Size(240, 242)
        Me.tpgCartonDetail.Text = "Item Details"
        '
        'Listview_CD
        '
        Me.Listview_CD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Listview_CD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Listview_CD.Location = New System.Drawing.Point(0, 0)
        Me.Listview_CD.Name = "Listview_CD"
        Me.Listview_CD.Size = New System.Drawing.Size(240, 242)
        Me.Listview_CD.TabIndex = 53
        '
        'tpgCartonSerials
        '
        Me.tpgCartonSerials.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tpgCartonSerials.Controls.Add(Me.ListView_CS)
        Me.tpgCartonSerials.Location = New System.Drawing.Point(0, 0)
        Me.tpgCartonSerials.Name = "tpgCartonSerials"
        Me.tpgCartonSerials.Size = New System.Drawing.Size(240, 242)
        Me.tpgCartonSerials.Text = "Serials"
        '
        'ListView_CS
        '
        Me.ListView_CS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_CS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ListView_CS.Location = New System.Drawing.Point(0, 0)
        Me.ListView_CS.Name = "ListView_CS"
        Me.ListView_CS.Size = New System.Drawing.Size(240, 242)
        Me.ListView_CS.TabIndex = 56
        '
        'frmQueryCarton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.Name = "frmQueryCarton"
        Me.Text = "Query Carton"
        Me.TabControl1.ResumeLayout(False)
        Me.tpgGeneral.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.tpgCartonItems.ResumeLayout(False)
        Me.tpgCartonDetail.ResumeLayout(False)
        Me.tpgCartonSerials.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgGeneral As System.Windows.Forms.TabPage
    Friend WithEvents txtCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents tpgCartonDetail As System.Windows.Forms.TabPage
    Friend WithEvents tpgCartonSerials As System.Windows.Forms.TabPage
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents Listview_CD As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtPalletNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtStatus As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLocation As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtWarehouse As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents ListView_CS As System.Windows.Forms.ListView
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnQuery As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnClear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnCartonNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tpgCartonItems As System.Windows.Forms.TabPage
    Friend WithEvents ListView_CI As System.Windows.Forms.ListView
End Class
