<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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
        Me.components = New System.ComponentModel.Container()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.btnOption1 = New WMS_RF3_ControlLibrary.CSButton()
        Me.btnOption3 = New WMS_RF3_ControlLibrary.CSButton()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.btnOption2 = New WMS_RF3_ControlLibrary.CSButton()
        Me.PanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelMain.Controls.Add(Me.btnOption2)
        Me.PanelMain.Controls.Add(Me.btnOption1)
        Me.PanelMain.Controls.Add(Me.btnOption3)
        Me.PanelMain.Controls.Add(Me.PanelA)
        Me.PanelMain.Controls.Add(Me.PanelB)
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(240, 268)
        '
        'btnOption1
        '
        Me.btnOption1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnOption1.HelpCaption = Nothing
        Me.btnOption1.HelpURL = Nothing
        Me.btnOption1.Location = New System.Drawing.Point(17, 45)
        Me.btnOption1.Name = "btnOption1"
        Me.btnOption1.Size = New System.Drawing.Size(206, 40)
        Me.btnOption1.TabIndex = 9
        Me.btnOption1.Text = "Option 1"
        '
        'btnOption3
        '
        Me.btnOption3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnOption3.HelpCaption = Nothing
        Me.btnOption3.HelpURL = Nothing
        Me.btnOption3.Location = New System.Drawing.Point(17, 163)
        Me.btnOption3.Name = "btnOption3"
        Me.btnOption3.Size = New System.Drawing.Size(206, 40)
        Me.btnOption3.TabIndex = 8
        Me.btnOption3.Text = "Option 3"
        '
        'PanelA
        '
        Me.PanelA.Location = New System.Drawing.Point(3, 234)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(20, 33)
        '
        'PanelB
        '
        Me.PanelB.Location = New System.Drawing.Point(217, 234)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(20, 33)
        '
        'btnOption2
        '
        Me.btnOption2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnOption2.HelpCaption = Nothing
        Me.btnOption2.HelpURL = Nothing
        Me.btnOption2.Location = New System.Drawing.Point(18, 104)
        Me.btnOption2.Name = "btnOption2"
        Me.btnOption2.Size = New System.Drawing.Size(206, 40)
        Me.btnOption2.TabIndex = 20
        Me.btnOption2.Text = "Option 2"
        '
        'frmOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.PanelMain)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.Text = "frmOption"
        Me.PanelMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents btnOption1 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnOption3 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents btnOption2 As WMS_RF3_ControlLibrary.CSButton
End Class
