<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDespatchSOPallet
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.txtH_Status = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.dtpH_DespatchDate = New WMS_RF3_ControlLibrary.CSDateTimePicker
        Me.Label7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.CsButton1 = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Driver = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_DocRefNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_VehicleNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_NewReceiptNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_LoadSummaryRefNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_LoadSummaryNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.PanelB = New System.Windows.Forms.Panel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.tabDetails = New System.Windows.Forms.TabPage
        Me.btnD_ClosePallet = New WMS_RF3_ControlLibrary.CSButton
        Me.lblD_UnclosePallets = New WMS_RF3_ControlLibrary.CSLabel
        Me.Panel_TSK = New System.Windows.Forms.Panel
        Me.CsLabel9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_ScanCountTotal = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.lvwD_Listview = New System.Windows.Forms.ListView
        Me.cboD_ActionMode = New WMS_RF3_ControlLibrary.CSComboBox
        Me.lblD_SOPalletNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtD_SOPalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnD_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtD_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TextBox1 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsTextbox1 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.Panel_TSK.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "MenuItem1"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "MenuItem2"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabHeader)
        Me.TabControl1.Controls.Add(Me.tabDetails)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 2
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.txtH_Status)
        Me.tabHeader.Controls.Add(Me.Label5)
        Me.tabHeader.Controls.Add(Me.dtpH_DespatchDate)
        Me.tabHeader.Controls.Add(Me.Label7)
        Me.tabHeader.Controls.Add(Me.CsButton1)
        Me.tabHeader.Controls.Add(Me.txtH_Driver)
        Me.tabHeader.Controls.Add(Me.btnH_DocRefNo)
        Me.tabHeader.Controls.Add(Me.txtH_VehicleNo)
        Me.tabHeader.Controls.Add(Me.btnH_NewReceiptNo)
        Me.tabHeader.Controls.Add(Me.btnH_LoadSummaryRefNo)
        Me.tabHeader.Controls.Add(Me.txtH_LoadSummaryNo)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(240, 245)
        Me.tabHeader.Text = "Header"
        '
        'txtH_Status
        '
        Me.txtH_Status.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Status.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtH_Status.EscCodeEnabled = False
        Me.txtH_Status.HelpCaption = Nothing
        Me.txtH_Status.HelpURL = Nothing
        Me.txtH_Status.Location = New System.Drawing.Point(78, 112)
        Me.txtH_Status.Name = "txtH_Status"
        Me.txtH_Status.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Status.TabIndex = 90
        Me.txtH_Status.Tag_Validating = ""
        '
        'Label5
        '
        Me.Label5.HelpCaption = Nothing
        Me.Label5.HelpURL = Nothing
        Me.Label5.Location = New System.Drawing.Point(1, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 19)
        Me.Label5.Text = "Status"
        '
        'dtpH_DespatchDate
        '
        Me.dtpH_DespatchDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpH_DespatchDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpH_DespatchDate.Location = New System.Drawing.Point(78, 88)
        Me.dtpH_DespatchDate.Name = "dtpH_DespatchDate"
        Me.dtpH_DespatchDate.Size = New System.Drawing.Size(155, 22)
        Me.dtpH_DespatchDate.TabIndex = 85
        '
        'Label7
        '
        Me.Label7.HelpCaption = Nothing
        Me.Label7.HelpURL = Nothing
        Me.Label7.Location = New System.Drawing.Point(1, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 19)
        Me.Label7.Text = "Dsp Date"
        '
        'CsButton1
        '
        Me.CsButton1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CsButton1.HelpCaption = Nothing
        Me.CsButton1.HelpURL = Nothing
        Me.CsButton1.Location = New System.Drawing.Point(1, 61)
        Me.CsButton1.Name = "CsButton1"
        Me.CsButton1.Size = New System.Drawing.Size(67, 20)
        Me.CsButton1.TabIndex = 83
        Me.CsButton1.Text = "Driver"
        '
        'txtH_Driver
        '
        Me.txtH_Driver.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Driver.EscCodeEnabled = False
        Me.txtH_Driver.HelpCaption = Nothing
        Me.txtH_Driver.HelpURL = Nothing
        Me.txtH_Driver.Location = New System.Drawing.Point(78, 61)
        Me.txtH_Driver.Name = "txtH_Driver"
        Me.txtH_Driver.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Driver.TabIndex = 82
        Me.txtH_Driver.Tag_Validating = ""
        '
        'btnH_DocRefNo
        '
        Me.btnH_DocRefNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_DocRefNo.HelpCaption = Nothing
        Me.btnH_DocRefNo.HelpURL = Nothing
        Me.btnH_DocRefNo.Location = New System.Drawing.Point(1, 34)
        Me.btnH_DocRefNo.Name = "btnH_DocRefNo"
        Me.btnH_DocRefNo.Size = New System.Drawing.Size(67, 20)
        Me.btnH_DocRefNo.TabIndex = 81
        Me.btnH_DocRefNo.Text = "Vehicle #"
        '
        'txtH_VehicleNo
        '
        Me.txtH_VehicleNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_VehicleNo.EscCodeEnabled = False
        Me.txtH_VehicleNo.HelpCaption = Nothing
        Me.txtH_VehicleNo.HelpURL = Nothing
        Me.txtH_VehicleNo.Location = New System.Drawing.Point(78, 34)
        Me.txtH_VehicleNo.Name = "txtH_VehicleNo"
        Me.txtH_VehicleNo.Size = New System.Drawing.Size(155, 21)
        Me.txtH_VehicleNo.TabIndex = 80
        Me.txtH_VehicleNo.Tag_Validating = ""
        '
        'btnH_NewReceiptNo
        '
        Me.btnH_NewReceiptNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_NewReceiptNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_NewReceiptNo.HelpCaption = Nothing
        Me.btnH_NewReceiptNo.HelpURL = Nothing
        Me.btnH_NewReceiptNo.Location = New System.Drawing.Point(211, 7)
        Me.btnH_NewReceiptNo.Name = "btnH_NewReceiptNo"
        Me.btnH_NewReceiptNo.Size = New System.Drawing.Size(23, 20)
        Me.btnH_NewReceiptNo.TabIndex = 50
        Me.btnH_NewReceiptNo.Text = "N"
        '
        'btnH_LoadSummaryRefNo
        '
        Me.btnH_LoadSummaryRefNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_LoadSummaryRefNo.HelpCaption = Nothing
        Me.btnH_LoadSummaryRefNo.HelpURL = Nothing
        Me.btnH_LoadSummaryRefNo.Location = New System.Drawing.Point(1, 7)
        Me.btnH_LoadSummaryRefNo.Name = "btnH_LoadSummaryRefNo"
        Me.btnH_LoadSummaryRefNo.Size = New System.Drawing.Size(67, 20)
        Me.btnH_LoadSummaryRefNo.TabIndex = 49
        Me.btnH_LoadSummaryRefNo.Text = "Ld Ref #"
        '
        'txtH_LoadSummaryNo
        '
        Me.txtH_LoadSummaryNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_LoadSummaryNo.EscCodeEnabled = False
        Me.txtH_LoadSummaryNo.HelpCaption = Nothing
        Me.txtH_LoadSummaryNo.HelpURL = Nothing
        Me.txtH_LoadSummaryNo.Location = New System.Drawing.Point(78, 7)
        Me.txtH_LoadSummaryNo.Name = "txtH_LoadSummaryNo"
        Me.txtH_LoadSummaryNo.Size = New System.Drawing.Size(127, 21)
        Me.txtH_LoadSummaryNo.TabIndex = 48
        Me.txtH_LoadSummaryNo.Tag_Validating = ""
        '
        'PanelB
        '
        Me.PanelB.Location = New System.Drawing.Point(166, 161)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(39, 33)
        '
        'PanelA
        '
        Me.PanelA.Location = New System.Drawing.Point(34, 161)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(39, 33)
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.btnD_ClosePallet)
        Me.tabDetails.Controls.Add(Me.lblD_UnclosePallets)
        Me.tabDetails.Controls.Add(Me.Panel_TSK)
        Me.tabDetails.Controls.Add(Me.btnD_Client)
        Me.tabDetails.Controls.Add(Me.txtD_Client)
        Me.tabDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Size = New System.Drawing.Size(240, 245)
        Me.tabDetails.Text = "Details"
        '
        'btnD_ClosePallet
        '
        Me.btnD_ClosePallet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_ClosePallet.HelpCaption = Nothing
        Me.btnD_ClosePallet.HelpURL = Nothing
        Me.btnD_ClosePallet.Location = New System.Drawing.Point(6, 221)
        Me.btnD_ClosePallet.Name = "btnD_ClosePallet"
        Me.btnD_ClosePallet.Size = New System.Drawing.Size(70, 21)
        Me.btnD_ClosePallet.TabIndex = 74
        Me.btnD_ClosePallet.Text = "Close Pallet"
        '
        'lblD_UnclosePallets
        '
        Me.lblD_UnclosePallets.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblD_UnclosePallets.ForeColor = System.Drawing.Color.Red
        Me.lblD_UnclosePallets.HelpCaption = Nothing
        Me.lblD_UnclosePallets.HelpURL = Nothing
        Me.lblD_UnclosePallets.Location = New System.Drawing.Point(78, 221)
        Me.lblD_UnclosePallets.Name = "lblD_UnclosePallets"
        Me.lblD_UnclosePallets.Size = New System.Drawing.Size(25, 26)
        Me.lblD_UnclosePallets.Text = "0"
        '
        'Panel_TSK
        '
        Me.Panel_TSK.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_TSK.Controls.Add(Me.CsLabel9)
        Me.Panel_TSK.Controls.Add(Me.txtD_ScanCountTotal)
        Me.Panel_TSK.Controls.Add(Me.lvwD_Listview)
        Me.Panel_TSK.Controls.Add(Me.cboD_ActionMode)
        Me.Panel_TSK.Controls.Add(Me.lblD_SOPalletNo)
        Me.Panel_TSK.Controls.Add(Me.txtD_SOPalletNo)
        Me.Panel_TSK.Location = New System.Drawing.Point(4, 34)
        Me.Panel_TSK.Name = "Panel_TSK"
        Me.Panel_TSK.Size = New System.Drawing.Size(236, 180)
        '
        'CsLabel9
        '
        Me.CsLabel9.HelpCaption = Nothing
        Me.CsLabel9.HelpURL = Nothing
        Me.CsLabel9.Location = New System.Drawing.Point(135, 155)
        Me.CsLabel9.Name = "CsLabel9"
        Me.CsLabel9.Size = New System.Drawing.Size(42, 14)
        Me.CsLabel9.Text = "Total"
        '
        'txtD_ScanCountTotal
        '
        Me.txtD_ScanCountTotal.AllowNegative = False
        Me.txtD_ScanCountTotal.AllowSpace = False
        Me.txtD_ScanCountTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtD_ScanCountTotal.ClearIfInvalid = True
        Me.txtD_ScanCountTotal.EscCodeEnabled = False
        Me.txtD_ScanCountTotal.HelpCaption = Nothing
        Me.txtD_ScanCountTotal.HelpURL = Nothing
        Me.txtD_ScanCountTotal.Location = New System.Drawing.Point(183, 155)
        Me.txtD_ScanCountTotal.Name = "txtD_ScanCountTotal"
        Me.txtD_ScanCountTotal.ReadOnly = True
        Me.txtD_ScanCountTotal.ShowInvalidNumbersInRed = True
        Me.txtD_ScanCountTotal.ShowInvalidNumericErrorMessage = True
        Me.txtD_ScanCountTotal.ShowNegativeNumbersInRead = True
        Me.txtD_ScanCountTotal.Size = New System.Drawing.Size(47, 21)
        Me.txtD_ScanCountTotal.TabIndex = 69
        Me.txtD_ScanCountTotal.Tag_Validating = ""
        '
        'lvwD_Listview
        '
        Me.lvwD_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwD_Listview.Location = New System.Drawing.Point(3, 27)
        Me.lvwD_Listview.Name = "lvwD_Listview"
        Me.lvwD_Listview.Size = New System.Drawing.Size(230, 122)
        Me.lvwD_Listview.TabIndex = 67
        Me.lvwD_Listview.View = System.Windows.Forms.View.Details
        '
        'cboD_ActionMode
        '
        Me.cboD_ActionMode.BackColor = System.Drawing.Color.Red
        Me.cboD_ActionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboD_ActionMode.EscCodeEnabled = False
        Me.cboD_ActionMode.ForeColor = System.Drawing.Color.White
        Me.cboD_ActionMode.HelpCaption = Nothing
        Me.cboD_ActionMode.HelpURL = Nothing
        Me.cboD_ActionMode.Items.Add("Add Item")
        Me.cboD_ActionMode.Items.Add("Remove Item")
        Me.cboD_ActionMode.Location = New System.Drawing.Point(5, 155)
        Me.cboD_ActionMode.Name = "cboD_ActionMode"
        Me.cboD_ActionMode.Size = New System.Drawing.Size(100, 22)
        Me.cboD_ActionMode.TabIndex = 64
        Me.cboD_ActionMode.Tag_Validating = ""
        '
        'lblD_SOPalletNo
        '
        Me.lblD_SOPalletNo.HelpCaption = Nothing
        Me.lblD_SOPalletNo.HelpURL = Nothing
        Me.lblD_SOPalletNo.Location = New System.Drawing.Point(5, 3)
        Me.lblD_SOPalletNo.Name = "lblD_SOPalletNo"
        Me.lblD_SOPalletNo.Size = New System.Drawing.Size(63, 14)
        Me.lblD_SOPalletNo.Text = "SO Plt #"
        '
        'txtD_SOPalletNo
        '
        Me.txtD_SOPalletNo.EscCodeEnabled = False
        Me.txtD_SOPalletNo.HelpCaption = Nothing
        Me.txtD_SOPalletNo.HelpURL = Nothing
        Me.txtD_SOPalletNo.Location = New System.Drawing.Point(78, 3)
        Me.txtD_SOPalletNo.Name = "txtD_SOPalletNo"
        Me.txtD_SOPalletNo.Size = New System.Drawing.Size(151, 21)
        Me.txtD_SOPalletNo.TabIndex = 62
        Me.txtD_SOPalletNo.Tag_Validating = ""
        '
        'btnD_Client
        '
        Me.btnD_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnD_Client.HelpCaption = Nothing
        Me.btnD_Client.HelpURL = Nothing
        Me.btnD_Client.Location = New System.Drawing.Point(5, 7)
        Me.btnD_Client.Name = "btnD_Client"
        Me.btnD_Client.Size = New System.Drawing.Size(67, 20)
        Me.btnD_Client.TabIndex = 21
        Me.btnD_Client.Text = "Client"
        '
        'txtD_Client
        '
        Me.txtD_Client.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_Client.EscCodeEnabled = False
        Me.txtD_Client.HelpCaption = Nothing
        Me.txtD_Client.HelpURL = Nothing
        Me.txtD_Client.Location = New System.Drawing.Point(82, 7)
        Me.txtD_Client.Name = "txtD_Client"
        Me.txtD_Client.Size = New System.Drawing.Size(155, 21)
        Me.txtD_Client.TabIndex = 20
        Me.txtD_Client.Tag_Validating = ""
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.CsTextbox1)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(240, 245)
        Me.TabPage1.Text = "TabPage1"
        '
        'TextBox1
        '
        Me.TextBox1.EscCodeEnabled = False
        Me.TextBox1.HelpCaption = Nothing
        Me.TextBox1.HelpURL = Nothing
        Me.TextBox1.Location = New System.Drawing.Point(76, 98)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(94, 21)
        Me.TextBox1.TabIndex = 7
        Me.TextBox1.Tag_Validating = ""
        '
        'CsTextbox1
        '
        Me.CsTextbox1.EscCodeEnabled = False
        Me.CsTextbox1.HelpCaption = Nothing
        Me.CsTextbox1.HelpURL = Nothing
        Me.CsTextbox1.Location = New System.Drawing.Point(70, 125)
        Me.CsTextbox1.Name = "CsTextbox1"
        Me.CsTextbox1.Size = New System.Drawing.Size(100, 21)
        Me.CsTextbox1.TabIndex = 6
        Me.CsTextbox1.Tag_Validating = ""
        '
        'frmDespatchSOPallet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmDespatchSOPallet"
        Me.Text = "Despatch SO Pallet"
        Me.TabControl1.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.Panel_TSK.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents tabDetails As System.Windows.Forms.TabPage
    Friend WithEvents btnH_NewReceiptNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_LoadSummaryRefNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtH_LoadSummaryNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox1 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsTextbox1 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsButton1 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtH_Driver As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_DocRefNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtH_VehicleNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnD_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtD_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Panel_TSK As System.Windows.Forms.Panel
    Friend WithEvents CsLabel9 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_ScanCountTotal As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents lvwD_Listview As System.Windows.Forms.ListView
    Friend WithEvents cboD_ActionMode As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents lblD_SOPalletNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_SOPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnD_ClosePallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblD_UnclosePallets As WMS_RF3_ControlLibrary.CSLabel

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents dtpH_DespatchDate As WMS_RF3_ControlLibrary.CSDateTimePicker
    Friend WithEvents Label7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_Status As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label5 As WMS_RF3_ControlLibrary.CSLabel
End Class
