Imports WMS_RF3_ControlLibrary

''' <summary>
''' Shows the program's version, copyright, company and the database it is connected to, as the
''' login screen does, with the logo when the file is there.
''' </summary>
Public Class frmAbout

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmAbout_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The connection can change in Setup while this form is kept open.
        ShowAppInfo()
    End Sub

    Private Sub frmAbout_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmAbout_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Shown as a dialog from the login screen it really closes.
        If Not Me.Modal Then
            ClosingForm(Me, e)
        End If
    End Sub

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strLogoFile As String = ""

        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)

        strLogoFile = g_AppPath & "\CYSAZOrf.jpg"
        If IO.File.Exists(strLogoFile) Then
            Me.PictureBox1.Image = New System.Drawing.Bitmap(strLogoFile)
        End If
        ShowAppInfo()
        ML_InitCaptions(Me)
    End Sub

    Private Sub ShowAppInfo()
        lblAppInfo.Text = "Version " & clsAssyInfo.Version(True) & ControlChars.NewLine & clsAssyInfo.Copyright & ControlChars.NewLine & clsAssyInfo.Company & ControlChars.NewLine & "www.cysazosolutions.example" & ControlChars.NewLine & ControlChars.NewLine & g_SQLDB.SQLServer & ControlChars.NewLine & g_SQLDB.SQLDatabase
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        Me.Close()
    End Sub

End Class
