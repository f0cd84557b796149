<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents UpperCaseComboBox2 As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents btnH_Get As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents btnH_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_DateTextBox As WMS_RF3_ControlLibrary.DateTextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnGetAutoScaleMode As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAutoScaleMode As System.Windows.Forms.Label
    Friend WithEvents btnAutoScaleSetNone As System.Windows.Forms.Button
    Friend WithEvents btnAutoScaleSetDPI As System.Windows.Forms.Button
    Friend WithEvents btnPerformAutoScale As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtN_Qty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents UpperCaseTextBox1 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents UpperCaseComboBox1 As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents rbCarton As System.Windows.Forms.RadioButton
    Friend WithEvents rbPallet As System.Windows.Forms.RadioButton
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtD_Qty As WMS_RF3_ControlLibrary.DecimalTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_Qty As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txt_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txt_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.txt_Qty = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtD_Qty = New WMS_RF3_ControlLibrary.DecimalTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtN_Qty = New WMS_RF3_ControlLibrary.NumericTextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txt_DateTextBox = New WMS_RF3_ControlLibrary.DateTextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.UpperCaseComboBox2 = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.UpperCaseTextBox1 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.UpperCaseComboBox1 = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPerformAutoScale = New System.Windows.Forms.Button
        Me.btnAutoScaleSetNone = New System.Windows.Forms.Button
        Me.btnAutoScaleSetDPI = New System.Windows.Forms.Button
        Me.btnGetAutoScaleMode = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblAutoScaleMode = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.rbCarton = New System.Windows.Forms.RadioButton
        Me.rbPallet = New System.Windows.Forms.RadioButton
        Me.txtResult = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 265)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txt_ItemNo)
        Me.TabPage1.Controls.Add(Me.txt_Client)
        Me.TabPage1.Controls.Add(Me.txt_Qty)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtD_Qty)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtN_Qty)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.txt_DateTextBox)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.UpperCaseComboBox2)
        Me.TabPage1.Controls.Add(Me.PanelB)
        Me.TabPage1.Controls.Add(Me.PanelA)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(240, 242)
        Me.TabPage1.Text = "Tab1"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(180, 179)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 20)
        Me.Label8.Text = "ItemNo"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(180, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 20)
        Me.Label7.Text = "Client"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(180, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 20)
        Me.Label6.Text = "Qty"
        '
        'txt_ItemNo
        '
        Me.txt_ItemNo.Location = New System.Drawing.Point(15, 178)
        Me.txt_ItemNo.Name = "txt_ItemNo"
        Me.txt_ItemNo.Size = New System.Drawing.Size(159, 21)
        Me.txt_ItemNo.TabIndex = 208
        '
        'txt_Client
        '
        Me.txt_Client.Location = New System.Drawing.Point(18, 151)
        Me.txt_Client.Name = "txt_Client"
        Me.txt_Client.Size = New System.Drawing.Size(156, 21)
        Me.txt_Client.TabIndex = 207
        Me.txt_Client.Text = "NJCLIENT"
        '
        'txt_Qty
        '
        Me.txt_Qty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Qty.EscCodeEnabled = False
        Me.txt_Qty.HelpCaption = Nothing
        Me.txt_Qty.HelpURL = Nothing
        Me.txt_Qty.Location = New System.Drawing.Point(18, 124)
        Me.txt_Qty.Name = "txt_Qty"
        Me.txt_Qty.Size = New System.Drawing.Size(156, 21)
        Me.txt_Qty.TabIndex = 201
        Me.txt_Qty.Tag_Validating = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(152, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 20)
        Me.Label5.Text = "Decimal TB"
        '
        'txtD_Qty
        '
        Me.txtD_Qty.AllowNegative = False
        Me.txtD_Qty.AllowSpace = False
        Me.txtD_Qty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtD_Qty.ClearIfInvalid = True
        Me.txtD_Qty.EscCodeEnabled = False
        Me.txtD_Qty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtD_Qty.HelpCaption = Nothing
        Me.txtD_Qty.HelpURL = Nothing
        Me.txtD_Qty.Location = New System.Drawing.Point(18, 99)
        Me.txtD_Qty.Name = "txtD_Qty"
        Me.txtD_Qty.ShowInvalidNumericErrorMessage = True
        Me.txtD_Qty.Size = New System.Drawing.Size(126, 19)
        Me.txtD_Qty.TabIndex = 194
        Me.txtD_Qty.Tag_Validating = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(150, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 20)
        Me.Label4.Text = "Numeric TB"
        '
        'txtN_Qty
        '
        Me.txtN_Qty.AllowNegative = False
        Me.txtN_Qty.AllowSpace = False
        Me.txtN_Qty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtN_Qty.ClearIfInvalid = True
        Me.txtN_Qty.EscCodeEnabled = False
        Me.txtN_Qty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtN_Qty.HelpCaption = Nothing
        Me.txtN_Qty.HelpURL = Nothing
        Me.txtN_Qty.Location = New System.Drawing.Point(18, 75)
        Me.txtN_Qty.Name = "txtN_Qty"
        Me.txtN_Qty.ShowInvalidNumbersInRed = True
        Me.txtN_Qty.ShowInvalidNumericErrorMessage = True
        Me.txtN_Qty.ShowNegativeNumbersInRead = True
        Me.txtN_Qty.Size = New System.Drawing.Size(126, 19)
        Me.txtN_Qty.TabIndex = 191
        Me.txtN_Qty.Tag_Validating = ""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(164, 7)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(69, 21)
        Me.TextBox1.TabIndex = 23
        '
        'txt_DateTextBox
        '
        Me.txt_DateTextBox.DateFormat = ""
        Me.txt_DateTextBox.DateValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txt_DateTextBox.EnforceValidDate = True
        Me.txt_DateTextBox.EscCodeEnabled = False
        Me.txt_DateTextBox.HelpCaption = Nothing
        Me.txt_DateTextBox.HelpURL = Nothing
        Me.txt_DateTextBox.Location = New System.Drawing.Point(58, 6)
        Me.txt_DateTextBox.Name = "txt_DateTextBox"
        Me.txt_DateTextBox.Size = New System.Drawing.Size(100, 21)
        Me.txt_DateTextBox.TabIndex = 21
        Me.txt_DateTextBox.Tag_Validating = ""
        Me.txt_DateTextBox.Text = "01/01/1900"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(18, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 21)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "Button1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 20)
        Me.Label1.Text = "Date"
        '
        'UpperCaseComboBox2
        '
        Me.UpperCaseComboBox2.EscCodeEnabled = False
        Me.UpperCaseComboBox2.HelpCaption = Nothing
        Me.UpperCaseComboBox2.HelpURL = Nothing
        Me.UpperCaseComboBox2.Location = New System.Drawing.Point(5, -37)
        Me.UpperCaseComboBox2.Name = "UpperCaseComboBox2"
        Me.UpperCaseComboBox2.Size = New System.Drawing.Size(179, 22)
        Me.UpperCaseComboBox2.TabIndex = 13
        Me.UpperCaseComboBox2.Tag_Validating = ""
        '
        'PanelB
        '
        Me.PanelB.Controls.Add(Me.btnH_Get)
        Me.PanelB.Location = New System.Drawing.Point(174, 211)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(61, 24)
        '
        'btnH_Get
        '
        Me.btnH_Get.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnH_Get.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Get.HelpCaption = Nothing
        Me.btnH_Get.HelpURL = Nothing
        Me.btnH_Get.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Get.Name = "btnH_Get"
        Me.btnH_Get.Size = New System.Drawing.Size(54, 21)
        Me.btnH_Get.TabIndex = 69
        Me.btnH_Get.Text = "Get"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnH_Clear)
        Me.PanelA.Location = New System.Drawing.Point(11, 211)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(61, 24)
        '
        'btnH_Clear
        '
        Me.btnH_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnH_Clear.HelpCaption = Nothing
        Me.btnH_Clear.HelpURL = Nothing
        Me.btnH_Clear.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Clear.Name = "btnH_Clear"
        Me.btnH_Clear.Size = New System.Drawing.Size(60, 21)
        Me.btnH_Clear.TabIndex = 69
        Me.btnH_Clear.Text = "Clear"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.UpperCaseTextBox1)
        Me.TabPage2.Controls.Add(Me.UpperCaseComboBox1)
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(232, 239)
        Me.TabPage2.Text = "Tab2"
        '
        'UpperCaseTextBox1
        '
        Me.UpperCaseTextBox1.EscCodeEnabled = False
        Me.UpperCaseTextBox1.HelpCaption = Nothing
        Me.UpperCaseTextBox1.HelpURL = Nothing
        Me.UpperCaseTextBox1.Location = New System.Drawing.Point(17, 171)
        Me.UpperCaseTextBox1.Name = "UpperCaseTextBox1"
        Me.UpperCaseTextBox1.Size = New System.Drawing.Size(179, 21)
        Me.UpperCaseTextBox1.TabIndex = 191
        Me.UpperCaseTextBox1.Tag_Validating = ""
        '
        'UpperCaseComboBox1
        '
        Me.UpperCaseComboBox1.EscCodeEnabled = False
        Me.UpperCaseComboBox1.HelpCaption = Nothing
        Me.UpperCaseComboBox1.HelpURL = Nothing
        Me.UpperCaseComboBox1.Location = New System.Drawing.Point(17, 198)
        Me.UpperCaseComboBox1.Name = "UpperCaseComboBox1"
        Me.UpperCaseComboBox1.Size = New System.Drawing.Size(179, 22)
        Me.UpperCaseComboBox1.TabIndex = 192
        Me.UpperCaseComboBox1.Tag_Validating = ""
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(17, 56)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(179, 21)
        Me.TextBox2.TabIndex = 27
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(17, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 21)
        Me.Button3.TabIndex = 26
        Me.Button3.Text = "Button3"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.btnPerformAutoScale)
        Me.TabPage3.Controls.Add(Me.btnAutoScaleSetNone)
        Me.TabPage3.Controls.Add(Me.btnAutoScaleSetDPI)
        Me.TabPage3.Controls.Add(Me.btnGetAutoScaleMode)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.lblAutoScaleMode)
        Me.TabPage3.Location = New System.Drawing.Point(0, 0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(232, 239)
        Me.TabPage3.Text = "Tab3"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(18, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(215, 47)
        Me.Label2.Text = "Sample text to see how things appear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "after autoscaling is performed und" & _
            "er" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "various settings."
        '
        'btnPerformAutoScale
        '
        Me.btnPerformAutoScale.Location = New System.Drawing.Point(34, 154)
        Me.btnPerformAutoScale.Name = "btnPerformAutoScale"
        Me.btnPerformAutoScale.Size = New System.Drawing.Size(167, 20)
        Me.btnPerformAutoScale.TabIndex = 5
        Me.btnPerformAutoScale.Text = "Perform AutoScale"
        '
        'btnAutoScaleSetNone
        '
        Me.btnAutoScaleSetNone.Location = New System.Drawing.Point(152, 119)
        Me.btnAutoScaleSetNone.Name = "btnAutoScaleSetNone"
        Me.btnAutoScaleSetNone.Size = New System.Drawing.Size(72, 20)
        Me.btnAutoScaleSetNone.TabIndex = 4
        Me.btnAutoScaleSetNone.Text = "Set NONE"
        '
        'btnAutoScaleSetDPI
        '
        Me.btnAutoScaleSetDPI.Location = New System.Drawing.Point(18, 119)
        Me.btnAutoScaleSetDPI.Name = "btnAutoScaleSetDPI"
        Me.btnAutoScaleSetDPI.Size = New System.Drawing.Size(72, 20)
        Me.btnAutoScaleSetDPI.TabIndex = 3
        Me.btnAutoScaleSetDPI.Text = "Set DPI"
        '
        'btnGetAutoScaleMode
        '
        Me.btnGetAutoScaleMode.Location = New System.Drawing.Point(34, 7)
        Me.btnGetAutoScaleMode.Name = "btnGetAutoScaleMode"
        Me.btnGetAutoScaleMode.Size = New System.Drawing.Size(167, 20)
        Me.btnGetAutoScaleMode.TabIndex = 2
        Me.btnGetAutoScaleMode.Text = "Get AutoScale Mode"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(18, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(215, 47)
        Me.Label3.Text = "Sample text to see how things appear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "after autoscaling is performed und" & _
            "er" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "various settings."
        '
        'lblAutoScaleMode
        '
        Me.lblAutoScaleMode.Location = New System.Drawing.Point(56, 30)
        Me.lblAutoScaleMode.Name = "lblAutoScaleMode"
        Me.lblAutoScaleMode.Size = New System.Drawing.Size(135, 20)
        Me.lblAutoScaleMode.Text = "lblAutoScaleMode"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.rbCarton)
        Me.TabPage4.Controls.Add(Me.rbPallet)
        Me.TabPage4.Controls.Add(Me.txtResult)
        Me.TabPage4.Controls.Add(Me.Button2)
        Me.TabPage4.Location = New System.Drawing.Point(0, 0)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(232, 239)
        Me.TabPage4.Text = "Tab4"
        '
        'rbCarton
        '
        Me.rbCarton.Location = New System.Drawing.Point(124, 111)
        Me.rbCarton.Name = "rbCarton"
        Me.rbCarton.Size = New System.Drawing.Size(100, 20)
        Me.rbCarton.TabIndex = 21
        Me.rbCarton.TabStop = False
        Me.rbCarton.Text = "Carton"
        '
        'rbPallet
        '
        Me.rbPallet.Checked = True
        Me.rbPallet.Location = New System.Drawing.Point(16, 111)
        Me.rbPallet.Name = "rbPallet"
        Me.rbPallet.Size = New System.Drawing.Size(100, 20)
        Me.rbPallet.TabIndex = 20
        Me.rbPallet.Text = "Pallet"
        '
        'txtResult
        '
        Me.txtResult.Location = New System.Drawing.Point(24, 31)
        Me.txtResult.Name = "txtResult"
        Me.txtResult.Size = New System.Drawing.Size(179, 21)
        Me.txtResult.TabIndex = 19
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(24, 58)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(179, 21)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "Select By Location"
        '
        'frmTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmTest"
        Me.Text = "frmTest"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
