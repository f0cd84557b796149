<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectByLocation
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
        Me.lblLocation = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtLocation = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnGet = New WMS_RF3_ControlLibrary.CSButton()
        Me.lvwList = New System.Windows.Forms.ListView()
        Me.btnCancel = New WMS_RF3_ControlLibrary.CSButton()
        Me.btnSelect = New WMS_RF3_ControlLibrary.CSButton()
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
        Me.MenuItem1.Text = "Cancel"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Select"
        '
        'lblLocation
        '
        Me.lblLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocation.HelpCaption = Nothing
        Me.lblLocation.HelpURL = Nothing
        Me.lblLocation.Location = New System.Drawing.Point(3, 6)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(70, 20)
        Me.lblLocation.Text = "Location"
        '
        'txtLocation
        '
        Me.txtLocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtLocation.HelpCaption = Nothing
        Me.txtLocation.HelpURL = Nothing
        Me.txtLocation.EscCodeEnabled = False
        Me.txtLocation.Tag_Validating = ""
        Me.txtLocation.Location = New System.Drawing.Point(76, 4)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(110, 21)
        Me.txtLocation.TabIndex = 1
        '
        'btnGet
        '
        Me.btnGet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnGet.HelpCaption = Nothing
        Me.btnGet.HelpURL = Nothing
        Me.btnGet.Location = New System.Drawing.Point(190, 4)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(46, 21)
        Me.btnGet.TabIndex = 2
        Me.btnGet.Text = "Get"
        '
        'lvwList
        '
        Me.lvwList.FullRowSelect = True
        Me.lvwList.View = System.Windows.Forms.View.Details
        Me.lvwList.Location = New System.Drawing.Point(0, 30)
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Size = New System.Drawing.Size(240, 184)
        Me.lvwList.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnCancel.HelpCaption = Nothing
        Me.btnCancel.HelpURL = Nothing
        Me.btnCancel.Location = New System.Drawing.Point(3, 218)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 21)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'btnSelect
        '
        Me.btnSelect.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSelect.HelpCaption = Nothing
        Me.btnSelect.HelpURL = Nothing
        Me.btnSelect.Location = New System.Drawing.Point(176, 218)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(60, 21)
        Me.btnSelect.TabIndex = 5
        Me.btnSelect.Text = "Select"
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
        'frmSelectByLocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.btnGet)
        Me.Controls.Add(Me.lvwList)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmSelectByLocation"
        Me.Text = "Select by Location"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents lblLocation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnGet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Friend WithEvents btnCancel As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnSelect As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
