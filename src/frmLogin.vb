Public Class frmLogin
    Dim m_PreRequisiteStatus As Boolean = False

    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Keeps the old label text so Refresh runs only when the rebuilt text differs, such as
        ' after the server or database has changed.
        Dim strAppInfoText As String = lblAppInfo.Text
        lblAppInfo.Text = "Version " & clsAssyInfo.Version(True) & ControlChars.NewLine & clsAssyInfo.Copyright & ControlChars.NewLine & clsAssyInfo.Company & ControlChars.NewLine & "www.cysazosolutions.example" & ControlChars.NewLine & ControlChars.NewLine & g_SQLDB.SQLServer & ControlChars.NewLine & g_SQLDB.SQLDatabase

        If strAppInfoText <> lblAppInfo.Text Then
            lblAppInfo.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Each Disconnect has its own Try so that a failure in the local database still lets the SQL
    ''' disconnect run, and no exception can block the close.
    ''' </summary>
    Private Sub frmLogin_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            g_CEDB.Disconnect()
        Catch ex As Exception
        End Try

        Try
            g_SQLDB.Disconnect()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim strLogoFile As String

        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)

        txtUserID.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtUserPassword.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        lblAppInfo.Text = "Version " & clsAssyInfo.Version(True) & ControlChars.NewLine & clsAssyInfo.Copyright & ControlChars.NewLine & clsAssyInfo.Company & ControlChars.NewLine & "www.cysazosolutions.example" & ControlChars.NewLine & ControlChars.NewLine & g_SQLDB.SQLServer & ControlChars.NewLine & g_SQLDB.SQLDatabase

        '----------------------------------------------------------------------------------------
        'Assign image file for login screen
        '----------------------------------------------------------------------------------------
        strLogoFile = g_AppPath & "\CYSAZOrf.jpg"
        ' The logo is optional; if the file is missing, the picture box keeps whatever image it
        ' already had.
        If IO.File.Exists(strLogoFile) Then
            Me.PictureBox1.Image = New System.Drawing.Bitmap(strLogoFile)
        End If

        If g_Platform <> "WINCE" Then
            '-------------------------------------------------------------------------------------------------
            'Adjust the lblAppInfo Label
            '-------------------------------------------------------------------------------------------------
            lblAppInfo.Size = New System.Drawing.Size(g_DeviceInfo.XScaling * 234, lblAppInfo.Size.Height * g_DeviceInfo.YScaling)
            lblAppInfo.Location = New System.Drawing.Point(g_DeviceInfo.XScaling * 3, lblAppInfo.Location.Y)
            lblAppInfo.BringToFront()
        End If

        ' Sizing and menu setup run a second time here, after the label has been resized.
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)

        ' Element 1 of the returned config row holds the value, so the user ID starts as the last
        ' user who logged in.
        txtUserID.Text = CE_SYSTEM_CONFIG_ReadOne("LAST_USER")(1)
        txtUserPassword.Text = ""

        ' In debug mode the debug user ID and the stored debug password override the prefilled
        ' values.
        If clsDebugInfo.DebugEnabled = True Then
            txtUserID.Text = clsDebugInfo.DebugUserID
            txtUserPassword.Text = CE_SYSTEM_CONFIG_ReadOne("DEBUG_USER_PWD")(1)
        End If

        ' Focus goes to the first empty field; when both fields are filled, focus is left as it
        ' is.
        If txtUserID.Text = "" Then
            txtUserID.Focus()
        Else
            If txtUserPassword.Text = "" Then
                txtUserPassword.Focus()
            End If
        End If

        ML_InitCaptions(Me)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ShowSetupForm()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Exit_Application()
    End Sub

    Private Sub ShowSetupForm()
        Dim strSerNDB As String

        ' Takes a snapshot of server and database as a single string before the modal dialog, so
        ' one comparison afterwards detects a change to either.
        strSerNDB = g_SQLDB.SQLServer & "|" & g_SQLDB.SQLDatabase

        frmSetup.ShowDialog()

        If strSerNDB <> g_SQLDB.SQLServer & "|" & g_SQLDB.SQLDatabase Then
            lblAppInfo.Text = "Version " & clsAssyInfo.Version(True) & ControlChars.NewLine & clsAssyInfo.Copyright & ControlChars.NewLine & clsAssyInfo.Company & ControlChars.NewLine & "www.cysazosolutions.example" & ControlChars.NewLine & ControlChars.NewLine & g_SQLDB.SQLServer & ControlChars.NewLine & g_SQLDB.SQLDatabase
            lblAppInfo.Refresh()
        End If

        ' A disabled login button is re-enabled only if a fresh connect attempt leaves the SQL
        ' connection in the Open state.
        If btnLogin.Enabled = False Then
            g_SQLDB.Connect()
            If g_SQLDB.SQL2KConnection.State = ConnectionState.Open Then
                btnLogin.Enabled = True
            End If
        End If
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ShowSetupForm()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        ShowAboutForm()
    End Sub

    Private Sub Exit_Application()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel clears in two steps: the first press clears the password, and a press with the
        ' password already empty clears the user ID.
        If txtUserPassword.Text = "" Then
            txtUserID.Text = ""
        Else
            txtUserPassword.Text = ""
        End If
        txtUserID.Focus()
    End Sub

    Private Sub ClearTextBoxes()
        txtUserID.Text = ""
        txtUserPassword.Text = ""
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Login()
    End Sub

    Private Sub Login()
        Dim nReturn As Integer

        If txtUserID.Text = "" Then
            Call Sound_Error()
            Call InfoMsgBox("User ID must be specified.", Me.Text)
            txtUserID.Focus()
            Exit Sub
        End If

        If txtUserPassword.Text = "" Then
            Call Sound_Error()
            Call InfoMsgBox("A password must be specified.", Me.Text)
            txtUserPassword.Focus()
            Exit Sub
        End If

        Call ShowWaitCursor()
        ' A nonzero return from the password check means the ID/password pair is rejected.
        nReturn = SP_RF3_CHECK_USER_PASSWORD(txtUserID.Text, txtUserPassword.Text)
        Call HideWaitCursor()

        If nReturn <> 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Invalid User ID/Password combination.", "Error!")
            Exit Sub
        End If

        ' UserType and Warehouse are read from g_UserProfile only after UserID has been assigned.
        g_UserProfile.UserID = txtUserID.Text

        If g_UserProfile.UserType <> "RF" And g_UserProfile.UserType <> "FULL" Then
            Call Sound_Error()
            Call ErrorMsgBox("User " & txtUserID.Text & " is not licensed to run the WMS RF application.", "Error!")
            ' Clears the rejected user so the profile is not left holding an unlicensed ID.
            g_UserProfile.UserID = ""
            Exit Sub
        End If

        g_WarehouseInfo.Warehouse = g_UserProfile.Warehouse

        ' Field labels are reloaded only when the label table exists and the user has a language
        ' set.
        If g_FieldLabelExist = True And g_UserProfile.Language IsNot Nothing Then
            CE_FIELD_LABEL_ReadTable(g_UserProfile.Language)
        End If

        ' The password stays in the box only in debug mode.
        If clsDebugInfo.DebugEnabled = False Then
            txtUserPassword.Text = ""
        End If

        ' Closing the form also raises the Closing handler, which disconnects both databases.
        Me.Close()
    End Sub

    Private Sub chkShowPassword_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPassword.CheckStateChanged
        If chkShowPassword.Checked = True Then
            ' Clearing PasswordChar shows the text; the caret is moved to the end so typing can
            ' continue.
            txtUserPassword.PasswordChar = ""
            txtUserPassword.Focus()
            txtUserPassword.SelectionStart = txtUserPassword.TextLength
        Else
            txtUserPassword.PasswordChar = "*"
        End If
    End Sub

    Private Sub txtUserID_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtUserID.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call ProcessText2(txtUserID)

            ' Enter moves on to the password only when a user ID has been entered.
            If txtUserID.Text <> "" Then txtUserPassword.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtUserPassword_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtUserPassword.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter in the password box submits the login directly, after the text has been
            ' processed.
            Call ProcessText2(txtUserPassword)
            Login()
            Exit Sub
        End If
    End Sub

    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        ShowSetupForm()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Exit_Application()
    End Sub
End Class
