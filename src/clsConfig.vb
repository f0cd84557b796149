' Loads the application's settings from one registry subkey into global g_ variables, first from
' the machine hive and then per user. ReadLocalRegistry opens the subkey read-only under
' HKEY_LOCAL_MACHINE. It fills the session, colour and print-device globals through private
' helpers, then reads the remaining settings inline. When the subkey is absent, it assigns those
' inline settings their Defaults values directly. ReadUserRegistry reads the same subkey under
' HKEY_CURRENT_USER and replaces only the colours and the five User* flags, so running it second
' lets per-user values win for just those settings. Both set g_ValidateLocation to whether their
' key was found, so the last one called decides it, and both report errors in a message box
' instead of raising them.
Option Strict On
Option Explicit On

Public Class clsConfig

    Private mLocalMachine As Microsoft.Win32.RegistryKey
    Private mLocalKey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Subkey path relative to the hive root, shared by every read and by the write below; the same
    ''' path is opened under both hives, so per-user values use the same value names as the machine
    ''' ones.
    ''' </summary>
    Private mRegistryPath As String = "Software\Microsoft\Wms3Config"

    ''' <summary>
    ''' Reads settings from HKEY_LOCAL_MACHINE registry location.
    ''' </summary>
    Sub ReadLocalRegistry()
        Dim localKey As Microsoft.Win32.RegistryKey

        Try
            ' OpenSubKey with only a path opens the key read-only and returns Nothing instead of
            ' throwing when the subkey does not exist, which is what chooses between the two
            ' branches below.
            localKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(mRegistryPath)
            If localKey IsNot Nothing Then
                ' Records that the key was found; ReadUserRegistry sets the same global, so
                ' whichever of the two runs last decides its final value.
                g_ValidateLocation = True
                ' The three helpers write separate sets of globals from the inline reads that
                ' follow, so their position here does not change any value read inline.
                ReadSessionOptions(localKey)
                ReadColorSettings(localKey)
                ReadPrintDeviceSettings(localKey)

                g_DatabaseName = GetRegKeyValueString(localKey, "DatabaseName", Defaults.DatabaseName)
                ' The stored integer is cast straight to ScreenOrientationEnum with no range
                ' check, so a number outside the enum's members is kept as an undefined enum value
                ' rather than rejected.
                g_ScreenOrientation = CType(GetRegKeyValueInt(localKey, "ScreenOrientation", Defaults.ScreenOrientation), ScreenOrientationEnum)
                ' Runs only after g_ScreenOrientation has been assigned from this read, so it
                ' works from the value just loaded; moving it above the assignment would make it
                ' use the previous value.
                SetScreenOrientationFromSettings()

                g_UserPrintStockPalletID = GetRegKeyValueBoolean(localKey, "UserPrintStockPalletID", Defaults.UserPrintStockPalletID)
                g_UserPrintStockEnquiry = GetRegKeyValueBoolean(localKey, "UserPrintStockEnquiry", Defaults.UserPrintStockEnquiry)
                g_UserPickingSummary = GetRegKeyValueBoolean(localKey, "UserPickingSummary", Defaults.UserPickingSummary)
                g_UserDisplayInfoPalletTracking = GetRegKeyValueBoolean(localKey, "UserDisplayInfoPalletTracking", Defaults.UserDisplayInfoPalletTracking)
                g_UserUse2DCode = GetRegKeyValueBoolean(localKey, "UserUse2DCode", Defaults.UserUse2DCode)
                g_DBTESTLogon = GetRegKeyValueBoolean(localKey, "DBTESTLogon", Defaults.DBTESTLogon)
                g_DebugMode = GetRegKeyValueBoolean(localKey, "DebugMode", Defaults.DebugMode)
                g_DBTEST2013TESTLogon = GetRegKeyValueBoolean(localKey, "DBTEST2013TESTLogon", Defaults.DBTEST2013TESTLogon)

                g_ListPerformance = GetRegKeyValueInt(localKey, "ListPerformance", Defaults.ListPerformance)
                g_MaxListItems = GetRegKeyValueInt(localKey, "MaxListItems", Defaults.MaxListItems)
                g_CEScanner = GetRegKeyValueBoolean(localKey, "CEScanner", Defaults.CEScanner)
                ' Like the orientation, these two integers are cast to their enums without
                ' validation.
                g_DefaultSMUOMMode = CType(GetRegKeyValueInt(localKey, "DefaultSMUOMMode", Defaults.DefaultSMUOMMode), SmartUOMModeEnum)
                g_DefaultSOPostingMode = CType(GetRegKeyValueInt(localKey, "DefaultSOPostingMode", Defaults.DefaultSOPostingMode), SOPostingModeEnum)
                g_AllowSerialItems = GetRegKeyValueBoolean(localKey, "AllowSerialItems", Defaults.AllowSerialItems)
                g_DefaultTaskPriority = GetRegKeyValueInt(localKey, "DefaultTaskPriority", Defaults.DefaultTaskPriority)
                g_DefaultRelabellingPrinter = GetRegKeyValueString(localKey, "DefaultRelabellingPrinter", Defaults.DefaultRelabellingPrinter)
                g_DefaultReceivingPrinter = GetRegKeyValueString(localKey, "DefaultReceivingPrinter", Defaults.DefaultReceivingPrinter)
                g_DefaultReactivatePalletPrinter = GetRegKeyValueString(localKey, "DefaultReactivatePalletPrinter", Defaults.DefaultReactivatePalletPrinter)
                g_DefaultPutawayPrinter = GetRegKeyValueString(localKey, "DefaultPutawayPrinter", Defaults.DefaultPutawayPrinter)
                g_DefaultMovementPrinter = GetRegKeyValueString(localKey, "DefaultMovementPrinter", Defaults.DefaultMovementPrinter)
                g_DefaultMovementSummaryPrinter = GetRegKeyValueString(localKey, "DefaultMovementSummaryPrinter", Defaults.DefaultMovementSummaryPrinter)
                g_PutawayConsolidation = GetRegKeyValueBoolean(localKey, "PutawayConsolidation", Defaults.PutawayConsolidation)
                g_DisplayExpiryDate = GetRegKeyValueBoolean(localKey, "DisplayExpiryDate", Defaults.DisplayExpiryDate)
                g_DisplayExpiredStock = GetRegKeyValueBoolean(localKey, "DisplayExpiredStock", Defaults.DisplayExpiredStock)
                g_DisplayExpiringStock = GetRegKeyValueBoolean(localKey, "DisplayExpiringStock", Defaults.DisplayExpiringStock)
                g_DefaultPickingPalletLabelPrinter = GetRegKeyValueString(localKey, "DefaultPickingPalletLabelPrinter", Defaults.DefaultPickingPalletLabelPrinter)
                g_DefaultPickingSOLabelPrinter = GetRegKeyValueString(localKey, "DefaultPickingSOLabelPrinter", Defaults.DefaultPickingSOLabelPrinter)
                g_DefaultPickingSummaryLabelPrinter = GetRegKeyValueString(localKey, "DefaultPickingSummaryLabelPrinter", Defaults.DefaultPickingSummaryLabelPrinter)
                g_DefaultDespatchChecklistPrinter = GetRegKeyValueString(localKey, "DefaultDespatchChecklistPrinter", Defaults.DefaultDespatchChecklistPrinter)
                g_DefaultDespatchInvoicePrinter = GetRegKeyValueString(localKey, "DefaultDespatchInvoicePrinter", Defaults.DefaultDespatchInvoicePrinter)
                g_DefaultDespatchCNotePrinter = GetRegKeyValueString(localKey, "DefaultDespatchCNotePrinter", Defaults.DefaultDespatchCNotePrinter)
                g_DefaultDespatchLabelPrinter = GetRegKeyValueString(localKey, "DefaultDespatchLabelPrinter", Defaults.DefaultDespatchLabelPrinter)
                g_DefaultStockEnquiryPrinter = GetRegKeyValueString(localKey, "DefaultStockEnquiryPrinter", Defaults.DefaultStockEnquiryPrinter)
                g_ValidateItemByCarton = GetRegKeyValueBoolean(localKey, "ValidateItemByCarton", Defaults.ValidateItemByCarton)
                g_DisplayItemNotesDespatch = GetRegKeyValueBoolean(localKey, "DisplayItemNotesDespatch", Defaults.DisplayItemNotesDespatch)
                g_DisplayItemNotesPicking = GetRegKeyValueBoolean(localKey, "DisplayItemNotesPicking", Defaults.DisplayItemNotesPicking)
                g_DisplayItemNotesCheckin = GetRegKeyValueBoolean(localKey, "DisplayItemNotesCheckin", Defaults.DisplayItemNotesCheckin)
                g_RelaxedItemValidation = GetRegKeyValueBoolean(localKey, "RelaxedItemValidation", Defaults.RelaxedItemValidation)

            Else
                ' Missing subkey: each setting read inline above takes its Defaults value
                ' directly, but the session, colour and print-device globals are not assigned in
                ' this branch and keep whatever values they held before this call.
                g_ValidateLocation = False

                g_DatabaseName = Defaults.DatabaseName
                ' Applies the same cast as the registry branch, so both paths hand
                ' SetScreenOrientationFromSettings a ScreenOrientationEnum value.
                g_ScreenOrientation = CType(Defaults.ScreenOrientation, ScreenOrientationEnum)
                SetScreenOrientationFromSettings()

                g_UserPrintStockPalletID = Defaults.UserPrintStockPalletID
                g_UserPrintStockEnquiry = Defaults.UserPrintStockEnquiry
                g_UserPickingSummary = Defaults.UserPickingSummary
                g_UserDisplayInfoPalletTracking = Defaults.UserDisplayInfoPalletTracking
                g_UserUse2DCode = Defaults.UserUse2DCode
                g_DBTESTLogon = Defaults.DBTESTLogon
                g_DebugMode = Defaults.DebugMode
                g_DBTEST2013TESTLogon = Defaults.DBTEST2013TESTLogon

                g_ListPerformance = Defaults.ListPerformance
                g_MaxListItems = Defaults.MaxListItems
                g_CEScanner = Defaults.CEScanner
                g_DefaultSMUOMMode = Defaults.DefaultSMUOMMode
                g_DefaultSOPostingMode = Defaults.DefaultSOPostingMode
                g_AllowSerialItems = Defaults.AllowSerialItems
                g_DefaultTaskPriority = Defaults.DefaultTaskPriority
                g_DefaultRelabellingPrinter = Defaults.DefaultRelabellingPrinter
                g_DefaultReceivingPrinter = Defaults.DefaultReceivingPrinter
                g_DefaultReactivatePalletPrinter = Defaults.DefaultReactivatePalletPrinter
                g_DefaultPutawayPrinter = Defaults.DefaultPutawayPrinter
                g_DefaultMovementPrinter = Defaults.DefaultMovementPrinter
                g_DefaultMovementSummaryPrinter = Defaults.DefaultMovementSummaryPrinter
                g_PutawayConsolidation = Defaults.PutawayConsolidation
                g_DisplayExpiryDate = Defaults.DisplayExpiryDate
                g_DisplayExpiredStock = Defaults.DisplayExpiredStock
                g_DisplayExpiringStock = Defaults.DisplayExpiringStock
                g_DefaultPickingPalletLabelPrinter = Defaults.DefaultPickingPalletLabelPrinter
                g_DefaultPickingSOLabelPrinter = Defaults.DefaultPickingSOLabelPrinter
                g_DefaultPickingSummaryLabelPrinter = Defaults.DefaultPickingSummaryLabelPrinter
                g_DefaultDespatchChecklistPrinter = Defaults.DefaultDespatchChecklistPrinter
                g_DefaultDespatchInvoicePrinter = Defaults.DefaultDespatchInvoicePrinter
                g_DefaultDespatchCNotePrinter = Defaults.DefaultDespatchCNotePrinter
                g_DefaultDespatchLabelPrinter = Defaults.DefaultDespatchLabelPrinter
                g_DefaultStockEnquiryPrinter = Defaults.DefaultStockEnquiryPrinter
                g_ValidateItemByCarton = Defaults.ValidateItemByCarton
                g_DisplayItemNotesDespatch = Defaults.DisplayItemNotesDespatch
                g_DisplayItemNotesPicking = Defaults.DisplayItemNotesPicking
                g_DisplayItemNotesCheckin = Defaults.DisplayItemNotesCheckin
                g_RelaxedItemValidation = Defaults.RelaxedItemValidation

            End If

            ' Closes the handle opened above once all values are read; localKey is Nothing here
            ' only when the subkey was missing.
            If localKey IsNot Nothing Then
                localKey.Close()
            End If
            localKey = Nothing

        Catch ex As Exception
            ' Any exception, such as lacking permission to open the key, is shown in a critical
            ' message box built by putting the message into ctEX2 in place of ctParam1, titled
            ' ctWMS; it is not rethrown, and globals assigned before the failure keep their new
            ' values.
            MsgBox(ctEX2.Replace(ctParam1, ex.Message), MsgBoxStyle.Critical, ctWMS)
        End Try

    End Sub


    ''' <summary>
    ''' Reads settings from HKEY_CURRENT_USER registry location.
    ''' </summary>
    Sub ReadUserRegistry()
        Dim currentUserKey As Microsoft.Win32.RegistryKey

        Try
            ' Same relative subkey, opened read-only, under the current user's hive.
            currentUserKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(mRegistryPath)

            If currentUserKey IsNot Nothing Then
                ' Overwrites the flag set by ReadLocalRegistry; when this runs second, a missing
                ' per-user key sets it False even if the machine key existed.
                g_ValidateLocation = True
                ' Only the colours and the five User* flags are read per user, so calling this
                ' after ReadLocalRegistry replaces the machine values for just these settings
                ' while all other globals keep theirs.
                ReadColorSettings(currentUserKey)
                g_UserPrintStockPalletID = GetRegKeyValueBoolean(currentUserKey, "UserPrintStockPalletID", Defaults.UserPrintStockPalletID)
                g_UserPrintStockEnquiry = GetRegKeyValueBoolean(currentUserKey, "UserPrintStockEnquiry", Defaults.UserPrintStockEnquiry)
                g_UserPickingSummary = GetRegKeyValueBoolean(currentUserKey, "UserPickingSummary", Defaults.UserPickingSummary)
                g_UserDisplayInfoPalletTracking = GetRegKeyValueBoolean(currentUserKey, "UserDisplayInfoPalletTracking", Defaults.UserDisplayInfoPalletTracking)
                g_UserUse2DCode = GetRegKeyValueBoolean(currentUserKey, "UserUse2DCode", Defaults.UserUse2DCode)

            Else
                ' With no per-user key, the colours and User* flags are left unchanged.
                g_ValidateLocation = False
            End If

            If currentUserKey IsNot Nothing Then
                currentUserKey.Close()
            End If
            currentUserKey = Nothing

        Catch ex As Exception
            ' Errors are reported the same way as in ReadLocalRegistry and are not rethrown.
            MsgBox(ctEX2.Replace(ctParam1, ex.Message), MsgBoxStyle.Critical, ctWMS)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the five User* flags back to the per-user key under the same value names
    ''' ReadUserRegistry reads, so a later read picks up what was saved.
    ''' </summary>
    Private Sub CreateUserRegistry()
        Dim currentUserKey As Microsoft.Win32.RegistryKey

        Try

            ' The True argument opens the key writable; OpenSubKey never creates the key, so if it
            ' does not exist the result is Nothing and nothing is saved.
            currentUserKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(mRegistryPath, True)

            If currentUserKey IsNot Nothing Then
                ' Convert.ToInt32 turns each Boolean into 1 or 0, and passing an Int32 to SetValue
                ' stores it as a DWORD value.
                currentUserKey.SetValue("UserPrintStockPalletID", System.Convert.ToInt32(g_UserPrintStockPalletID))
                currentUserKey.SetValue("UserPrintStockEnquiry", System.Convert.ToInt32(g_UserPrintStockEnquiry))
                currentUserKey.SetValue("UserPickingSummary", System.Convert.ToInt32(g_UserPickingSummary))
                currentUserKey.SetValue("UserDisplayInfoPalletTracking", System.Convert.ToInt32(g_UserDisplayInfoPalletTracking))
                currentUserKey.SetValue("UserUse2DCode", System.Convert.ToInt32(g_UserUse2DCode))
                ' Close sits inside the If because a handle exists only when the key was opened.
                currentUserKey.Close()
            End If

            currentUserKey = Nothing


        Catch ex As Exception
            ' A failed write, such as a denied writable open, shows the same critical message box
            ' instead of raising.
            MsgBox(ctEX2.Replace(ctParam1, ex.Message), MsgBoxStyle.Critical, ctWMS)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the print device address, port, default printer and default format. Being private, it
    ''' is reached only from the machine-hive path, so a per-user key cannot change these settings.
    ''' The registry value names (PrintServer, PrintServerPort, PrintServerDefaultPrinter,
    ''' PrintDeviceDefaultFormat) differ from the global names, and existing keys must use these
    ''' value names.
    ''' </summary>
    Private Sub ReadPrintDeviceSettings(ByVal key As Microsoft.Win32.RegistryKey)

        g_PrintDevAddress = GetRegKeyValueString(key, "PrintServer", Defaults.PrintServer)
        g_PrintDevPort = GetRegKeyValueInt(key, "PrintServerPort", Defaults.PrintServerPort)
        g_PrintServerDefaultPrinter = GetRegKeyValueString(key, "PrintServerDefaultPrinter", Defaults.PrintServerDefaultPrinter)
        g_PrintDevDefaultFormat = GetRegKeyValueString(key, "PrintDeviceDefaultFormat", Defaults.PrintDevDefaultFormat)

    End Sub

    ''' <summary>
    ''' Populates the RF3 scheme colour variables from registry values, if they exist. If not, then default values are used.
    ''' </summary>
    ''' <param name="key">The registry key.</param>
    Private Sub ReadColorSettings(ByVal key As Microsoft.Win32.RegistryKey)

        ' Colours are kept as strings, each read with its Defaults member as the fallback
        ' argument; both hive readers call this helper, so a per-user key can override any colour.
        g_Color_Transparent = GetRegKeyValueString(key, "Color_Transparent", Defaults.Color_Transparent)
        g_Color_FormBackGround = GetRegKeyValueString(key, "Color_FormBackGround", Defaults.Color_FormBackGround)
        g_Color_TitleBarButtonsForeground = GetRegKeyValueString(key, "Color_TitleBarButtonsForeground", Defaults.Color_TitleBarButtonsForeground)
        g_Color_TitleBarButtonsBackground = GetRegKeyValueString(key, "Color_TitleBarButtonsBackground", Defaults.Color_TitleBarButtonsBackground)
        g_Color_TextBoxBorder = GetRegKeyValueString(key, "Color_TextBoxBorder", Defaults.Color_TextBoxBorder)
        g_Color_TextBoxBorderFocused = GetRegKeyValueString(key, "Color_TextBoxBorderFocused", Defaults.Color_TextBoxBorderFocused)
        g_Color_DataPanelBorder = GetRegKeyValueString(key, "Color_DataPanelBorder", Defaults.Color_DataPanelBorder)
        g_Color_ListView = GetRegKeyValueString(key, "Color_ListView", Defaults.Color_ListView)
        g_Color_MessageWindow = GetRegKeyValueString(key, "Color_MessageWindow", Defaults.Color_MessageWindow)
        g_Color_WorkflowEventItems = GetRegKeyValueString(key, "Color_WorkflowEventItems", Defaults.Color_WorkflowEventItems)
        g_Color_ProgressBarBorder = GetRegKeyValueString(key, "Color_ProgressBarBorder", Defaults.Color_ProgressBarBorder)
        g_Color_ProgressBarBackground = GetRegKeyValueString(key, "Color_ProgressBarBackground", Defaults.Color_ProgressBarBackground)
        g_Color_PopupMenuPanelBackground = GetRegKeyValueString(key, "Color_PopupMenuPanelBackground", Defaults.Color_PopupMenuPanelBackground)
        g_Color_PopupMenuPanelBorder = GetRegKeyValueString(key, "Color_PopupMenuPanelBorder", Defaults.Color_PopupMenuPanelBorder)
        g_Color_Separator = GetRegKeyValueString(key, "Color_Separator", Defaults.Color_Separator)

    End Sub

    ''' <summary>
    ''' Populates the RF3 session option variables from registry values, if they exist. If not, then default values are used.
    ''' </summary>
    ''' <param name="key">The registry key.</param>
    Private Sub ReadSessionOptions(ByVal key As Microsoft.Win32.RegistryKey)

        ' These toolbar flags are read only from the machine hive through ReadLocalRegistry, so
        ' they are not per-user settings.
        g_ShowExtendedToolBarInPickWithBatch = GetRegKeyValueBoolean(key, "ShowExtendedToolBarInPickWithBatch", Defaults.ShowExtendedToolBarInPickWithBatch)
        g_ShowExtendedToolBarInPickWithoutBatch = GetRegKeyValueBoolean(key, "ShowExtendedToolBarInPickWithoutBatch", Defaults.ShowExtendedToolBarInPickWithoutBatch)
        g_ShowExtendedToolBarInCheckin = GetRegKeyValueBoolean(key, "ShowExtendedToolBarInCheckin", Defaults.ShowExtendedToolBarInCheckin)
        g_ShowExtendedToolBarInPutaway = GetRegKeyValueBoolean(key, "ShowExtendedToolBarInPutaway", Defaults.ShowExtendedToolBarInPutaway)
        g_ShowExtendedToolBarInReplenishment = GetRegKeyValueBoolean(key, "ShowExtendedToolBarInReplenishment", Defaults.ShowExtendedToolBarInReplenishment)


    End Sub

End Class
