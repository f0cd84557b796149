<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSwapRecordingSerial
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
        Me.tabMain = New System.Windows.Forms.TabPage
        Me.txt_Status = New System.Windows.Forms.TextBox
        Me.PanelB = New System.Windows.Forms.Panel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btn_Swap = New WMS_RF3_ControlLibrary.CSButton
        Me.CsLabel1 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txt_NewSerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btn_OldSerial = New WMS_RF3_ControlLibrary.CSButton
        Me.txt_OldSerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btn_Item = New WMS_RF3_ControlLibrary.CSButton
        Me.txt_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btn_SONo = New WMS_RF3_ControlLibrary.CSButton
        Me.txt_SONo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txt_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btn_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabMain.SuspendLayout()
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
        Me.TabControl1.Controls.Add(Me.tabMain)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 23
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.txt_Status)
        Me.tabMain.Controls.Add(Me.PanelB)
        Me.tabMain.Controls.Add(Me.PanelA)
        Me.tabMain.Controls.Add(Me.btn_Swap)
        Me.tabMain.Controls.Add(Me.CsLabel1)
        Me.tabMain.Controls.Add(Me.txt_NewSerialNo)
        Me.tabMain.Controls.Add(Me.btn_OldSerial)
        Me.tabMain.Controls.Add(Me.txt_OldSerialNo)
        Me.tabMain.Controls.Add(Me.btn_Item)
        Me.tabMain.Controls.Add(Me.txt_ItemNo)
        Me.tabMain.Controls.Add(Me.btn_SONo)
        Me.tabMain.Controls.Add(Me.txt_SONo)
        Me.tabMain.Controls.Add(Me.txt_Client)
        Me.tabMain.Controls.Add(Me.btn_Client)
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Size = New System.Drawing.Size(240, 245)
        Me.tabMain.Text = "R Serials"
        '
        'txt_Status
        '
        Me.txt_Status.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Status.Location = New System.Drawing.Point(3, 168)
        Me.txt_Status.Multiline = True
        Me.txt_Status.Name = "txt_Status"
        Me.txt_Status.ReadOnly = True
        Me.txt_Status.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Status.Size = New System.Drawing.Size(231, 74)
        Me.txt_Status.TabIndex = 0
        '
        'PanelB
        '
        Me.PanelB.Location = New System.Drawing.Point(54, 142)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(29, 23)
        '
        'PanelA
        '
        Me.PanelA.Location = New System.Drawing.Point(6, 142)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(28, 23)
        '
        'btn_Swap
        '
        Me.btn_Swap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Swap.HelpCaption = Nothing
        Me.btn_Swap.HelpURL = Nothing
        Me.btn_Swap.Location = New System.Drawing.Point(138, 142)
        Me.btn_Swap.Name = "btn_Swap"
        Me.btn_Swap.Size = New System.Drawing.Size(94, 20)
        Me.btn_Swap.TabIndex = 164
        Me.btn_Swap.Text = "Swap"
        '
        'CsLabel1
        '
        Me.CsLabel1.HelpCaption = Nothing
        Me.CsLabel1.HelpURL = Nothing
        Me.CsLabel1.Location = New System.Drawing.Point(2, 117)
        Me.CsLabel1.Name = "CsLabel1"
        Me.CsLabel1.Size = New System.Drawing.Size(63, 19)
        Me.CsLabel1.Text = "New Ser #"
        Me.CsLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_NewSerialNo
        '
        Me.txt_NewSerialNo.EscCodeEnabled = False
        Me.txt_NewSerialNo.HelpCaption = Nothing
        Me.txt_NewSerialNo.HelpURL = Nothing
        Me.txt_NewSerialNo.Location = New System.Drawing.Point(74, 115)
        Me.txt_NewSerialNo.Name = "txt_NewSerialNo"
        Me.txt_NewSerialNo.Size = New System.Drawing.Size(159, 21)
        Me.txt_NewSerialNo.TabIndex = 161
        Me.txt_NewSerialNo.Tag_Validating = ""
        '
        'btn_OldSerial
        '
        Me.btn_OldSerial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OldSerial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_OldSerial.HelpCaption = Nothing
        Me.btn_OldSerial.HelpURL = Nothing
        Me.btn_OldSerial.Location = New System.Drawing.Point(2, 88)
        Me.btn_OldSerial.Name = "btn_OldSerial"
        Me.btn_OldSerial.Size = New System.Drawing.Size(65, 21)
        Me.btn_OldSerial.TabIndex = 160
        Me.btn_OldSerial.Text = "Old Ser #"
        '
        'txt_OldSerialNo
        '
        Me.txt_OldSerialNo.EscCodeEnabled = False
        Me.txt_OldSerialNo.HelpCaption = Nothing
        Me.txt_OldSerialNo.HelpURL = Nothing
        Me.txt_OldSerialNo.Location = New System.Drawing.Point(74, 88)
        Me.txt_OldSerialNo.Name = "txt_OldSerialNo"
        Me.txt_OldSerialNo.Size = New System.Drawing.Size(159, 21)
        Me.txt_OldSerialNo.TabIndex = 159
        Me.txt_OldSerialNo.Tag_Validating = ""
        '
        'btn_Item
        '
        Me.btn_Item.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Item.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Item.HelpCaption = Nothing
        Me.btn_Item.HelpURL = Nothing
        Me.btn_Item.Location = New System.Drawing.Point(2, 62)
        Me.btn_Item.Name = "btn_Item"
        Me.btn_Item.Size = New System.Drawing.Size(65, 21)
        Me.btn_Item.TabIndex = 158
        Me.btn_Item.Text = "Item"
        '
        'txt_ItemNo
        '
        Me.txt_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ItemNo.EscCodeEnabled = False
        Me.txt_ItemNo.HelpCaption = Nothing
        Me.txt_ItemNo.HelpURL = Nothing
        Me.txt_ItemNo.Location = New System.Drawing.Point(74, 61)
        Me.txt_ItemNo.Name = "txt_ItemNo"
        Me.txt_ItemNo.Size = New System.Drawing.Size(159, 21)
        Me.txt_ItemNo.TabIndex = 157
        Me.txt_ItemNo.Tag_Validating = ""
        '
        'btn_SONo
        '
        Me.btn_SONo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_SONo.HelpCaption = Nothing
        Me.btn_SONo.HelpURL = Nothing
        Me.btn_SONo.Location = New System.Drawing.Point(3, 34)
        Me.btn_SONo.Name = "btn_SONo"
        Me.btn_SONo.Size = New System.Drawing.Size(65, 21)
        Me.btn_SONo.TabIndex = 127
        Me.btn_SONo.Text = "SO #"
        '
        'txt_SONo
        '
        Me.txt_SONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_SONo.EscCodeEnabled = False
        Me.txt_SONo.HelpCaption = Nothing
        Me.txt_SONo.HelpURL = Nothing
        Me.txt_SONo.Location = New System.Drawing.Point(75, 34)
        Me.txt_SONo.Name = "txt_SONo"
        Me.txt_SONo.Size = New System.Drawing.Size(158, 21)
        Me.txt_SONo.TabIndex = 124
        Me.txt_SONo.Tag_Validating = ""
        '
        'txt_Client
        '
        Me.txt_Client.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Client.EscCodeEnabled = False
        Me.txt_Client.HelpCaption = Nothing
        Me.txt_Client.HelpURL = Nothing
        Me.txt_Client.Location = New System.Drawing.Point(75, 7)
        Me.txt_Client.Name = "txt_Client"
        Me.txt_Client.Size = New System.Drawing.Size(158, 21)
        Me.txt_Client.TabIndex = 21
        Me.txt_Client.Tag_Validating = ""
        '
        'btn_Client
        '
        Me.btn_Client.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btn_Client.HelpCaption = Nothing
        Me.btn_Client.HelpURL = Nothing
        Me.btn_Client.Location = New System.Drawing.Point(3, 8)
        Me.btn_Client.Name = "btn_Client"
        Me.btn_Client.Size = New System.Drawing.Size(67, 20)
        Me.btn_Client.TabIndex = 22
        Me.btn_Client.Text = "Client"
        '
        'frmSwapRecordingSerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmSwapRecordingSerial"
        Me.Text = "Swap Serials"
        Me.TabControl1.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents tabMain As System.Windows.Forms.TabPage
    Friend WithEvents txt_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btn_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btn_SONo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txt_SONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btn_Item As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txt_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txt_OldSerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btn_Swap As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txt_NewSerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btn_OldSerial As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents txt_Status As System.Windows.Forms.TextBox
End Class
