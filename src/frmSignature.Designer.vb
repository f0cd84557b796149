<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSignature
    Inherits WMS_RF3_ControlLibrary.CSForm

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

    'Required by Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSign = New WMS_RF3_ControlLibrary.CSButton()
        Me.picSignature = New System.Windows.Forms.PictureBox()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.btnLoad = New WMS_RF3_ControlLibrary.CSButton()
        Me.SuspendLayout()
        '
        'btnSign
        '
        Me.btnSign.HelpCaption = Nothing
        Me.btnSign.HelpURL = Nothing
        Me.btnSign.Location = New System.Drawing.Point(12, 15)
        Me.btnSign.Name = "btnSign"
        Me.btnSign.Size = New System.Drawing.Size(72, 20)
        Me.btnSign.TabIndex = 0
        Me.btnSign.Text = "Begin"
        '
        'picSignature
        '
        Me.picSignature.BackColor = System.Drawing.Color.White
        Me.picSignature.Location = New System.Drawing.Point(12, 54)
        Me.picSignature.Name = "picSignature"
        Me.picSignature.Size = New System.Drawing.Size(212, 221)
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
        Me.MenuItem2.Text = "Print"
        '
        'PanelB
        '
        Me.PanelB.Location = New System.Drawing.Point(170, 196)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(63, 28)
        '
        'PanelA
        '
        Me.PanelA.Location = New System.Drawing.Point(11, 196)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(63, 28)
        '
        'btnLoad
        '
        Me.btnLoad.HelpCaption = Nothing
        Me.btnLoad.HelpURL = Nothing
        Me.btnLoad.Location = New System.Drawing.Point(152, 15)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(72, 20)
        Me.btnLoad.TabIndex = 3
        Me.btnLoad.Text = "Load"
        '
        'frmSignature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.picSignature)
        Me.Controls.Add(Me.btnSign)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmSignature"
        Me.Text = "Signature"
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents btnSign As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents picSignature As System.Windows.Forms.PictureBox
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnLoad As WMS_RF3_ControlLibrary.CSButton
End Class
