''' <summary>
''' The program-wide state. The objects every screen reads (user, device, site, warehouse) exist
''' from the start; the two databases are created by Main. The shared popup and option forms are
''' made on first use and made again if one has been disposed.
''' </summary>
Module modGlobalVariables

  ' Application
  Public g_AppPath As String = ""
  Public g_Platform As String = ""
  Public g_ExitingApplication As Boolean = False
  Public g_ErrorMessage As String = ""
  Public g_OpenedForms As New ArrayList
  Public g_FocusControl As Control = Nothing

  ' Databases: the local SQLCE settings database and the site's SQL Server database
  Public g_CEDB As SQLCEDatabase
  Public g_SQLDB As SQL2KDatabase

  ' Site, device, user and warehouse
  Public g_SiteInfo As New clsSiteInfo
  Public g_DeviceInfo As New clsDeviceInfo
  Public g_UserProfile As New clsUserProfile
  Public g_WarehouseInfo As New clsWarehouse
  Public g_UserMiscSettings As clsMiscSettings
  Public g_Client As String = ""
  Public g_FieldLabelExist As Boolean = False

  ' Device settings from ce_system_config
  Public g_ClearTextboxAfterErrorTrx As Boolean = True
  Public g_ZebraNetbridgePrinting As Boolean = False
  Public g_ZebraPrinterIP As String = ""
  Public g_ZebraPrinterPort As Integer = 0
  Public g_ZebraTemplateRecaller As New Global.NetworkPrintingHelper.ZebraTemplateRecaller

  ' Barcode parser of the Solvimex receiving screens
  Public g_BarcodeParam As New clsBarcodeParam

  ' Shared popup forms
  Private m_frmPopup As frmPopup = Nothing
  Private m_frmOption As frmOption = Nothing

  Public ReadOnly Property g_frmPopup() As frmPopup
    Get
      If m_frmPopup Is Nothing OrElse m_frmPopup.IsDisposed Then
        m_frmPopup = New frmPopup
      End If
      Return m_frmPopup
    End Get
  End Property

  Public ReadOnly Property g_frmOption() As frmOption
    Get
      If m_frmOption Is Nothing OrElse m_frmOption.IsDisposed Then
        m_frmOption = New frmOption
      End If
      Return m_frmOption
    End Get
  End Property

End Module
