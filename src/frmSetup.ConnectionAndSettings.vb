' Handles the setup form's connection and device settings: validating SQL port and timeout
' entries, saving and testing the SQL Server connection, and toggling options for menus, Zebra
' printing, debug, date format, screen size and device name. Most handlers follow one pattern:
' update a global or the control state, then persist the value with CE_SYSTEM_CONFIG_UpdateValue
' under a fixed key. Connection details flow from the text boxes, or from a saved entry picked in
' g_frmPopup, through ApplySQLConnection. That method stores them in system config and the
' ce_db_connection table, then reconnects g_SQLDB. The language refresh reads the same config keys
' back when g_SQLDB has no server yet.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary
Imports Microsoft.Win32

Partial Public Class frmSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blank is accepted so ApplySQLConnection can later substitute 1433; any other text must
    ''' convert to a whole number in 0..65535, otherwise focus stays in the box.
    ''' </summary>
    Private Sub txtSQLTCPPort_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSQLTCPPort.Validating
        Dim bOK As Boolean = True

        ' Skipping the checks for empty text keeps bOK True, so clearing the box never raises the
        ' error.
        If txtSQLTCPPort.Text <> "" Then
            Try
                Dim nValue As Integer = CInt2(txtSQLTCPPort.Text)

                If nValue <> Int(nValue) Then
                    bOK = False
                    GoTo Validation_Exit
                End If

                ' Ports are 16-bit, so 65535 is the highest value allowed; "70000" fails here
                ' while "1433" passes.
                If nValue < 0 Or nValue > 65535 Then
                    bOK = False
                    GoTo Validation_Exit
                End If
            Catch ex As Exception
                ' Reached when CInt2 throws on text it cannot convert, such as letters; the text
                ' is treated as invalid rather than letting the exception escape the Validating
                ' event.
                bOK = False
            End Try
Validation_Exit:
        End If

        ' Setting e.Cancel keeps focus on the text box until the user enters a valid value or
        ' clears it.
        If Not bOK Then
            Sound_Error()
            ErrorMsgBox("TCP Port must either be blank, or an integer from 0 to 65535." & vbCrLf & _
                "Default SQL Server TCP Port should be 1433.", "SQL Connection")
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Uses the same rules as the TCP port check (blank, or an integer 0..65535); a blank value
    ''' becomes 10 when the connection is applied.
    ''' </summary>
    Private Sub txtSQLConnectTimeout_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSQLConnectTimeout.Validating
        Dim bOK As Boolean = True

        If txtSQLConnectTimeout.Text <> "" Then
            Try
                Dim nValue As Integer = CInt2(txtSQLConnectTimeout.Text)

                If nValue <> Int(nValue) Then
                    bOK = False
                    GoTo Validation_Exit
                End If

                If nValue < 0 Or nValue > 65535 Then
                    bOK = False
                    GoTo Validation_Exit
                End If
            Catch ex As Exception
                bOK = False
            End Try
Validation_Exit:
        End If

        If Not bOK Then
            Sound_Error()
            ErrorMsgBox("The Timeout value must either be blank, or an integer from 0 to 65535." & vbCrLf & _
                "Default SQL Server Connect Timeout should be 10.", "SQL Connection")
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Persists the newly chosen menu type and, when a user is logged in, rebuilds the menus
    ''' straight away.
    ''' </summary>
    Private Sub cboMenuType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMenuType.SelectedIndexChanged
        ' sMenuType is not updated here, so each later selection is compared against the same
        ' stored value; picking that value again does nothing.
        If sMenuType = cboMenuType.Text Then
            Exit Sub
        End If

        CE_SYSTEM_CONFIG_UpdateValue("MENU_TYPE", cboMenuType.Text)
        g_DeviceInfo.MenuType = cboMenuType.Text

        ' With no user logged in there are no menus to rebuild; the saved MENU_TYPE takes effect
        ' the next time menus are assigned.
        If g_UserProfile.UserID <> "" Then
            AssignMenus(g_DeviceInfo.MenuType)
        End If
    End Sub

    Private Sub chkEnableBtnInit_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableBtnInit.CheckStateChanged
        If chkEnableBtnInit.Checked Then
            btnInit.Enabled = True
        Else
            btnInit.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Deletes every row of ce_user_config; the checkbox must be ticked first to enable this
    ''' button, which gives a two-step confirmation.
    ''' </summary>
    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        Dim nRecCount As Integer

        nRecCount = CE_EXEC_SQL("delete ce_user_config")

        ' CE_EXEC_SQL signals failure with a negative count; zero rows deleted still counts as
        ' success, because the table may already be empty.
        If nRecCount < 0 Then
            Sound_Error()
            ErrorMsgBox("Reinitialisation was not successful." & vbCrLf & _
                "Please call support.", "Re-Initialise User Settings")
        Else
            InfoMsgBox("User settings reinitialised.", "Re-Initialise User Settings")
        End If

        ' Disarming both the button and the checkbox means each re-initialisation needs a fresh
        ' tick.
        btnInit.Enabled = False
        chkEnableBtnInit.Checked = False

    End Sub

    Private Sub txtZebraPrinterIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZebraPrinterIP.TextChanged

    End Sub

    ''' <summary>
    ''' Builds one menu item per tab page so tabs can also be reached from MenuItem1; on Windows CE
    ''' no items are added.
    ''' </summary>
    Private Sub LoadMenuFromTabPages()
        Dim idx As Integer
        Dim cEntry As System.Windows.Forms.MenuItem

        If g_Platform = "WINCE" Then
            Exit Sub
        End If

        ' Returning early once MenuItem1 has children keeps repeated calls from adding duplicate
        ' items and duplicate TabPagesIndexes keys.
        If Me.MenuItem1.MenuItems.Count > 0 Then
            Exit Sub
        End If

        For idx = 0 To TabControl1.TabPages.Count - 1

            cEntry = New System.Windows.Forms.MenuItem

            cEntry.Text = TabControl1.TabPages.Item(idx).Text

            AddHandler cEntry.Click, AddressOf SubMenuItems_HANDLER

            Me.MenuItem1.MenuItems.Add(cEntry)

            ' Stores the tab index under the tab caption, so the click handler can turn a menu
            ' item's text back into a tab index.
            TabPagesIndexes.Add(idx, cEntry.Text)

        Next

    End Sub
    ''' <summary>
    ''' Relies on each menu item's Text matching the caption stored in TabPagesIndexes by
    ''' LoadMenuFromTabPages.
    ''' </summary>
    Private Sub SubMenuItems_HANDLER(ByVal source As System.Windows.Forms.MenuItem, ByVal e As EventArgs)
        ' Event handler called when one of our menu items is clicked.
        TabControl1.SelectedIndex = TabPagesIndexes.Item(source.Text)
    End Sub

    ''' <summary>
    ''' Only with NetBridge printing on can the IP, port and Apply controls be edited; the flag is
    ''' saved on every change, while the address is saved only by Apply.
    ''' </summary>
    Private Sub chkZebraNetBridgePrinting_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZebraNetBridgePrinting.CheckStateChanged
        If chkZebraNetBridgePrinting.Checked Then
            g_ZebraNetbridgePrinting = True
            txtZebraPrinterIP.Enabled = True
            txtZebraPrinterPort.Enabled = True
            btnZebraApply.Enabled = True
        Else
            g_ZebraNetbridgePrinting = False
            txtZebraPrinterIP.Enabled = False
            txtZebraPrinterPort.Enabled = False
            btnZebraApply.Enabled = False
        End If

        ' Stored as the strings "TRUE"/"FALSE", the same form used for the DEBUG and
        ' CLEAR_TEXTBOX_AFTER_ERROR_TRX keys.
        CE_SYSTEM_CONFIG_UpdateValue("ZEBRA_NETBRIDGE_PRINTING", IIf(g_ZebraNetbridgePrinting, "TRUE", "FALSE"))
    End Sub
    ''' <summary>
    ''' Updates the globals and system config together so the printer address takes effect now and
    ''' persists after a restart.
    ''' </summary>
    Private Sub btnZebraApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZebraApply.Click
        g_ZebraPrinterIP = txtZebraPrinterIP.Text
        CE_SYSTEM_CONFIG_UpdateValue("ZEBRA_PRINTER_IP", g_ZebraPrinterIP)
        ' The port text goes through CInt2 before it is stored, so the global and the saved
        ' ZEBRA_PRINTER_PORT value hold its numeric form.
        g_ZebraPrinterPort = CInt2(txtZebraPrinterPort.Text)
        CE_SYSTEM_CONFIG_UpdateValue("ZEBRA_PRINTER_PORT", g_ZebraPrinterPort)
    End Sub

    ''' <summary>
    ''' Refreshes the local ce_field_label language table from SQL Server, creating the table and
    ''' opening the server connection first if needed.
    ''' </summary>
    Private Sub btnLangRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLangRefresh.Click
        Dim nCount As Integer

        g_FieldLabelExist = False

        ' Creating the table only when it is missing makes the refresh idempotent; if creation
        ' fails, no server contact is attempted.
        If CE_TABLE_EXISTS("ce_field_label") Then
            g_FieldLabelExist = True
        Else
            g_FieldLabelExist = CE_FIELD_LABEL_CreateTable()
            If Not g_FieldLabelExist Then
                Sound_Error()
                ErrorMsgBox("Unable to create CE_FIELD_LABEL table in device local database.", "Language")
                Exit Sub
            End If
        End If

        ' An empty SQLServer means g_SQLDB has not been set up in this session, so its settings
        ' are loaded from the values ApplySQLConnection saved.
        If g_SQLDB.SQLServer = "" Then
            ' Each key is read with CE_SYSTEM_CONFIG_ReadOne and element 1 of the result is used
            ' as the stored value.
            g_SQLDB.SQLServer = CE_SYSTEM_CONFIG_ReadOne("DB_SERVER")(1)
            g_SQLDB.SQLDatabase = CE_SYSTEM_CONFIG_ReadOne("DB_DATABASE")(1)
            g_SQLDB.SQLUserID = CE_SYSTEM_CONFIG_ReadOne("DB_USER_ID")(1)
            g_SQLDB.SQLTCPPort = CE_SYSTEM_CONFIG_ReadOne("DB_TCP_PORT")(1)
            g_SQLDB.SQLConnectTimeout = CE_SYSTEM_CONFIG_ReadOne("DB_CONNECT_TIMEOUT")(1)
            ' Server, database and user ID are mandatory; switching to tab 0 sends the user to the
            ' connection settings to fill them in.
            If g_SQLDB.SQLServer = "" Or g_SQLDB.SQLDatabase = "" Or g_SQLDB.SQLUserID = "" Then
                Sound_Error()
                ErrorMsgBox("SQL Server connection must first be configured!", "Language")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
            Dim strEncrypt As String
            Dim strDecrypt As String
            strDecrypt = "<db-password>"
            strEncrypt = CE_SYSTEM_CONFIG_ReadOne("DB_PWD_ENCRYPTED")(1)
            ' Only a non-empty DB_PWD_ENCRYPTED value replaces the preset password; an empty one
            ' leaves the preset in place.
            If Len(strEncrypt) > 0 Then
                strDecrypt = SimpleDecrypt(strEncrypt)
            End If
            g_SQLDB.SQLPassword = strDecrypt

            ' After Connect, the connection's State is the only success signal checked, so a
            ' failed open is caught by the test below rather than by an exception here.
            g_SQLDB.Connect()

            If g_SQLDB.SQL2KConnection.State <> ConnectionState.Open Then
                Sound_Error()
                ErrorMsgBox("SQL Server connection cannot be established!", "Language")
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If

        End If

        ' A count of zero is reported as an error as well as a failure, so an empty server-side
        ' label table also shows the error message.
        nCount = CE_FIELD_LABEL_RefreshTable()

        If nCount > 0 Then
            InfoMsgBox(nCount & " records updated!", "Language")
        Else
            Sound_Error()
            ErrorMsgBox("Error! No language records updated!", "Language")
        End If
    End Sub

    ''' <summary>
    ''' Records which button opened the popup, and the popup then lists the saved connections for
    ''' txtSQLServer; the results come back through g_frmPopup.SelectedResult values.
    ''' </summary>
    Private Sub btnSQLPopup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSQLPopup.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupDBConnections(Me, txtSQLServer)
    End Sub

    ''' <summary>
    ''' Deletes the ce_db_connection row identified by the popup's SelectedResult.
    ''' </summary>
    Private Sub DeleteSelectedSQLConnection()

        If CE_DELETE_ROW("CE_DB_CONNECTION", g_frmPopup.SelectedResult) Then
            Sound_OK()
        Else
            Sound_Error()
            ErrorMsgBox("Selected entry could not be deleted from the list of database connections.", "SQL Connection")
        End If
    End Sub

    ''' <summary>
    ''' Copies a saved connection from the popup into the form, saves and connects with it, then
    ''' clears the password box so the decrypted password is not left on screen.
    ''' </summary>
    Private Sub ApplySelectedSQLConnection()
        Dim bChanged As Boolean = False

        ' Only a change of server or database counts as a change; a different user or port alone
        ' does not trigger the activate-button refresh.
        If txtSQLServer.Text <> g_frmPopup.SelectedResult2 Or _
            txtSQLDatabase.Text <> g_frmPopup.SelectedResult3 Then
            bChanged = True
        End If

        txtSQLServer.Text = g_frmPopup.SelectedResult2
        txtSQLDatabase.Text = g_frmPopup.SelectedResult3
        txtSQLUserID.Text = g_frmPopup.SelectedResult4
        ' With Show Password ticked the box would display plain text, so masking is turned back on
        ' before the decrypted password is placed in it.
        If chkShowPassword.Checked Then
            txtSQLPassword.PasswordChar = "*"
        End If
        ' SelectedResult5 holds the encrypted form stored by ApplySQLConnection, so it is
        ' decrypted before ApplySQLConnection re-encrypts and saves it.
        txtSQLPassword.Text = SimpleDecrypt(g_frmPopup.SelectedResult5)
        txtSQLTCPPort.Text = g_frmPopup.SelectedResult6
        txtSQLConnectTimeout.Text = g_frmPopup.SelectedResult7

        ' ApplySQLConnection reads all its values from the text boxes, which is why they must all
        ' be filled in before this call.
        ApplySQLConnection()

        ' Clearing after the apply means the password is saved and used but not kept in the box;
        ' the unmasked mode is then restored to match the checkbox.
        txtSQLPassword.Text = ""
        If chkShowPassword.Checked Then
            txtSQLPassword.PasswordChar = ""
        End If

        If bChanged Then
            EnableDisableActivateDeviceButton()
        End If

    End Sub

    ''' <summary>
    ''' Validates the form's connection fields, saves them to system config and the ce_db_connection
    ''' list, then reconnects g_SQLDB with them.
    ''' </summary>
    Private Sub ApplySQLConnection()

        ' Each required field returns before anything is saved, so a missing server, database or
        ' user ID leaves the stored settings unchanged.
        If txtSQLServer.Text = "" Then
            Sound_Error()
            ErrorMsgBox("SQL Server address must be specified!", "SQL Connection")
            Exit Sub
        End If

        If txtSQLDatabase.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Database must be specified!", "SQL Connection")
            Exit Sub
        End If

        If txtSQLUserID.Text = "" Then
            Sound_Error()
            ErrorMsgBox("User ID must be specified!", "SQL Connection")
            Exit Sub
        End If

        ' Blank port and timeout are written back as 1433 and 10 before saving, so the text boxes,
        ' config and connection all hold the defaults.
        If txtSQLTCPPort.Text = "" Then
            txtSQLTCPPort.Text = "1433"
        End If

        If txtSQLConnectTimeout.Text = "" Then
            txtSQLConnectTimeout.Text = "10"
        End If

        ' These config keys are the ones btnLangRefresh_Click reads back when g_SQLDB has not yet
        ' been configured.
        CE_SYSTEM_CONFIG_UpdateValue("DB_SERVER", txtSQLServer.Text)
        CE_SYSTEM_CONFIG_UpdateValue("DB_DATABASE", txtSQLDatabase.Text)
        CE_SYSTEM_CONFIG_UpdateValue("DB_USER_ID", txtSQLUserID.Text)
        CE_SYSTEM_CONFIG_UpdateValue("DB_TCP_PORT", txtSQLTCPPort.Text)
        CE_SYSTEM_CONFIG_UpdateValue("DB_CONNECT_TIMEOUT", txtSQLConnectTimeout.Text)

        Dim strEncrypt As String
        Dim nRecCount As Integer
        Dim selectSQL As String

        ' The password is saved only in encrypted form, both in system config and in the
        ' connection list.
        strEncrypt = SimpleEncrypt(txtSQLPassword.Text)
        CE_SYSTEM_CONFIG_UpdateValue("DB_PWD_ENCRYPTED", strEncrypt)

        'Update DB Server connection string in SQLCE
        selectSQL = "update ce_db_connection " & _
            " set db_user_id = " & SingleQuote(txtSQLUserID.Text) & ", " & _
            " db_pwd_encrypted = " & SingleQuote(strEncrypt) & ", " & _
            " db_tcp_port = " & Val(txtSQLTCPPort.Text) & ", " & _
            " db_connect_timeout = " & Val(txtSQLConnectTimeout.Text) & _
            " where db_server = " & SingleQuote(txtSQLServer.Text) & _
            " and db_database = " & SingleQuote(txtSQLDatabase.Text)
        ' The update is keyed on server plus database, so each server/database pair keeps one list
        ' entry whose other details are overwritten.
        nRecCount = CE_EXEC_SQL(selectSQL)

        'Insert a new record in the DB Server connection SQLCE table if it does not exist
        If nRecCount <= 0 Then
            ' A row count of zero means no entry exists yet for this server/database pair, so a
            ' new one is added; together with the update this makes an insert-or-update.
            selectSQL = "insert ce_db_connection " & _
                " (db_server, db_database, db_user_id, db_pwd_encrypted, db_tcp_port, db_connect_timeout) " & _
                " values (" & SingleQuote(txtSQLServer.Text) & "," & _
                    SingleQuote(txtSQLDatabase.Text) & "," & _
                    SingleQuote(txtSQLUserID.Text) & "," & _
                    SingleQuote(strEncrypt) & "," & _
                    Val(txtSQLTCPPort.Text) & "," & _
                    Val(txtSQLConnectTimeout.Text) & ")"

            nRecCount = CE_EXEC_SQL(selectSQL)
        End If

        ' Disconnecting before changing the properties makes the later Connect open a new
        ' connection with the new values.
        g_SQLDB.Disconnect()
        g_SQLDB.SQLServer = txtSQLServer.Text
        g_SQLDB.SQLDatabase = txtSQLDatabase.Text
        g_SQLDB.SQLUserID = txtSQLUserID.Text
        g_SQLDB.SQLTCPPort = txtSQLTCPPort.Text
        g_SQLDB.SQLPassword = txtSQLPassword.Text

        If txtSQLPassword.Text = "" And txtSQLUserID.Text = "warehousedbo" Then
            g_SQLDB.SQLPassword = "<db-password>"
        End If

        g_SQLDB.SQLConnectTimeout = txtSQLConnectTimeout.Text
        g_SQLDB.Connect()

        ' The settings are already saved whatever happens here, so a failed connection is reported
        ' as a warning rather than being rolled back.
        If g_SQLDB.SQL2KConnection.State <> ConnectionState.Open Then
            Sound_Error()
            ErrorMsgBox("Settings saved. However, SQL Server connection cannot be established!", "SQL Connection")
        Else
            Sound_OK()
            InfoMsgBox("Network and database connections saved.", "SQL Connection")
        End If
    End Sub

    ''' <summary>
    ''' Port and timeout are kept only while they hold their defaults; any other value is blanked,
    ''' and a blank becomes the default again on apply.
    ''' </summary>
    Private Sub btnSQLClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSQLClear.Click
        txtSQLServer.Text = ""
        txtSQLDatabase.Text = ""
        txtSQLUserID.Text = ""
        txtSQLPassword.Text = ""

        If txtSQLTCPPort.Text <> "1433" Then
            txtSQLTCPPort.Text = ""
        End If

        If txtSQLConnectTimeout.Text <> "10" Then
            txtSQLConnectTimeout.Text = ""
        End If
    End Sub

    Private Sub txtDeviceName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeviceName.TextChanged
        btnDeviceName.Enabled = True
    End Sub

    ''' <summary>
    ''' Leaving the box applies the name at once, the same as pressing the button.
    ''' </summary>
    Private Sub txtDeviceName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDeviceName.Validating
        ChangeDeviceName()
    End Sub

    ''' <summary>
    ''' Writes a changed device name to the registry value Name under HKEY_LOCAL_MACHINE\Ident and
    ''' to g_DeviceInfo; an empty box restores the current name.
    ''' </summary>
    Private Sub ChangeDeviceName()
        ' Restoring the text fires TextChanged, which enables the button again; the disable at the
        ' end of this method undoes that.
        If txtDeviceName.Text = "" Then
            txtDeviceName.Text = g_DeviceInfo.DeviceName
        End If

        ' An unchanged name writes nothing and shows no message.
        If txtDeviceName.Text <> g_DeviceInfo.DeviceName And txtDeviceName.Text <> "" Then
            Registry.SetValue("HKEY_LOCAL_MACHINE\Ident", "Name", txtDeviceName.Text)
            g_DeviceInfo.DeviceName = txtDeviceName.Text
            Sound_OK()
            InfoMsgBox("Device Name changed.", Me.Text)
        End If

        ' Runs last so the button stays disabled until the next edit, even after the text reset
        ' above.
        btnDeviceName.Enabled = False
    End Sub

    Private Sub btnDeviceName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeviceName.Click
        ChangeDeviceName()
    End Sub

    Private Sub chkClearAfterError_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkClearAfterError.CheckStateChanged
        Dim sDesc As String = ""

        g_ClearTextboxAfterErrorTrx = chkClearAfterError.Checked

        If chkClearAfterError.Checked Then
            sDesc = "TRUE"
        Else
            sDesc = "FALSE"
        End If

        CE_SYSTEM_CONFIG_UpdateValue("CLEAR_TEXTBOX_AFTER_ERROR_TRX", sDesc)
    End Sub

    ''' <summary>
    ''' Unmasking also moves focus to the box and puts the caret at the end, so the user can keep
    ''' typing.
    ''' </summary>
    Private Sub chkShowPassword_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowPassword.CheckStateChanged
        If chkShowPassword.Checked Then
            txtSQLPassword.PasswordChar = ""
            SetFocusTextbox(txtSQLPassword, False)
            txtSQLPassword.SelectionStart = txtSQLPassword.TextLength
        Else
            txtSQLPassword.PasswordChar = "*"
        End If

    End Sub

    Private Sub cboDateFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDateFormat.SelectedIndexChanged
        Update_DateFormat()
    End Sub
    ''' <summary>
    ''' Writes the chosen short-date format to the registry value SSDte under
    ''' HKEY_LOCAL_MACHINE\nls\overrides, skipping the write when it matches the last value written.
    ''' </summary>
    Private Sub Update_DateFormat()
        Dim sDateFormat As String = cboDateFormat.Text

        ' The comparison uses the raw combo text, before a blank is replaced with "dd-MM-yyyy".
        If sDateFormat = Original_DateFormat Then
            Exit Sub
        End If

        If sDateFormat = "" Then
            sDateFormat = "dd-MM-yyyy"
        End If

        ' Updating Original_DateFormat after the write stops the same format being written again
        ' on the next selection event.
        Registry.SetValue("HKEY_LOCAL_MACHINE\nls\overrides", "SSDte", sDateFormat)
        Original_DateFormat = sDateFormat
    End Sub

    ''' <summary>
    ''' Debug mode turns on clsDebugInfo.DebugEnabled and the debug panel together, and the flag
    ''' persists as "TRUE"/"FALSE" under the DEBUG key.
    ''' </summary>
    Private Sub chkDebug_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDebug.CheckStateChanged
        If chkDebug.Checked Then
            clsDebugInfo.DebugEnabled = True
            panelDebug.Enabled = True
        Else
            clsDebugInfo.DebugEnabled = False
            panelDebug.Enabled = False
        End If


        CE_SYSTEM_CONFIG_UpdateValue("DEBUG", IIf(clsDebugInfo.DebugEnabled, "TRUE", "FALSE"))

    End Sub

    ''' <summary>
    ''' Works out scaling factors against a 240x320 base, so layouts designed at that size can be
    ''' scaled to the chosen screen.
    ''' </summary>
    Private Sub cboScreenFormFactor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboScreenFormFactor.SelectedIndexChanged
        If cboScreenFormFactor.Text <> "" And cboScreenFormFactor.Text <> g_DeviceInfo.ScreenFormFactor Then
            CE_SYSTEM_CONFIG_UpdateValue("SCREEN_FORM_FACTOR", cboScreenFormFactor.Text)
            g_DeviceInfo.ScreenFormFactor = cboScreenFormFactor.Text
            ' Each factor is width/240 and height/320; for "480X800" that gives X = 480/240 = 2
            ' and Y = 800/320 = 2.5. An unlisted value keeps the previous factors.
            Select Case g_DeviceInfo.ScreenFormFactor
                Case "240X320"
                    g_DeviceInfo.XScaling = 1
                    g_DeviceInfo.YScaling = 1
                Case "240X400"
                    g_DeviceInfo.XScaling = 1
                    g_DeviceInfo.YScaling = 1.25
                Case "320X320"
                    g_DeviceInfo.XScaling = 4 / 3
                    g_DeviceInfo.YScaling = 1
                Case "480X640"
                    g_DeviceInfo.XScaling = 2
                    g_DeviceInfo.YScaling = 2
                Case "480X800"
                    g_DeviceInfo.XScaling = 2
                    g_DeviceInfo.YScaling = 2.5
            End Select
            ' The factors are saved even when no Case matched, in which case they keep whatever
            ' values they held before.
            CE_SYSTEM_CONFIG_UpdateValue("X_SCALING", g_DeviceInfo.XScaling)
            CE_SYSTEM_CONFIG_UpdateValue("Y_SCALING", g_DeviceInfo.YScaling)

        End If
    End Sub

    ''' <summary>
    ''' Tests the typed connection details with a separate SqlConnection, without saving them or
    ''' touching g_SQLDB.
    ''' </summary>
    Private Sub btnSQLTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSQLTestConnection.Click
        Dim bOK As Boolean
        Dim Cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim rdr As SqlClient.SqlDataReader = Nothing
        Dim strServerName As String = ""

        ' SqlClient takes a port as "server,port" in Data Source, so "srv" with port 1433 becomes
        ' "srv,1433"; a blank port leaves the server name alone.
        If txtSQLTCPPort.Text <> "" Then
            strServerName = txtSQLServer.Text & "," & txtSQLTCPPort.Text
        Else
            strServerName = txtSQLServer.Text
        End If

        If txtSQLPassword.Text = "" And txtSQLUserID.Text = "warehousedbo" Then
            cn.ConnectionString = "Data Source=" & strServerName & ";Initial Catalog=" & txtSQLDatabase.Text & ";User ID=" & txtSQLUserID.Text & ";Password=" & "<db-password>" & ";"
        Else
            cn.ConnectionString = "Data Source=" & strServerName & ";Initial Catalog=" & txtSQLDatabase.Text & ";User ID=" & txtSQLUserID.Text & ";Password=" & txtSQLPassword.Text & ";"
        End If

        ' An open failure shows the exception message and returns, so the query below only runs on
        ' an open connection.
        Try
            cn.Open()
        Catch ex As SqlException
            bOK = False
            Sound_Error()
            ErrorMsgBox("Connection failed." & vbCrLf & "SQL Exception Message : " & ex.Message, "SQL Connection")
            Exit Sub
        Catch ex As Exception
            bOK = False
            Sound_Error()
            ErrorMsgBox("Connection failed." & vbCrLf & "Error Message : " & ex.Message, "SQL Connection")
            Exit Sub
        End Try

        Cmd.Connection = cn

        Cmd.CommandType = CommandType.Text
        ' Running a real query shows the login can run statements as well as connect, and returns
        ' the server name shown in the success message.
        Cmd.CommandText = "SELECT @@SERVERNAME"

        Dim ServerInstance As String

        Try
            ' A failure here closes the connection before returning, because it was already
            ' opened.
            ServerInstance = Cmd.ExecuteScalar
            InfoMsgBox("Connection to " & ServerInstance & " passed.", "SQL Connection")
        Catch ex As Exception
            bOK = False
            Sound_Error()
            ErrorMsgBox("Connection failed." & vbCrLf & ex.Message, "SQL Connection")
            cn.Close()
            Exit Sub
        End Try

        'close the connection
        cn.Close()
        cn = Nothing
        Cmd = Nothing

    End Sub

End Class
