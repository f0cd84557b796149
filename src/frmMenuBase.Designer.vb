<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuBase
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
        Me.Label1 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.Label2 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.Label3 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.Label4 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.Label6 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.Label7 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.Label8 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.Label9 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.LabelA = New WMS_RF3_ControlLibrary.CSLabel()
        Me.Label0 = New WMS_RF3_ControlLibrary.CSLabel()
        Me.LabelB = New WMS_RF3_ControlLibrary.CSLabel()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.HelpCaption = Nothing
        Me.Label1.HelpURL = Nothing
        Me.Label1.Location = New System.Drawing.Point(1, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 62)
        Me.Label1.Text = "1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.HelpCaption = Nothing
        Me.Label2.HelpURL = Nothing
        Me.Label2.Location = New System.Drawing.Point(80, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 62)
        Me.Label2.Text = "2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.HelpCaption = Nothing
        Me.Label3.HelpURL = Nothing
        Me.Label3.Location = New System.Drawing.Point(159, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 62)
        Me.Label3.Text = "3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.HelpCaption = Nothing
        Me.Label4.HelpURL = Nothing
        Me.Label4.Location = New System.Drawing.Point(1, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 62)
        Me.Label4.Text = "4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.HelpCaption = Nothing
        Me.Label5.HelpURL = Nothing
        Me.Label5.Location = New System.Drawing.Point(80, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 62)
        Me.Label5.Text = "5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.HelpCaption = Nothing
        Me.Label6.HelpURL = Nothing
        Me.Label6.Location = New System.Drawing.Point(159, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 62)
        Me.Label6.Text = "6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.HelpCaption = Nothing
        Me.Label7.HelpURL = Nothing
        Me.Label7.Location = New System.Drawing.Point(1, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 62)
        Me.Label7.Text = "7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.HelpCaption = Nothing
        Me.Label8.HelpURL = Nothing
        Me.Label8.Location = New System.Drawing.Point(80, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 62)
        Me.Label8.Text = "8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.HelpCaption = Nothing
        Me.Label9.HelpURL = Nothing
        Me.Label9.Location = New System.Drawing.Point(159, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 62)
        Me.Label9.Text = "9"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelA
        '
        Me.LabelA.BackColor = System.Drawing.Color.White
        Me.LabelA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelA.HelpCaption = Nothing
        Me.LabelA.HelpURL = Nothing
        Me.LabelA.Location = New System.Drawing.Point(1, 197)
        Me.LabelA.Name = "LabelA"
        Me.LabelA.Size = New System.Drawing.Size(78, 62)
        Me.LabelA.Text = "A"
        Me.LabelA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label0
        '
        Me.Label0.BackColor = System.Drawing.Color.White
        Me.Label0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label0.HelpCaption = Nothing
        Me.Label0.HelpURL = Nothing
        Me.Label0.Location = New System.Drawing.Point(80, 197)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(78, 62)
        Me.Label0.Text = "0"
        Me.Label0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelB
        '
        Me.LabelB.BackColor = System.Drawing.Color.White
        Me.LabelB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelB.HelpCaption = Nothing
        Me.LabelB.HelpURL = Nothing
        Me.LabelB.Location = New System.Drawing.Point(159, 197)
        Me.LabelB.Name = "LabelB"
        Me.LabelB.Size = New System.Drawing.Size(78, 62)
        Me.LabelB.Text = "B"
        Me.LabelB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMenuBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LabelA)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.LabelB)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmMenuBase"
        Me.Text = "Menu"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label9 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents LabelA As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label0 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents LabelB As WMS_RF3_ControlLibrary.CSLabel
End Class
