<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReverseTrx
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
        Me.rbUndoPallet = New System.Windows.Forms.RadioButton()
        Me.rbUndoSerial = New System.Windows.Forms.RadioButton()
        Me.rbUnpick = New System.Windows.Forms.RadioButton()
        Me.btnClient = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtClient = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblReceiptNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtReceiptNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblTrxNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtTrxNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnReverse = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtStatusMessage = New WMS_RF3_ControlLibrary.MultiLineTextBox()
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
        Me.MenuItem2.Text = "Reverse"
        '
        'rbUndoPallet
        '
        Me.rbUndoPallet.Checked = True
        Me.rbUndoPallet.Location = New System.Drawing.Point(3, 2)
        Me.rbUndoPallet.Name = "rbUndoPallet"
        Me.rbUndoPallet.Size = New System.Drawing.Size(234, 18)
        Me.rbUndoPallet.TabIndex = 0
        Me.rbUndoPallet.Text = "Undo pallet check-in"
        '
        'rbUndoSerial
        '
        Me.rbUndoSerial.Location = New System.Drawing.Point(3, 20)
        Me.rbUndoSerial.Name = "rbUndoSerial"
        Me.rbUndoSerial.Size = New System.Drawing.Size(234, 18)
        Me.rbUndoSerial.TabIndex = 1
        Me.rbUndoSerial.Text = "Undo serial check-in"
        '
        'rbUnpick
        '
        Me.rbUnpick.Location = New System.Drawing.Point(3, 38)
        Me.rbUnpick.Name = "rbUnpick"
        Me.rbUnpick.Size = New System.Drawing.Size(234, 18)
        Me.rbUnpick.TabIndex = 2
        Me.rbUnpick.Text = "Unpick despatch detail row"
        '
        'btnClient
        '
        Me.btnClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClient.HelpCaption = Nothing
        Me.btnClient.HelpURL = Nothing
        Me.btnClient.Location = New System.Drawing.Point(3, 60)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(70, 20)
        Me.btnClient.TabIndex = 3
        Me.btnClient.Text = "Client"
        '
        'txtClient
        '
        Me.txtClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtClient.HelpCaption = Nothing
        Me.txtClient.HelpURL = Nothing
        Me.txtClient.EscCodeEnabled = False
        Me.txtClient.Tag_Validating = ""
        Me.txtClient.Location = New System.Drawing.Point(76, 60)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(160, 21)
        Me.txtClient.TabIndex = 4
        '
        'lblReceiptNo
        '
        Me.lblReceiptNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblReceiptNo.HelpCaption = Nothing
        Me.lblReceiptNo.HelpURL = Nothing
        Me.lblReceiptNo.Location = New System.Drawing.Point(3, 86)
        Me.lblReceiptNo.Name = "lblReceiptNo"
        Me.lblReceiptNo.Size = New System.Drawing.Size(70, 20)
        Me.lblReceiptNo.Text = "Receipt No"
        '
        'txtReceiptNo
        '
        Me.txtReceiptNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtReceiptNo.HelpCaption = Nothing
        Me.txtReceiptNo.HelpURL = Nothing
        Me.txtReceiptNo.EscCodeEnabled = False
        Me.txtReceiptNo.Tag_Validating = ""
        Me.txtReceiptNo.Location = New System.Drawing.Point(76, 84)
        Me.txtReceiptNo.Name = "txtReceiptNo"
        Me.txtReceiptNo.Size = New System.Drawing.Size(160, 21)
        Me.txtReceiptNo.TabIndex = 6
        '
        'lblTrxNo
        '
        Me.lblTrxNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblTrxNo.HelpCaption = Nothing
        Me.lblTrxNo.HelpURL = Nothing
        Me.lblTrxNo.Location = New System.Drawing.Point(3, 110)
        Me.lblTrxNo.Name = "lblTrxNo"
        Me.lblTrxNo.Size = New System.Drawing.Size(70, 20)
        Me.lblTrxNo.Text = "Pallet No"
        '
        'txtTrxNo
        '
        Me.txtTrxNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtTrxNo.HelpCaption = Nothing
        Me.txtTrxNo.HelpURL = Nothing
        Me.txtTrxNo.EscCodeEnabled = False
        Me.txtTrxNo.Tag_Validating = ""
        Me.txtTrxNo.Location = New System.Drawing.Point(76, 108)
        Me.txtTrxNo.Name = "txtTrxNo"
        Me.txtTrxNo.Size = New System.Drawing.Size(160, 21)
        Me.txtTrxNo.TabIndex = 8
        '
        'btnReverse
        '
        Me.btnReverse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnReverse.HelpCaption = Nothing
        Me.btnReverse.HelpURL = Nothing
        Me.btnReverse.Location = New System.Drawing.Point(166, 134)
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.Size = New System.Drawing.Size(70, 22)
        Me.btnReverse.TabIndex = 9
        Me.btnReverse.Text = "Reverse"
        '
        'txtStatusMessage
        '
        Me.txtStatusMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtStatusMessage.HelpCaption = Nothing
        Me.txtStatusMessage.HelpURL = Nothing
        Me.txtStatusMessage.EscCodeEnabled = False
        Me.txtStatusMessage.Tag_Validating = ""
        Me.txtStatusMessage.ReadOnly = True
        Me.txtStatusMessage.Location = New System.Drawing.Point(0, 162)
        Me.txtStatusMessage.Name = "txtStatusMessage"
        Me.txtStatusMessage.Size = New System.Drawing.Size(240, 74)
        Me.txtStatusMessage.TabIndex = 10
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
        'frmReverseTrx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.rbUndoPallet)
        Me.Controls.Add(Me.rbUndoSerial)
        Me.Controls.Add(Me.rbUnpick)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.lblReceiptNo)
        Me.Controls.Add(Me.txtReceiptNo)
        Me.Controls.Add(Me.lblTrxNo)
        Me.Controls.Add(Me.txtTrxNo)
        Me.Controls.Add(Me.btnReverse)
        Me.Controls.Add(Me.txtStatusMessage)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReverseTrx"
        Me.Text = "Reverse Trx"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents rbUndoPallet As System.Windows.Forms.RadioButton
    Friend WithEvents rbUndoSerial As System.Windows.Forms.RadioButton
    Friend WithEvents rbUnpick As System.Windows.Forms.RadioButton
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblReceiptNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtReceiptNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblTrxNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTrxNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnReverse As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtStatusMessage As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
