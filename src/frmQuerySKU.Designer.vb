<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuerySKU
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
        Me.btnClient = New WMS_RF3_ControlLibrary.CSButton()
        Me.txtClient = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.lblSkuNo = New WMS_RF3_ControlLibrary.CSLabel()
        Me.txtSkuNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox()
        Me.btnQuery = New WMS_RF3_ControlLibrary.CSButton()
        Me.lvwDetails = New System.Windows.Forms.ListView()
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
        Me.MenuItem2.Text = "Query"
        '
        'btnClient
        '
        Me.btnClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnClient.HelpCaption = Nothing
        Me.btnClient.HelpURL = Nothing
        Me.btnClient.Location = New System.Drawing.Point(3, 4)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(70, 20)
        Me.btnClient.TabIndex = 0
        Me.btnClient.Text = "Client"
        '
        'txtClient
        '
        Me.txtClient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtClient.HelpCaption = Nothing
        Me.txtClient.HelpURL = Nothing
        Me.txtClient.EscCodeEnabled = False
        Me.txtClient.Tag_Validating = ""
        Me.txtClient.Location = New System.Drawing.Point(76, 4)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(160, 21)
        Me.txtClient.TabIndex = 1
        '
        'lblSkuNo
        '
        Me.lblSkuNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblSkuNo.HelpCaption = Nothing
        Me.lblSkuNo.HelpURL = Nothing
        Me.lblSkuNo.Location = New System.Drawing.Point(3, 30)
        Me.lblSkuNo.Name = "lblSkuNo"
        Me.lblSkuNo.Size = New System.Drawing.Size(70, 20)
        Me.lblSkuNo.Text = "SKU No"
        '
        'txtSkuNo
        '
        Me.txtSkuNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtSkuNo.HelpCaption = Nothing
        Me.txtSkuNo.HelpURL = Nothing
        Me.txtSkuNo.EscCodeEnabled = False
        Me.txtSkuNo.Tag_Validating = ""
        Me.txtSkuNo.Location = New System.Drawing.Point(76, 28)
        Me.txtSkuNo.Name = "txtSkuNo"
        Me.txtSkuNo.Size = New System.Drawing.Size(160, 21)
        Me.txtSkuNo.TabIndex = 3
        '
        'btnQuery
        '
        Me.btnQuery.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnQuery.HelpCaption = Nothing
        Me.btnQuery.HelpURL = Nothing
        Me.btnQuery.Location = New System.Drawing.Point(186, 52)
        Me.btnQuery.Name = "btnQuery"
        Me.btnQuery.Size = New System.Drawing.Size(50, 21)
        Me.btnQuery.TabIndex = 4
        Me.btnQuery.Text = "Query"
        '
        'lvwDetails
        '
        Me.lvwDetails.FullRowSelect = True
        Me.lvwDetails.View = System.Windows.Forms.View.Details
        Me.lvwDetails.Location = New System.Drawing.Point(0, 78)
        Me.lvwDetails.Name = "lvwDetails"
        Me.lvwDetails.Size = New System.Drawing.Size(240, 164)
        Me.lvwDetails.TabIndex = 5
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
        'frmQuerySKU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.lblSkuNo)
        Me.Controls.Add(Me.txtSkuNo)
        Me.Controls.Add(Me.btnQuery)
        Me.Controls.Add(Me.lvwDetails)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelB)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmQuerySKU"
        Me.Text = "Query SKU"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnClient As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtClient As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblSkuNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtSkuNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnQuery As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lvwDetails As System.Windows.Forms.ListView
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
