Imports System.IO

''' <summary>
''' Startup order matters: the local SQLCE database holds every setting, including the SQL Server
''' parameters, so it must connect before anything else is read.
''' </summary>
Module modInit

  Public Sub Main()

    Dim LicenseCheckRequired As Boolean
    Dim DBPasswordEncrypted As String
    Dim DBPassword As String
    Dim aForm As Form
    Dim ConfigValue As String = ""
    Dim SystemInfo As String

    ' Set application path
    g_AppPath = GetAppPath()

    ' Sign-on sound
    Sound_Beep()

    ShowWaitCursor()

    ' Determine the Platform
    If Environment.OSVersion.Version.Major >= 6 Then
      g_Platform = "WINCE"
    Else
      ' Major 6 or higher and 5.0 give WINCE, any other 5.x gives WINMBPRO, and anything below 5
      ' gives PPC. For example, 5.1 gives WINMBPRO. In debug mode DebugPlatform can override this
      ' further down.
      If Environment.OSVersion.Version.Major = 5 Then
        If Environment.OSVersion.Version.Minor = 0 Then
          g_Platform = "WINCE"
        Else
          g_Platform = "WINMBPRO"
        End If
      Else
        g_Platform = "PPC"
      End If
    End If

    ' Connect to SQLCE database
    g_CEDB = New SQLCEDatabase
    ' The WMSCE.SDF file is expected in the application directory, next to the executable.
    g_CEDB.DBDirName = g_AppPath
    g_CEDB.DBFileName = "WMSCE.SDF"
    g_CEDB.Connect()
    ' Connection is still Nothing after Connect when the local database could not be opened. No
    ' setting can be read without it, so startup stops here.
    If g_CEDB.Connection Is Nothing Then
      HideWaitCursor()
      Sound_Error()
      ErrorMsgBox("Cannot connect to SQLCE database. " & vbNewLine & _
             "Please verify that the file: " & _
             vbNewLine & vbNewLine & g_CEDB.DBFile.ToString & vbNewLine & vbNewLine & _
             "exists.", "Missing WMSCE.SDF File")
      Exit Sub
    End If

    ' Create a new SQL2K database object. This is used to read/write to the SQL Server database
    g_SQLDB = New SQL2KDatabase
    ' Each CE_SYSTEM_CONFIG_ReadOne result holds the setting's value at index 1.
    g_SQLDB.SQLServer = CE_SYSTEM_CONFIG_ReadOne("DB_SERVER")(1)
    g_SQLDB.SQLDatabase = CE_SYSTEM_CONFIG_ReadOne("DB_DATABASE")(1)
    g_SQLDB.SQLUserID = CE_SYSTEM_CONFIG_ReadOne("DB_USER_ID")(1)
    g_SQLDB.SQLTCPPort = CE_SYSTEM_CONFIG_ReadOne("DB_TCP_PORT")(1)
    g_SQLDB.SQLConnectTimeout = CE_SYSTEM_CONFIG_ReadOne("DB_CONNECT_TIMEOUT")(1)
    DBPassword = "<DB_PASSWORD>"
    DBPasswordEncrypted = CE_SYSTEM_CONFIG_ReadOne("DB_PWD_ENCRYPTED")(1)
    ' Only a non-empty DB_PWD_ENCRYPTED is decrypted. Otherwise the password assigned just above
    ' is kept.
    If Len(DBPasswordEncrypted) > 0 Then
      DBPassword = SimpleDecrypt(DBPasswordEncrypted)
    End If
    g_SQLDB.SQLPassword = DBPassword

    ' Validate network connectivity

    ' A configuration error exists if the following condition is true
    LicenseCheckRequired = False
    ' A blank server, database or user ID counts as a failed connection, and no connection attempt
    ' is made.
    If g_SQLDB.SQLServer = "" _
        Or g_SQLDB.SQLDatabase = "" _
        Or g_SQLDB.SQLUserID = "" Then
      LicenseCheckRequired = True
    Else
      ' An exception from Connect, or a connection that is not Open, leads to the setup form
      ' instead of an unhandled error.
      Try
        ' Try opening a network connection to the SQL Server
        g_SQLDB.Connect()
        If g_SQLDB.SQL2KConnection.State <> ConnectionState.Open Then
          LicenseCheckRequired = True
        End If
      Catch ex As Exception
        LicenseCheckRequired = True
      End Try
    End If

    ' If a configuration problem exists, force user to enter network parameters
    If LicenseCheckRequired Then
      HideWaitCursor()
      Sound_Error()
      ErrorMsgBox("Cannot connect to SQL Server database." & vbNewLine & _
                  vbNewLine & _
             "Please edit/verify network parameters.", "SQL Server Connection")
      ' Display setup form
      ShowSetupForm(0)
      ' Main returns after the setup form closes. Startup does not retry the connection.
      Exit Sub
    End If

    ' Read the site information
    g_SiteInfo.ReadSiteInfo()

    ' Verify device activation
    If g_SiteInfo.LicenceCheckRequired Then

      ' Read the activation status
      g_DeviceInfo.ReadActivationStatus()

      ' Display activation form if device has not yet been activated
      If g_DeviceInfo.IsActivated = False Then

        ' Display activation form
        Sound_Error()
        ' ShowSetupForm(1) is shown modally and IsActivated is tested again after it closes. A
        ' device that is still not activated ends startup.
        WarningMsgBox("This device has not been activated for the " & g_SQLDB.SQLDatabase & " database. Please activate before continuing.", "WMS RF Licensing")
        ' Display activation form
        ShowSetupForm(1)

        ' Exit if device is still not activated
        If g_DeviceInfo.IsActivated = False Then
          Sound_Error()
          ErrorMsgBox("Device has not been activated for the " & g_SQLDB.SQLDatabase & " database.", "WMS RF Licensing")
          Exit Sub
        End If

      End If

    End If

    ' Read information on Unit Of Measures
    clsUOM.Refresh()

    ' Read X Scaling information
    g_DeviceInfo.XScaling = CDbl2(CE_SYSTEM_CONFIG_ReadOne("X_SCALING")(1))
    ' A zero value falls back to 1.0, so XScaling is never 0. The same rule applies to YScaling
    ' below.
    If g_DeviceInfo.XScaling = 0.0# Then
      g_DeviceInfo.XScaling = 1.0#
    End If

    ' Read Y Scaling information
    g_DeviceInfo.YScaling = CDbl2(CE_SYSTEM_CONFIG_ReadOne("Y_SCALING")(1))
    If g_DeviceInfo.YScaling = 0.0# Then
      g_DeviceInfo.YScaling = 1.0#
    End If

    ' Read screen form factor information
    g_DeviceInfo.ScreenFormFactor = CE_SYSTEM_CONFIG_ReadOne("SCREEN_FORM_FACTOR")(1)

    ' Check whether the barcodes contain ESC codes
    ConfigValue = CE_SYSTEM_CONFIG_ReadOne("BARCODES_CONTAIN_ESC_CODES")(1)
    ' Only a value equal to "TRUE" turns this on. Anything else, including blank, leaves it off.
    ' The GS1 and Zebra flags below follow the same rule.
    If ConfigValue = "TRUE" Then
      g_DeviceInfo.EscCodeEnabled = True
    Else
      g_DeviceInfo.EscCodeEnabled = False
    End If

    ' Retrieve GS1-128 information

    ' Check whether GS1-128 processing in enabled
    ConfigValue = CE_SYSTEM_CONFIG_ReadOne("GS1_128_ENABLED")(1)
    If ConfigValue = "TRUE" Then
      clsGS1_128.ProcessingEnabled = True
    Else
      clsGS1_128.ProcessingEnabled = False
    End If

    ' Retrieve prefix used to identify GS1-128 barcodes
    clsGS1_128.GS1Prefix = CE_SYSTEM_CONFIG_ReadOne("GS1_128_PREFIX")(1)

    ' Retrieve the code used to represent FNC1 (function code 1)
    clsGS1_128.FNC1Code = CE_SYSTEM_CONFIG_ReadOne("GS1_128_FNC1_CODE")(1)

    ' Retrieve information on GS1-128 flag37
    ConfigValue = CE_SYSTEM_CONFIG_ReadOne("GS1_128_FLAG37")(1)
    If ConfigValue = "TRUE" Then
      clsGS1_128.Flag37 = True
    Else
      clsGS1_128.Flag37 = False
    End If

    ' Check whether textboxes are cleared after each error transaction
    ConfigValue = CE_SYSTEM_CONFIG_ReadOne("CLEAR_TEXTBOX_AFTER_ERROR_TRX")(1)
    ' Unlike the other flags, a blank value here means enabled. Only a non-blank value other than
    ' "TRUE" turns it off.
    If ConfigValue = "" Or ConfigValue = "TRUE" Then
      g_ClearTextboxAfterErrorTrx = True
    Else
      g_ClearTextboxAfterErrorTrx = False
    End If

    ' Determine if printing via Netbridge is enabled
    ConfigValue = CE_SYSTEM_CONFIG_ReadOne("ZEBRA_NETBRIDGE_PRINTING")(1)
    If ConfigValue = "TRUE" Then
      g_ZebraNetbridgePrinting = True
    Else
      g_ZebraNetbridgePrinting = False
    End If

    ' Retrieve IP address of Zebra Label Printer when Netbridge printing via Zebra TCP/IP Option Board is enabled
    g_ZebraPrinterIP = CE_SYSTEM_CONFIG_ReadOne("ZEBRA_PRINTER_IP")(1)

    ' Retrieve port# of Zebra Label Printer when Netbridge printing via Zebra TCP/IP Option Board is enabled
    g_ZebraPrinterPort = CInt2(CE_SYSTEM_CONFIG_ReadOne("ZEBRA_PRINTER_PORT")(1))

    ' Download Grade list information
    clsGradeList.GetGradeList()

    ' Bypass login process if debug mode is on and a Debug User ID was provided
    SystemInfo = ""
    ' A debug user replaces the login dialog. SystemInfo holds that user ID and stays blank
    ' otherwise, and a blank SystemInfo is what shows frmLogin further down.
    If clsDebugInfo.DebugEnabled Then
      SystemInfo = clsDebugInfo.DebugUserID

      ' Populate the user profile object for the Debug User
      g_UserProfile.UserID = SystemInfo

      ' Verify that the User Group is on file by checking the userName attribute
      If g_UserProfile.UserName = "" Then
        ' Force user to enter a valid User ID
        HideWaitCursor()
        Sound_Error()
        ErrorMsgBox("Debug User ID '" & SystemInfo & "' is invalid." & vbNewLine & _
               vbNewLine & _
               "Please edit/verify Debug User parameters.", "Debug User Parameters")
        ' Display setup form
        ShowSetupForm(0)
        Exit Sub
      End If

      ' Set up the warehouse object
      g_WarehouseInfo.Warehouse = g_UserProfile.Warehouse

    End If

    g_FieldLabelExist = False
    ' The ce_field_label table is created and filled when it is missing. If creation fails,
    ' g_FieldLabelExist stays False and no labels are read.
    If CE_TABLE_EXISTS("ce_field_label") Then
      g_FieldLabelExist = True
    Else
      g_FieldLabelExist = CE_FIELD_LABEL_CreateTable()
      If g_FieldLabelExist Then
        CE_FIELD_LABEL_RefreshTable()
      End If
    End If

    ' Read field label descriptions from SQLCE
    If g_FieldLabelExist And g_UserProfile.Language Is Nothing = False Then
      ' This is skipped when the profile has no Language yet.
      CE_FIELD_LABEL_ReadTable(g_UserProfile.Language)
    End If

    ' In debug mode, use the debug platform if one was specified
    If clsDebugInfo.DebugEnabled Then
      ' This runs after the OS-version detection, so a non-blank DebugPlatform always wins.
      If clsDebugInfo.DebugPlatform <> "" Then
        g_Platform = clsDebugInfo.DebugPlatform
      End If
    End If

    HideWaitCursor()

    ' Read the menu type to use
    g_DeviceInfo.MenuType = CE_SYSTEM_CONFIG_ReadOne("MENU_TYPE")(1)
    ' A blank MENU_TYPE defaults to "CARTON".
    If g_DeviceInfo.MenuType = "" Then g_DeviceInfo.MenuType = "CARTON"

    ' If debug user ID is not provided, force user to login
    If SystemInfo = "" Then
      ' A blank UserID after the login dialog ends the application through EndWMSApplication.
      frmLogin.ShowDialog()

      ' Exit application if user login failed
      If g_UserProfile.UserID = "" Then
        EndWMSApplication()
        Exit Sub
      End If
    End If

    ' Exit application if user login failed
    If g_UserProfile.UserName = "" Then
      ' A profile that has a UserID but no UserName also stops startup here.
      Exit Sub
    End If

    ' Perform device activation, if needed
    If g_SiteInfo.LicenceCheckRequired Then
      g_DeviceInfo.ActivateDevice()
    End If

    ' Exit application if user is not configured for access to one or more clients
    If g_UserProfile.ClientAllowedList.Count < 1 Then
      ' The client, warehouse and task lists must each hold at least one entry. If any is empty,
      ' the application ends before defaults are restored.
      Sound_Error()
      ErrorMsgBox("The User Group '" & g_UserProfile.UserGroup & "' has not been assigned access to clients. Aborting program.", "User Profile Error")
      EndWMSApplication()
      Exit Sub
    End If

    ' Exit application if user is not configured for access to one or more warehouses
    If g_UserProfile.WarehouseAllowedList.Count < 1 Then
      Sound_Error()
      ErrorMsgBox("The User Group '" & g_UserProfile.UserGroup & "' has not been assigned access to warehouses. Aborting program.", "User Profile Error")
      EndWMSApplication()
      Exit Sub
    End If

    ' Exit application if user is not configured for access to one or more warehouse tasks
    If g_UserProfile.TaskAllowedList.Count < 1 Then
      Sound_Error()
      ErrorMsgBox("The User Group '" & g_UserProfile.UserGroup & "' has not been assigned access to perform warehouse tasks. Aborting program.", "User Profile Error")
      EndWMSApplication()
      Exit Sub
    End If

    ' Retrieve the last accessed client from SQLCE, if any
    g_Client = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_CLIENT")
    ' A remembered client that the user is not allowed is cleared, so g_Client ends up either
    ' blank or an allowed client.
    If g_Client <> "" Then
      ' If the client is not allowed on this device, reset
      If g_UserProfile.ClientAllowed(g_Client) = False Then
        g_Client = ""
      End If
    End If

    ' Create user miscellaneous settings to its default values
    g_UserMiscSettings = New clsMiscSettings

    ' If the user has more than one receiving/despatch station allowed with access, or the
    ' warehouse is not yet set up in the user profile object, retrieve the previously accessed
    ' warehouse/receipt station/despatch station from SQLCE
    Dim DespatchStation As String = ""
    Dim ReceiptStation As String = ""
    Dim LastWarehouse As String = ""
    ' The defaults form is skipped only when the user has at most one receipt station, at most one
    ' despatch station, and the profile already has a warehouse. For example, one station of each
    ' kind with a warehouse set skips it.
    If g_UserProfile.ReceiptStationAllowedList.Count > 1 Or g_UserProfile.DespatchStationAllowedList.Count > 1 Or g_UserProfile.Warehouse = "" Then
      ' Retrieve the last accessed warehouse, receipt station and despatch station from SQLCE
      LastWarehouse = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_WAREHOUSE")
      ReceiptStation = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RECEIPT_STATION")
      DespatchStation = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_DESPATCH_STATION")
      ' If the last accessed warehouse matches the user profile warehouse, restore the previous settings
      If LastWarehouse <> "" And LastWarehouse = g_UserProfile.Warehouse Then
        ' If warehouse information was retrieved successfully, copy setting to warehouse object
        g_WarehouseInfo.Warehouse = g_UserProfile.Warehouse
        ' Stored stations are restored only when the last warehouse equals the profile warehouse.
        ' Blank stored values leave the profile's stations unchanged.
        If ReceiptStation <> "" Then
          g_UserProfile.ReceiptStation = ReceiptStation
        End If
        If DespatchStation <> "" Then
          g_UserProfile.DespatchStation = DespatchStation
        End If
      End If
      ' Display the user defaults form
      frmUserDefaults.CalledFromInit = True
      ' CalledFromInit is True only while this modal dialog is open.
      frmUserDefaults.ShowDialog()
      frmUserDefaults.CalledFromInit = False
    End If

    ' Assign menus to buttons
    Call AssignMenus(g_DeviceInfo.MenuType)

    ' In debug mode, open the debug form first
    aForm = New Form
    ' When DEBUG_FORM is set, that form opens before the main menu. g_ExitingApplication starts
    ' True and is cleared only by a No answer, which then leads to the main menu.
    If clsDebugInfo.DebugEnabled Then
      ' Retrieve DEBUG_FORM system configuration entry
      ConfigValue = CE_SYSTEM_CONFIG_ReadOne("DEBUG_FORM")(1)
      If ConfigValue <> "" Then
        aForm = OpenForm(ConfigValue, True)
        aForm.MinimizeBox = False
        g_ExitingApplication = True
        aForm.ShowDialog()
        Dim Message As String = "Exit WMS now? " & vbLf & vbLf & """Yes"" to exit" & vbLf & """No"" for Main Menu" & vbLf & vbLf
        If YesNoMsgBox(Message, "Debug Mode", 2) = MsgBoxResult.No Then
          g_ExitingApplication = False
        End If
      End If
    End If

    ' Display main menu
    If g_ExitingApplication = False Then
      aForm = OpenForm("frmMainMenu", True)
      aForm.ShowDialog()
    End If

    ' This is reached after the main menu closes, or after the debug form when the user chose to
    ' exit.
    EndWMSApplication()

  End Sub

  ' Exit App
  Public Sub EndWMSApplication()

    ' Closes the popup and every form in g_OpenedForms, then kills the process, so no code after a
    ' call to this routine runs.
    Dim aForm As Form = Nothing

    ' This flag is set before any form is closed below.
    g_ExitingApplication = True

    ' Make sure all popup forms are closed
    g_frmPopup.ForceCloseForm = True
    ' ForceCloseForm is set before Close so the popup is closed as a forced close.
    g_frmPopup.Close()

    ' Close all other forms, except the main menu
    Try
      ' Two passes: the first closes every form except frmMainMenu, and the second closes whatever
      ' remains, so the main menu closes last. An exception ends only the pass it occurs in, and
      ' the next step still runs.
      For Each aForm In g_OpenedForms
        If aForm.Name <> "frmMainMenu" Then
          aForm.Close()

        End If
      Next
    Catch ex As Exception
      If clsDebugInfo.DebugEnabled Then
        Sound_Error()
        ' aForm is the form that was being closed when the exception occurred.
        ErrorMsgBox("EndWMSApplication - (" & aForm.Name & ")", "Error!")
      End If
    End Try

    ' Do the main menu
    Try
      For Each aForm In g_OpenedForms
        aForm.Close()
      Next
    Catch ex As Exception
      If clsDebugInfo.DebugEnabled Then
        Sound_Error()
        ErrorMsgBox("EndWMSApplication - (" & aForm.Name & ")", "Error!")
      End If
    End Try

    ' Terminate the program
    Process.GetCurrentProcess.Kill()

  End Sub

End Module
