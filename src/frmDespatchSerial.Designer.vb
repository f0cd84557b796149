<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDespatchSerial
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.rbH_PickByWO = New System.Windows.Forms.RadioButton
        Me.rbH_PickBySO = New System.Windows.Forms.RadioButton
        Me.txtH_DONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_DONo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_SONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_SONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.tabSource = New System.Windows.Forms.TabPage
        Me.lvwS_Listview = New System.Windows.Forms.ListView
        Me.btnS_PalletFrom = New WMS_RF3_ControlLibrary.CSButton
        Me.txtS_PalletNoFrom = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txtS_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnS_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.tabDestination = New System.Windows.Forms.TabPage
        Me.btnD_Add = New WMS_RF3_ControlLibrary.CSButton
        Me.lvwD_Listview = New System.Windows.Forms.ListView
        Me.btnD_NewPalletNo = New WMS_RF3_ControlLibrary.CSButton
        Me.btnD_CartonNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtD_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnD_PalletTo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtD_PalletNoTo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.tabOther = New System.Windows.Forms.TabPage
        Me.PanelB = New System.Windows.Forms.Panel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.TextBox1 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.CsTextbox1 = New WMS_RF3_ControlLibrary.CSTextBox
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.tabSource.SuspendLayout()
        Me.tabDestination.SuspendLayout()
        Me.tabOther.SuspendLayout()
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
        Me.TabControl1.Controls.Add(Me.tabSource)
        Me.TabControl1.Controls.Add(Me.tabDestination)
        Me.TabControl1.Controls.Add(Me.tabOther)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 265)
        Me.TabControl1.TabIndex = 2
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.rbH_PickByWO)
        Me.tabHeader.Controls.Add(Me.rbH_PickBySO)
        Me.tabHeader.Controls.Add(Me.txtH_DONo)
        Me.tabHeader.Controls.Add(Me.btnH_DONo)
        Me.tabHeader.Controls.Add(Me.btnH_SONo)
        Me.tabHeader.Controls.Add(Me.txtH_SONo)
        Me.tabHeader.Controls.Add(Me.txtH_Client)
        Me.tabHeader.Controls.Add(Me.btnH_Client)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(240, 242)
        Me.tabHeader.Text = "Header"
        '
        'rbH_PickByWO
        '
        Me.rbH_PickByWO.Location = New System.Drawing.Point(209, 60)
        Me.rbH_PickByWO.Name = "rbH_PickByWO"
        Me.rbH_PickByWO.Size = New System.Drawing.Size(19, 21)
        Me.rbH_PickByWO.TabIndex = 127
        Me.rbH_PickByWO.Text = "RadioButton2"
        '
        'rbH_PickBySO
        '
        Me.rbH_PickBySO.Location = New System.Drawing.Point(209, 33)
        Me.rbH_PickBySO.Name = "rbH_PickBySO"
        Me.rbH_PickBySO.Size = New System.Drawing.Size(19, 21)
        Me.rbH_PickBySO.TabIndex = 126
        Me.rbH_PickBySO.Text = "RadioButton1"
        '
        'txtH_DONo
        '
        Me.txtH_DONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_DONo.EscCodeEnabled = False
        Me.txtH_DONo.HelpCaption = Nothing
        Me.txtH_DONo.HelpURL = Nothing
        Me.txtH_DONo.Location = New System.Drawing.Point(78, 34)
        Me.txtH_DONo.Name = "txtH_DONo"
        Me.txtH_DONo.Size = New System.Drawing.Size(125, 21)
        Me.txtH_DONo.TabIndex = 124
        Me.txtH_DONo.Tag_Validating = ""
        '
        'btnH_DONo
        '
        Me.btnH_DONo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular)
        Me.btnH_DONo.HelpCaption = Nothing
        Me.btnH_DONo.HelpURL = Nothing
        Me.btnH_DONo.Location = New System.Drawing.Point(7, 34)
        Me.btnH_DONo.Name = "btnH_DONo"
        Me.btnH_DONo.Size = New System.Drawing.Size(65, 21)
        Me.btnH_DONo.TabIndex = 125
        Me.btnH_DONo.Text = "DO #"
        '
        'btnH_SONo
        '
        Me.btnH_SONo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular)
        Me.btnH_SONo.HelpCaption = Nothing
        Me.btnH_SONo.HelpURL = Nothing
        Me.btnH_SONo.Location = New System.Drawing.Point(7, 60)
        Me.btnH_SONo.Name = "btnH_SONo"
        Me.btnH_SONo.Size = New System.Drawing.Size(65, 21)
        Me.btnH_SONo.TabIndex = 123
        Me.btnH_SONo.Text = "SO #"
        '
        'txtH_SONo
        '
        Me.txtH_SONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_SONo.EscCodeEnabled = False
        Me.txtH_SONo.HelpCaption = Nothing
        Me.txtH_SONo.HelpURL = Nothing
        Me.txtH_SONo.Location = New System.Drawing.Point(78, 60)
        Me.txtH_SONo.Name = "txtH_SONo"
        Me.txtH_SONo.Size = New System.Drawing.Size(126, 21)
        Me.txtH_SONo.TabIndex = 122
        Me.txtH_SONo.Tag_Validating = ""
        '
        'txtH_Client
        '
        Me.txtH_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtH_Client.EscCodeEnabled = False
        Me.txtH_Client.HelpCaption = Nothing
        Me.txtH_Client.HelpURL = Nothing
        Me.txtH_Client.Location = New System.Drawing.Point(78, 7)
        Me.txtH_Client.Name = "txtH_Client"
        Me.txtH_Client.Size = New System.Drawing.Size(155, 21)
        Me.txtH_Client.TabIndex = 31
        Me.txtH_Client.Tag_Validating = ""
        '
        'btnH_Client
        '
        Me.btnH_Client.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular)
        Me.btnH_Client.HelpCaption = Nothing
        Me.btnH_Client.HelpURL = Nothing
        Me.btnH_Client.Location = New System.Drawing.Point(7, 7)
        Me.btnH_Client.Name = "btnH_Client"
        Me.btnH_Client.Size = New System.Drawing.Size(65, 21)
        Me.btnH_Client.TabIndex = 32
        Me.btnH_Client.Text = "Client"
        '
        'tabSource
        '
        Me.tabSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tabSource.Controls.Add(Me.lvwS_Listview)
        Me.tabSource.Controls.Add(Me.btnS_PalletFrom)
        Me.tabSource.Controls.Add(Me.txtS_PalletNoFrom)
        Me.tabSource.Controls.Add(Me.txtS_Client)
        Me.tabSource.Controls.Add(Me.btnS_Client)
        Me.tabSource.Location = New System.Drawing.Point(0, 0)
        Me.tabSource.Name = "tabSource"
        Me.tabSource.Size = New System.Drawing.Size(240, 242)
        Me.tabSource.Text = "Source"
        '
        'lvwS_Listview
        '
        Me.lvwS_Listview.Location = New System.Drawing.Point(7, 54)
        Me.lvwS_Listview.Name = "lvwS_Listview"
        Me.lvwS_Listview.Size = New System.Drawing.Size(230, 185)
        Me.lvwS_Listview.TabIndex = 190
        Me.lvwS_Listview.View = System.Windows.Forms.View.Details
        '
        'btnS_PalletFrom
        '
        Me.btnS_PalletFrom.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular)
        Me.btnS_PalletFrom.HelpCaption = Nothing
        Me.btnS_PalletFrom.HelpURL = Nothing
        Me.btnS_PalletFrom.Location = New System.Drawing.Point(7, 27)
        Me.btnS_PalletFrom.Name = "btnS_PalletFrom"
        Me.btnS_PalletFrom.Size = New System.Drawing.Size(65, 21)
        Me.btnS_PalletFrom.TabIndex = 189
        Me.btnS_PalletFrom.Text = "Pallet Fr"
        '
        'txtS_PalletNoFrom
        '
        Me.txtS_PalletNoFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_PalletNoFrom.BackColor = System.Drawing.Color.White
        Me.txtS_PalletNoFrom.EscCodeEnabled = False
        Me.txtS_PalletNoFrom.HelpCaption = Nothing
        Me.txtS_PalletNoFrom.HelpURL = Nothing
        Me.txtS_PalletNoFrom.Location = New System.Drawing.Point(78, 27)
        Me.txtS_PalletNoFrom.Name = "txtS_PalletNoFrom"
        Me.txtS_PalletNoFrom.Size = New System.Drawing.Size(155, 21)
        Me.txtS_PalletNoFrom.TabIndex = 33
        Me.txtS_PalletNoFrom.Tag_Validating = ""
        '
        'txtS_Client
        '
        Me.txtS_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_Client.EscCodeEnabled = False
        Me.txtS_Client.HelpCaption = Nothing
        Me.txtS_Client.HelpURL = Nothing
        Me.txtS_Client.Location = New System.Drawing.Point(78, 3)
        Me.txtS_Client.Name = "txtS_Client"
        Me.txtS_Client.Size = New System.Drawing.Size(155, 21)
        Me.txtS_Client.TabIndex = 32
        Me.txtS_Client.Tag_Validating = ""
        '
        'btnS_Client
        '
        Me.btnS_Client.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular)
        Me.btnS_Client.HelpCaption = Nothing
        Me.btnS_Client.HelpURL = Nothing
        Me.btnS_Client.Location = New System.Drawing.Point(7, 3)
        Me.btnS_Client.Name = "btnS_Client"
        Me.btnS_Client.Size = New System.Drawing.Size(65, 21)
        Me.btnS_Client.TabIndex = 31
        Me.btnS_Client.Text = "Client"
        '
        'tabDestination
        '
        Me.tabDestination.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tabDestination.Controls.Add(Me.btnD_Add)
        Me.tabDestination.Controls.Add(Me.lvwD_Listview)
        Me.tabDestination.Controls.Add(Me.btnD_NewPalletNo)
        Me.tabDestination.Controls.Add(Me.btnD_CartonNo)
        Me.tabDestination.Controls.Add(Me.txtD_CartonNo)
        Me.tabDestination.Controls.Add(Me.btnD_PalletTo)
        Me.tabDestination.Controls.Add(Me.txtD_PalletNoTo)
        Me.tabDestination.Location = New System.Drawing.Point(0, 0)
        Me.tabDestination.Name = "tabDestination"
        Me.tabDestination.Size = New System.Drawing.Size(240, 242)
        Me.tabDestination.Text = "Destination"
        '
        'btnD_Add
        '
        Me.btnD_Add.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular)
        Me.btnD_Add.HelpCaption = Nothing
        Me.btnD_Add.HelpURL = Nothing
        Me.btnD_Add.Location = New System.Drawing.Point(202, 27)
        Me.btnD_Add.Name = "btnD_Add"
        Me.btnD_Add.Size = New System.Drawing.Size(35, 21)
        Me.btnD_Add.TabIndex = 196
        Me.btnD_Add.Text = "Add"
        '
        'lvwD_Listview
        '
        Me.lvwD_Listview.Location = New System.Drawing.Point(7, 54)
        Me.lvwD_Listview.Name = "lvwD_Listview"
        Me.lvwD_Listview.Size = New System.Drawing.Size(230, 185)
        Me.lvwD_Listview.TabIndex = 195
        Me.lvwD_Listview.View = System.Windows.Forms.View.Details
        '
        'btnD_NewPalletNo
        '
        Me.btnD_NewPalletNo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular)
        Me.btnD_NewPalletNo.HelpCaption = Nothing
        Me.btnD_NewPalletNo.HelpURL = Nothing
        Me.btnD_NewPalletNo.Location = New System.Drawing.Point(219, 3)
        Me.btnD_NewPalletNo.Name = "btnD_NewPalletNo"
        Me.btnD_NewPalletNo.Size = New System.Drawing.Size(18, 21)
        Me.btnD_NewPalletNo.TabIndex = 194
        Me.btnD_NewPalletNo.Text = "N"
        '
        'btnD_CartonNo
        '
        Me.btnD_CartonNo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular)
        Me.btnD_CartonNo.HelpCaption = Nothing
        Me.btnD_CartonNo.HelpURL = Nothing
        Me.btnD_CartonNo.Location = New System.Drawing.Point(7, 27)
        Me.btnD_CartonNo.Name = "btnD_CartonNo"
        Me.btnD_CartonNo.Size = New System.Drawing.Size(65, 21)
        Me.btnD_CartonNo.TabIndex = 193
        Me.btnD_CartonNo.Text = "Carton"
        '
        'txtD_CartonNo
        '
        Me.txtD_CartonNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_CartonNo.BackColor = System.Drawing.Color.White
        Me.txtD_CartonNo.EscCodeEnabled = False
        Me.txtD_CartonNo.HelpCaption = Nothing
        Me.txtD_CartonNo.HelpURL = Nothing
        Me.txtD_CartonNo.Location = New System.Drawing.Point(78, 27)
        Me.txtD_CartonNo.Name = "txtD_CartonNo"
        Me.txtD_CartonNo.Size = New System.Drawing.Size(122, 21)
        Me.txtD_CartonNo.TabIndex = 192
        Me.txtD_CartonNo.Tag_Validating = ""
        '
        'btnD_PalletTo
        '
        Me.btnD_PalletTo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular)
        Me.btnD_PalletTo.HelpCaption = Nothing
        Me.btnD_PalletTo.HelpURL = Nothing
        Me.btnD_PalletTo.Location = New System.Drawing.Point(7, 3)
        Me.btnD_PalletTo.Name = "btnD_PalletTo"
        Me.btnD_PalletTo.Size = New System.Drawing.Size(65, 21)
        Me.btnD_PalletTo.TabIndex = 191
        Me.btnD_PalletTo.Text = "Pallet To"
        '
        'txtD_PalletNoTo
        '
        Me.txtD_PalletNoTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_PalletNoTo.BackColor = System.Drawing.Color.White
        Me.txtD_PalletNoTo.EscCodeEnabled = False
        Me.txtD_PalletNoTo.HelpCaption = Nothing
        Me.txtD_PalletNoTo.HelpURL = Nothing
        Me.txtD_PalletNoTo.Location = New System.Drawing.Point(78, 3)
        Me.txtD_PalletNoTo.Name = "txtD_PalletNoTo"
        Me.txtD_PalletNoTo.Size = New System.Drawing.Size(135, 21)
        Me.txtD_PalletNoTo.TabIndex = 190
        Me.txtD_PalletNoTo.Tag_Validating = ""
        Me.txtD_PalletNoTo.Text = "DEMO-STR9012345678"
        '
        'tabOther
        '
        Me.tabOther.Controls.Add(Me.PanelB)
        Me.tabOther.Controls.Add(Me.PanelA)
        Me.tabOther.Controls.Add(Me.TextBox1)
        Me.tabOther.Controls.Add(Me.CsTextbox1)
        Me.tabOther.Location = New System.Drawing.Point(0, 0)
        Me.tabOther.Name = "tabOther"
        Me.tabOther.Size = New System.Drawing.Size(232, 239)
        '
        'PanelB
        '
        Me.PanelB.Location = New System.Drawing.Point(167, 137)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(39, 33)
        '
        'PanelA
        '
        Me.PanelA.Location = New System.Drawing.Point(35, 137)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(39, 33)
        '
        'TextBox1
        '
        Me.TextBox1.EscCodeEnabled = False
        Me.TextBox1.HelpCaption = Nothing
        Me.TextBox1.HelpURL = Nothing
        Me.TextBox1.Location = New System.Drawing.Point(74, 111)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(94, 21)
        Me.TextBox1.TabIndex = 9
        Me.TextBox1.Tag_Validating = ""
        '
        'CsTextbox1
        '
        Me.CsTextbox1.EscCodeEnabled = False
        Me.CsTextbox1.HelpCaption = Nothing
        Me.CsTextbox1.HelpURL = Nothing
        Me.CsTextbox1.Location = New System.Drawing.Point(74, 72)
        Me.CsTextbox1.Name = "CsTextbox1"
        Me.CsTextbox1.Size = New System.Drawing.Size(100, 21)
        Me.CsTextbox1.TabIndex = 8
        Me.CsTextbox1.Tag_Validating = ""
        '
        'SIP
        '
        '
        'frmDespatchSerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmDespatchSerial"
        Me.Text = "Despatch Serial"
        Me.TabControl1.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.tabSource.ResumeLayout(False)
        Me.tabDestination.ResumeLayout(False)
        Me.tabOther.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabSource As System.Windows.Forms.TabPage
    Friend WithEvents tabDestination As System.Windows.Forms.TabPage
    Friend WithEvents btnS_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtS_PalletNoFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnS_PalletFrom As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabOther As System.Windows.Forms.TabPage
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsTextbox1 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents lvwS_Listview As System.Windows.Forms.ListView
    Friend WithEvents btnD_PalletTo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtD_PalletNoTo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lvwD_Listview As System.Windows.Forms.ListView
    Friend WithEvents btnD_NewPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnD_CartonNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtD_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnD_Add As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents txtH_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_SONo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtH_SONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents rbH_PickByWO As System.Windows.Forms.RadioButton
    Friend WithEvents rbH_PickBySO As System.Windows.Forms.RadioButton
    Friend WithEvents txtH_DONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_DONo As WMS_RF3_ControlLibrary.CSButton
End Class
