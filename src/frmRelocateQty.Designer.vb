<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRelocateQty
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents btnM_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnM_Refresh As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tpgMain As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtM_Warehouse As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnM_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtM_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents pnlM_Source As System.Windows.Forms.Panel
    Friend WithEvents rbM_SourceFromCarton As System.Windows.Forms.RadioButton
    Friend WithEvents rbM_SourceFromPallet As System.Windows.Forms.RadioButton
    Friend WithEvents btnM_Source As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtM_SourceNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnM_SourceNew As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents pnlM_Dest As System.Windows.Forms.Panel
    Friend WithEvents btnM_DestNew As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtM_DestNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnM_Dest As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents rbM_DestToCarton As System.Windows.Forms.RadioButton
    Friend WithEvents rbM_DestToPallet As System.Windows.Forms.RadioButton
    Friend WithEvents btnM_SourceFindByLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnM_DestFindByLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tpgSourceItems As System.Windows.Forms.TabPage
    Friend WithEvents tpgDestItems As System.Windows.Forms.TabPage
    Friend WithEvents lvwI_Source As System.Windows.Forms.ListView
    Friend WithEvents lvwI_Destination As System.Windows.Forms.ListView
    Friend WithEvents btnS_MoveToDest As System.Windows.Forms.Button
    Friend WithEvents lblS_Title As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblD_Title As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS_QtyToMove As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtS_StatusMessage As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnM_SourceFindByItem As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnM_DestFindByItem As WMS_RF3_ControlLibrary.CSButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnM_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnM_Refresh = New WMS_RF3_ControlLibrary.CSButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpgMain = New System.Windows.Forms.TabPage
        Me.pnlM_Dest = New System.Windows.Forms.Panel
        Me.btnM_DestFindByItem = New WMS_RF3_ControlLibrary.CSButton
        Me.btnM_DestFindByLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.btnM_DestNew = New WMS_RF3_ControlLibrary.CSButton
        Me.txtM_DestNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnM_Dest = New WMS_RF3_ControlLibrary.CSButton
        Me.rbM_DestToCarton = New System.Windows.Forms.RadioButton
        Me.rbM_DestToPallet = New System.Windows.Forms.RadioButton
        Me.pnlM_Source = New System.Windows.Forms.Panel
        Me.btnM_SourceFindByItem = New WMS_RF3_ControlLibrary.CSButton
        Me.btnM_SourceFindByLocation = New WMS_RF3_ControlLibrary.CSButton
        Me.btnM_SourceNew = New WMS_RF3_ControlLibrary.CSButton
        Me.txtM_SourceNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnM_Source = New WMS_RF3_ControlLibrary.CSButton
        Me.rbM_SourceFromCarton = New System.Windows.Forms.RadioButton
        Me.rbM_SourceFromPallet = New System.Windows.Forms.RadioButton
        Me.Label1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtM_Warehouse = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnM_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtM_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tpgSourceItems = New System.Windows.Forms.TabPage
        Me.txtS_StatusMessage = New WMS_RF3_ControlLibrary.CSTextBox
        Me.txtS_QtyToMove = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblS_Title = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnS_MoveToDest = New System.Windows.Forms.Button
        Me.lvwI_Source = New System.Windows.Forms.ListView
        Me.tpgDestItems = New System.Windows.Forms.TabPage
        Me.lblD_Title = New WMS_RF3_ControlLibrary.CSLabel
        Me.lvwI_Destination = New System.Windows.Forms.ListView
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PanelA.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpgMain.SuspendLayout()
        Me.pnlM_Dest.SuspendLayout()
        Me.pnlM_Source.SuspendLayout()
        Me.tpgSourceItems.SuspendLayout()
        Me.tpgDestItems.SuspendLayout()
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
        Me.MenuItem2.Text = "Refresh"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnM_Clear)
        Me.PanelA.Location = New System.Drawing.Point(7, 211)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(62, 31)
        '
        'btnM_Clear
        '
        Me.btnM_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_Clear.HelpCaption = Nothing
        Me.btnM_Clear.HelpURL = Nothing
        Me.btnM_Clear.Location = New System.Drawing.Point(3, 2)
        Me.btnM_Clear.Name = "btnM_Clear"
        Me.btnM_Clear.Size = New System.Drawing.Size(50, 26)
        Me.btnM_Clear.TabIndex = 21
        Me.btnM_Clear.Text = "Clear"
        '
        'PanelB
        '
        Me.PanelB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelB.Controls.Add(Me.btnM_Refresh)
        Me.PanelB.Location = New System.Drawing.Point(164, 211)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(69, 31)
        '
        'btnM_Refresh
        '
        Me.btnM_Refresh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_Refresh.HelpCaption = Nothing
        Me.btnM_Refresh.HelpURL = Nothing
        Me.btnM_Refresh.Location = New System.Drawing.Point(4, 2)
        Me.btnM_Refresh.Name = "btnM_Refresh"
        Me.btnM_Refresh.Size = New System.Drawing.Size(60, 26)
        Me.btnM_Refresh.TabIndex = 23
        Me.btnM_Refresh.Text = "Refresh"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpgMain)
        Me.TabControl1.Controls.Add(Me.tpgSourceItems)
        Me.TabControl1.Controls.Add(Me.tpgDestItems)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 105
        '
        'tpgMain
        '
        Me.tpgMain.Controls.Add(Me.pnlM_Dest)
        Me.tpgMain.Controls.Add(Me.pnlM_Source)
        Me.tpgMain.Controls.Add(Me.Label1)
        Me.tpgMain.Controls.Add(Me.txtM_Warehouse)
        Me.tpgMain.Controls.Add(Me.btnM_Client)
        Me.tpgMain.Controls.Add(Me.txtM_Client)
        Me.tpgMain.Controls.Add(Me.PanelB)
        Me.tpgMain.Controls.Add(Me.PanelA)
        Me.tpgMain.Location = New System.Drawing.Point(0, 0)
        Me.tpgMain.Name = "tpgMain"
        Me.tpgMain.Size = New System.Drawing.Size(240, 245)
        Me.tpgMain.Text = "Main"
        '
        'pnlM_Dest
        '
        Me.pnlM_Dest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlM_Dest.Controls.Add(Me.btnM_DestFindByItem)
        Me.pnlM_Dest.Controls.Add(Me.btnM_DestFindByLocation)
        Me.pnlM_Dest.Controls.Add(Me.btnM_DestNew)
        Me.pnlM_Dest.Controls.Add(Me.txtM_DestNo)
        Me.pnlM_Dest.Controls.Add(Me.btnM_Dest)
        Me.pnlM_Dest.Controls.Add(Me.rbM_DestToCarton)
        Me.pnlM_Dest.Controls.Add(Me.rbM_DestToPallet)
        Me.pnlM_Dest.Location = New System.Drawing.Point(7, 134)
        Me.pnlM_Dest.Name = "pnlM_Dest"
        Me.pnlM_Dest.Size = New System.Drawing.Size(227, 72)
        '
        'btnM_DestFindByItem
        '
        Me.btnM_DestFindByItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_DestFindByItem.HelpCaption = Nothing
        Me.btnM_DestFindByItem.HelpURL = Nothing
        Me.btnM_DestFindByItem.Location = New System.Drawing.Point(121, 49)
        Me.btnM_DestFindByItem.Name = "btnM_DestFindByItem"
        Me.btnM_DestFindByItem.Size = New System.Drawing.Size(77, 20)
        Me.btnM_DestFindByItem.TabIndex = 34
        Me.btnM_DestFindByItem.Text = "Find By Item"
        '
        'btnM_DestFindByLocation
        '
        Me.btnM_DestFindByLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_DestFindByLocation.HelpCaption = Nothing
        Me.btnM_DestFindByLocation.HelpURL = Nothing
        Me.btnM_DestFindByLocation.Location = New System.Drawing.Point(3, 49)
        Me.btnM_DestFindByLocation.Name = "btnM_DestFindByLocation"
        Me.btnM_DestFindByLocation.Size = New System.Drawing.Size(108, 20)
        Me.btnM_DestFindByLocation.TabIndex = 33
        Me.btnM_DestFindByLocation.Text = "Find by Location"
        '
        'btnM_DestNew
        '
        Me.btnM_DestNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_DestNew.HelpCaption = Nothing
        Me.btnM_DestNew.HelpURL = Nothing
        Me.btnM_DestNew.Location = New System.Drawing.Point(204, 25)
        Me.btnM_DestNew.Name = "btnM_DestNew"
        Me.btnM_DestNew.Size = New System.Drawing.Size(20, 20)
        Me.btnM_DestNew.TabIndex = 31
        Me.btnM_DestNew.Text = "N"
        '
        'txtM_DestNo
        '
        Me.txtM_DestNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtM_DestNo.EscCodeEnabled = False
        Me.txtM_DestNo.HelpCaption = Nothing
        Me.txtM_DestNo.HelpURL = Nothing
        Me.txtM_DestNo.Location = New System.Drawing.Point(55, 25)
        Me.txtM_DestNo.Name = "txtM_DestNo"
        Me.txtM_DestNo.Size = New System.Drawing.Size(146, 21)
        Me.txtM_DestNo.TabIndex = 30
        Me.txtM_DestNo.Tag_Validating = ""
        Me.txtM_DestNo.Text = "12345678901234567890"
        '
        'btnM_Dest
        '
        Me.btnM_Dest.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_Dest.HelpCaption = Nothing
        Me.btnM_Dest.HelpURL = Nothing
        Me.btnM_Dest.Location = New System.Drawing.Point(3, 25)
        Me.btnM_Dest.Name = "btnM_Dest"
        Me.btnM_Dest.Size = New System.Drawing.Size(50, 20)
        Me.btnM_Dest.TabIndex = 29
        Me.btnM_Dest.Text = "To"
        '
        'rbM_DestToCarton
        '
        Me.rbM_DestToCarton.Location = New System.Drawing.Point(121, 3)
        Me.rbM_DestToCarton.Name = "rbM_DestToCarton"
        Me.rbM_DestToCarton.Size = New System.Drawing.Size(100, 20)
        Me.rbM_DestToCarton.TabIndex = 3
        Me.rbM_DestToCarton.Text = "To Carton"
        '
        'rbM_DestToPallet
        '
        Me.rbM_DestToPallet.Location = New System.Drawing.Point(3, 3)
        Me.rbM_DestToPallet.Name = "rbM_DestToPallet"
        Me.rbM_DestToPallet.Size = New System.Drawing.Size(100, 20)
        Me.rbM_DestToPallet.TabIndex = 1
        Me.rbM_DestToPallet.Text = "To Pallet"
        '
        'pnlM_Source
        '
        Me.pnlM_Source.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlM_Source.Controls.Add(Me.btnM_SourceFindByItem)
        Me.pnlM_Source.Controls.Add(Me.btnM_SourceFindByLocation)
        Me.pnlM_Source.Controls.Add(Me.btnM_SourceNew)
        Me.pnlM_Source.Controls.Add(Me.txtM_SourceNo)
        Me.pnlM_Source.Controls.Add(Me.btnM_Source)
        Me.pnlM_Source.Controls.Add(Me.rbM_SourceFromCarton)
        Me.pnlM_Source.Controls.Add(Me.rbM_SourceFromPallet)
        Me.pnlM_Source.Location = New System.Drawing.Point(7, 56)
        Me.pnlM_Source.Name = "pnlM_Source"
        Me.pnlM_Source.Size = New System.Drawing.Size(227, 72)
        '
        'btnM_SourceFindByItem
        '
        Me.btnM_SourceFindByItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_SourceFindByItem.HelpCaption = Nothing
        Me.btnM_SourceFindByItem.HelpURL = Nothing
        Me.btnM_SourceFindByItem.Location = New System.Drawing.Point(121, 49)
        Me.btnM_SourceFindByItem.Name = "btnM_SourceFindByItem"
        Me.btnM_SourceFindByItem.Size = New System.Drawing.Size(77, 20)
        Me.btnM_SourceFindByItem.TabIndex = 33
        Me.btnM_SourceFindByItem.Text = "Find By Item"
        '
        'btnM_SourceFindByLocation
        '
        Me.btnM_SourceFindByLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_SourceFindByLocation.HelpCaption = Nothing
        Me.btnM_SourceFindByLocation.HelpURL = Nothing
        Me.btnM_SourceFindByLocation.Location = New System.Drawing.Point(3, 49)
        Me.btnM_SourceFindByLocation.Name = "btnM_SourceFindByLocation"
        Me.btnM_SourceFindByLocation.Size = New System.Drawing.Size(108, 20)
        Me.btnM_SourceFindByLocation.TabIndex = 32
        Me.btnM_SourceFindByLocation.Text = "Find by Location"
        '
        'btnM_SourceNew
        '
        Me.btnM_SourceNew.BackColor = System.Drawing.Color.Red
        Me.btnM_SourceNew.Enabled = False
        Me.btnM_SourceNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_SourceNew.HelpCaption = Nothing
        Me.btnM_SourceNew.HelpURL = Nothing
        Me.btnM_SourceNew.Location = New System.Drawing.Point(204, 49)
        Me.btnM_SourceNew.Name = "btnM_SourceNew"
        Me.btnM_SourceNew.Size = New System.Drawing.Size(20, 20)
        Me.btnM_SourceNew.TabIndex = 31
        Me.btnM_SourceNew.Text = "N"
        Me.btnM_SourceNew.Visible = False
        '
        'txtM_SourceNo
        '
        Me.txtM_SourceNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtM_SourceNo.EscCodeEnabled = False
        Me.txtM_SourceNo.HelpCaption = Nothing
        Me.txtM_SourceNo.HelpURL = Nothing
        Me.txtM_SourceNo.Location = New System.Drawing.Point(55, 25)
        Me.txtM_SourceNo.Name = "txtM_SourceNo"
        Me.txtM_SourceNo.Size = New System.Drawing.Size(169, 21)
        Me.txtM_SourceNo.TabIndex = 30
        Me.txtM_SourceNo.Tag_Validating = ""
        Me.txtM_SourceNo.Text = "12345678901234567890"
        '
        'btnM_Source
        '
        Me.btnM_Source.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_Source.HelpCaption = Nothing
        Me.btnM_Source.HelpURL = Nothing
        Me.btnM_Source.Location = New System.Drawing.Point(3, 25)
        Me.btnM_Source.Name = "btnM_Source"
        Me.btnM_Source.Size = New System.Drawing.Size(50, 20)
        Me.btnM_Source.TabIndex = 29
        Me.btnM_Source.Text = "From"
        '
        'rbM_SourceFromCarton
        '
        Me.rbM_SourceFromCarton.Location = New System.Drawing.Point(121, 3)
        Me.rbM_SourceFromCarton.Name = "rbM_SourceFromCarton"
        Me.rbM_SourceFromCarton.Size = New System.Drawing.Size(100, 20)
        Me.rbM_SourceFromCarton.TabIndex = 3
        Me.rbM_SourceFromCarton.Text = "From Carton"
        '
        'rbM_SourceFromPallet
        '
        Me.rbM_SourceFromPallet.Location = New System.Drawing.Point(3, 3)
        Me.rbM_SourceFromPallet.Name = "rbM_SourceFromPallet"
        Me.rbM_SourceFromPallet.Size = New System.Drawing.Size(100, 20)
        Me.rbM_SourceFromPallet.TabIndex = 1
        Me.rbM_SourceFromPallet.Text = "From Pallet"
        '
        'Label1
        '
        Me.Label1.HelpCaption = Nothing
        Me.Label1.HelpURL = Nothing
        Me.Label1.Location = New System.Drawing.Point(3, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 21)
        Me.Label1.Text = "Warehouse"
        '
        'txtM_Warehouse
        '
        Me.txtM_Warehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtM_Warehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtM_Warehouse.EscCodeEnabled = False
        Me.txtM_Warehouse.HelpCaption = Nothing
        Me.txtM_Warehouse.HelpURL = Nothing
        Me.txtM_Warehouse.Location = New System.Drawing.Point(82, 30)
        Me.txtM_Warehouse.Name = "txtM_Warehouse"
        Me.txtM_Warehouse.ReadOnly = True
        Me.txtM_Warehouse.Size = New System.Drawing.Size(153, 21)
        Me.txtM_Warehouse.TabIndex = 30
        Me.txtM_Warehouse.Tag_Validating = ""
        '
        'btnM_Client
        '
        Me.btnM_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnM_Client.HelpCaption = Nothing
        Me.btnM_Client.HelpURL = Nothing
        Me.btnM_Client.Location = New System.Drawing.Point(3, 3)
        Me.btnM_Client.Name = "btnM_Client"
        Me.btnM_Client.Size = New System.Drawing.Size(65, 20)
        Me.btnM_Client.TabIndex = 28
        Me.btnM_Client.Text = "Client"
        '
        'txtM_Client
        '
        Me.txtM_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtM_Client.EscCodeEnabled = False
        Me.txtM_Client.HelpCaption = Nothing
        Me.txtM_Client.HelpURL = Nothing
        Me.txtM_Client.Location = New System.Drawing.Point(82, 3)
        Me.txtM_Client.Name = "txtM_Client"
        Me.txtM_Client.Size = New System.Drawing.Size(153, 21)
        Me.txtM_Client.TabIndex = 27
        Me.txtM_Client.Tag_Validating = ""
        '
        'tpgSourceItems
        '
        Me.tpgSourceItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tpgSourceItems.Controls.Add(Me.txtS_StatusMessage)
        Me.tpgSourceItems.Controls.Add(Me.txtS_QtyToMove)
        Me.tpgSourceItems.Controls.Add(Me.lblS_Title)
        Me.tpgSourceItems.Controls.Add(Me.btnS_MoveToDest)
        Me.tpgSourceItems.Controls.Add(Me.lvwI_Source)
        Me.tpgSourceItems.Location = New System.Drawing.Point(0, 0)
        Me.tpgSourceItems.Name = "tpgSourceItems"
        Me.tpgSourceItems.Size = New System.Drawing.Size(240, 245)
        Me.tpgSourceItems.Text = "Source"
        '
        'txtS_StatusMessage
        '
        Me.txtS_StatusMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS_StatusMessage.EscCodeEnabled = False
        Me.txtS_StatusMessage.HelpCaption = Nothing
        Me.txtS_StatusMessage.HelpURL = Nothing
        Me.txtS_StatusMessage.Location = New System.Drawing.Point(6, 215)
        Me.txtS_StatusMessage.Multiline = True
        Me.txtS_StatusMessage.Name = "txtS_StatusMessage"
        Me.txtS_StatusMessage.ReadOnly = True
        Me.txtS_StatusMessage.Size = New System.Drawing.Size(227, 28)
        Me.txtS_StatusMessage.TabIndex = 93
        Me.txtS_StatusMessage.Tag_Validating = ""
        '
        'txtS_QtyToMove
        '
        Me.txtS_QtyToMove.EscCodeEnabled = False
        Me.txtS_QtyToMove.HelpCaption = Nothing
        Me.txtS_QtyToMove.HelpURL = Nothing
        Me.txtS_QtyToMove.Location = New System.Drawing.Point(167, 188)
        Me.txtS_QtyToMove.Name = "txtS_QtyToMove"
        Me.txtS_QtyToMove.Size = New System.Drawing.Size(66, 21)
        Me.txtS_QtyToMove.TabIndex = 90
        Me.txtS_QtyToMove.Tag_Validating = ""
        '
        'lblS_Title
        '
        Me.lblS_Title.HelpCaption = Nothing
        Me.lblS_Title.HelpURL = Nothing
        Me.lblS_Title.Location = New System.Drawing.Point(7, 4)
        Me.lblS_Title.Name = "lblS_Title"
        Me.lblS_Title.Size = New System.Drawing.Size(226, 15)
        Me.lblS_Title.Text = "Items on Source"
        '
        'btnS_MoveToDest
        '
        Me.btnS_MoveToDest.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnS_MoveToDest.Location = New System.Drawing.Point(7, 189)
        Me.btnS_MoveToDest.Name = "btnS_MoveToDest"
        Me.btnS_MoveToDest.Size = New System.Drawing.Size(138, 20)
        Me.btnS_MoveToDest.TabIndex = 2
        Me.btnS_MoveToDest.Text = "Move to Dest XXX"
        '
        'lvwI_Source
        '
        Me.lvwI_Source.Location = New System.Drawing.Point(7, 25)
        Me.lvwI_Source.Name = "lvwI_Source"
        Me.lvwI_Source.Size = New System.Drawing.Size(226, 158)
        Me.lvwI_Source.TabIndex = 1
        '
        'tpgDestItems
        '
        Me.tpgDestItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tpgDestItems.Controls.Add(Me.lblD_Title)
        Me.tpgDestItems.Controls.Add(Me.lvwI_Destination)
        Me.tpgDestItems.Location = New System.Drawing.Point(0, 0)
        Me.tpgDestItems.Name = "tpgDestItems"
        Me.tpgDestItems.Size = New System.Drawing.Size(232, 242)
        Me.tpgDestItems.Text = "Dest"
        '
        'lblD_Title
        '
        Me.lblD_Title.HelpCaption = Nothing
        Me.lblD_Title.HelpURL = Nothing
        Me.lblD_Title.Location = New System.Drawing.Point(7, 4)
        Me.lblD_Title.Name = "lblD_Title"
        Me.lblD_Title.Size = New System.Drawing.Size(226, 15)
        Me.lblD_Title.Text = "Items on Destination"
        '
        'lvwI_Destination
        '
        Me.lvwI_Destination.Location = New System.Drawing.Point(7, 25)
        Me.lvwI_Destination.Name = "lvwI_Destination"
        Me.lvwI_Destination.Size = New System.Drawing.Size(226, 158)
        Me.lvwI_Destination.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(232, 242)
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(232, 242)
        '
        'frmRelocateQty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmRelocateQty"
        Me.Text = "Relocate Qty"
        Me.PanelA.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpgMain.ResumeLayout(False)
        Me.pnlM_Dest.ResumeLayout(False)
        Me.pnlM_Source.ResumeLayout(False)
        Me.tpgSourceItems.ResumeLayout(False)
        Me.tpgDestItems.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
