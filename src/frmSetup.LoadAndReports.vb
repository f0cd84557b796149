Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports Microsoft.WindowsCE.Forms
Imports NetworkPrintingHelper
Imports WMS_RF3_ControlLibrary.CSTextBox
Imports WMS_RF3_ClassLibrary.Reports.Printing.Interfaces
Imports WMS_RF3_ClassLibrary.Reports.Printing

Partial Public Class frmSetup
    Inherits Form

#Region "Form Event Methods"
    ''' <summary>
    ''' Reads every setting from the SQL CE config store into the controls and a few globals. It
    ''' also writes defaults back for the date format and for the report modes and standard report
    ''' names when these are empty.
    ''' </summary>
    Private Sub frmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(MainMenu1, PanelA, PanelB)
        lblAppInfo.Text = "Version " & clsAssyInfo.Version(True)
        LoadMenuFromTabPages()

        ' Initialise the controls on this form

        ' Ensure the ce_db_connection table exists
        m_DBConnectionExist = CE_TABLE_EXISTS("ce_db_connection")
        ' If the table cannot be created, m_DBConnectionExist stays False and loading carries on.
        If m_DBConnectionExist = False Then
            m_DBConnectionExist = CE_DB_CONNECTION_CreateTable()
        End If

        ' Now initialise the SQL Server settings with those stored in SQLCE
        txtSQLServer.Text = CE_SYSTEM_CONFIG_ReadOne("DB_SERVER")(1)
        txtSQLDatabase.Text = CE_SYSTEM_CONFIG_ReadOne("DB_DATABASE")(1)
        txtSQLUserID.Text = CE_SYSTEM_CONFIG_ReadOne("DB_USER_ID")(1)
        txtSQLTCPPort.Text = CE_SYSTEM_CONFIG_ReadOne("DB_TCP_PORT")(1)
        txtSQLConnectTimeout.Text = CE_SYSTEM_CONFIG_ReadOne("DB_CONNECT_TIMEOUT")(1)

        ' Only display a decrypted password if the user is super user and connected to cysazo server database
        Dim sEncrypted As String
        sEncrypted = CE_SYSTEM_CONFIG_ReadOne("DB_PWD_ENCRYPTED")(1)
        If g_UserProfile.UserID = "CYSAZO1" Then
            txtSQLPassword.Text = SimpleDecrypt(sEncrypted)
        Else
            txtSQLPassword.Text = ""
        End If

        ' Now initialise DeviceId and DeviceName
        txtDeviceID.Text = g_DeviceInfo.DeviceID
        txtDeviceName.Text = g_DeviceInfo.DeviceName
        EnableDisableActivateDeviceButton()

        ' Initialise the Menu Type with that stored in SQLCE
        sMenuType = CE_SYSTEM_CONFIG_ReadOne("MENU_TYPE")(1)
        If cboMenuType.Items.Contains(sMenuType) Then
            cboMenuType.SelectedIndex = cboMenuType.Items.IndexOf(sMenuType)
        Else
            ' A stored menu type that is not in the list is still shown as free text rather than
            ' dropped.
            cboMenuType.Text = sMenuType
        End If

        ' Initialise the underlying device date format
        Original_DateFormat = Registry.GetValue("HKEY_LOCAL_MACHINE\nls\overrides", "SSDte", "")
        ' This was not working and it seems that the change has no effect until the virtual device is restarted
        If Original_DateFormat = "" Then
            ' This default is written to the registry as well, so every later load reads it back
            ' as if it had been set.
            Original_DateFormat = "yyyy-MM-dd"
            Registry.SetValue("HKEY_LOCAL_MACHINE\nls\overrides", "SSDte", Original_DateFormat)
        End If
        cboDateFormat.Text = Original_DateFormat

        ' Initialise the ScreenFormFactor setting with that stored in SQLCE
        g_DeviceInfo.ScreenFormFactor = CE_SYSTEM_CONFIG_ReadOne("SCREEN_FORM_FACTOR")(1)
        If cboScreenFormFactor.Items.Contains(g_DeviceInfo.ScreenFormFactor) Then
            cboScreenFormFactor.SelectedIndex = cboScreenFormFactor.Items.IndexOf(g_DeviceInfo.ScreenFormFactor)
        Else
            ' An unknown stored value leaves nothing selected, while g_DeviceInfo.ScreenFormFactor
            ' keeps the stored text.
            cboScreenFormFactor.SelectedIndex = -1
        End If

        ' Initialise the Clear Textbox After Error setting with that stored in SQLCE
        Dim sValue As String = ""
        sValue = CE_SYSTEM_CONFIG_ReadOne("CLEAR_TEXTBOX_AFTER_ERROR_TRX")(1)
        ' A global flag that is already True ticks the box even if the stored value is not "TRUE".
        ' The text compare is exact, so "true" counts as off.
        If sValue = "TRUE" Or g_ClearTextboxAfterErrorTrx = True Then
            chkClearAfterError.Checked = True
        Else
            chkClearAfterError.Checked = False
        End If

        ' Initialise the Barcodes Contains ESC Code setting with that stored in SQLCE
        sValue = CE_SYSTEM_CONFIG_ReadOne("BARCODES_CONTAIN_ESC_CODES")(1)
        If sValue = "TRUE" Or g_DeviceInfo.EscCodeEnabled = True Then
            chkEscCode.Checked = True
        Else
            chkEscCode.Checked = False
        End If

        ' Initialise the NetBridge Printing setting with that stored in SQLCE
        sValue = CE_SYSTEM_CONFIG_ReadOne("ZEBRA_NETBRIDGE_PRINTING")(1)
        ' This also sets the global flag at load time. The printer IP, port and Apply controls are
        ' usable only while NetBridge printing is on.
        If sValue = "TRUE" Then
            g_ZebraNetbridgePrinting = True
            chkZebraNetBridgePrinting.Checked = True
            txtZebraPrinterIP.Enabled = True
            txtZebraPrinterPort.Enabled = True
            btnZebraApply.Enabled = True
        Else
            g_ZebraNetbridgePrinting = False
            chkZebraNetBridgePrinting.Checked = False
            txtZebraPrinterIP.Enabled = False
            txtZebraPrinterPort.Enabled = False
            btnZebraApply.Enabled = False
        End If
        g_ZebraPrinterIP = CE_SYSTEM_CONFIG_ReadOne("ZEBRA_PRINTER_IP")(1)
        txtZebraPrinterIP.Text = g_ZebraPrinterIP
        ' The port goes through CInt2 before it is shown, so the box shows the converted number
        ' rather than the raw stored text.
        g_ZebraPrinterPort = CInt2(CE_SYSTEM_CONFIG_ReadOne("ZEBRA_PRINTER_PORT")(1))
        txtZebraPrinterPort.Text = g_ZebraPrinterPort

        ' Initialise the GS1_ENABLED setting with that stored in SQLCE
        sValue = CE_SYSTEM_CONFIG_ReadOne("GS1_128_ENABLED")(1)
        If sValue = "TRUE" Then
            chkGS1Enabled.Checked = True
        Else
            chkGS1Enabled.Checked = False
        End If
        ' The GS1 parser settings take effect as soon as the form loads, not only when they are
        ' saved.
        clsGS1_128.ProcessingEnabled = chkGS1Enabled.Checked

        ' Initialise the GS1_PREFIX setting with that stored in SQLCE
        sValue = CE_SYSTEM_CONFIG_ReadOne("GS1_128_PREFIX")(1)
        ' Unlike the report defaults below, the GS1 prefix and FNC1 defaults are not written back
        ' to the store.
        If sValue = "" Then sValue = "]C1"
        clsGS1_128.GS1Prefix = sValue
        txtGS1Prefix.Text = sValue

        ' Initialise the GS1_128_FNC1_CODE setting with that stored in SQLCE
        sValue = CE_SYSTEM_CONFIG_ReadOne("GS1_128_FNC1_CODE")(1)
        If sValue = "" Then sValue = "="
        clsGS1_128.FNC1Code = sValue
        txtGS1FNC1Char.Text = sValue

        ' Initialise the GS1_128_FLAG37 setting with that stored in SQLCE
        sValue = CE_SYSTEM_CONFIG_ReadOne("GS1_128_FLAG37")(1)
        If sValue = "TRUE" Then
            chkGS1Flag37.Checked = True
        Else
            chkGS1Flag37.Checked = False
        End If
        clsGS1_128.Flag37 = chkGS1Flag37.Checked

        ' Initialise the DEBUG setting with that stored in SQLCE
        sValue = CE_SYSTEM_CONFIG_ReadOne("DEBUG")(1)
        If sValue = "TRUE" Or clsDebugInfo.DebugEnabled Then
            chkDebug.Checked = True
            panelDebug.Enabled = True
        Else
            chkDebug.Checked = False
            panelDebug.Enabled = False
        End If

        ' Initialise Debug UserID
        txtDebugUserID.Text = CE_SYSTEM_CONFIG_ReadOne("DEBUG_USER_ID")(1)
        ' Tag_Validating holds the last saved value, and btnDebugApply writes a field only when
        ' its text differs from it.
        txtDebugUserID.Tag_Validating = txtDebugUserID.Text

        ' Initialise Debug UserPassword
        txtDebugUserPassword.Text = ""
        ' The stored password is never loaded, so this box always opens empty.
        txtDebugUserPassword.Tag_Validating = txtDebugUserPassword.Text

        ' Initialise Debug Form
        txtDebugForm.Text = CE_SYSTEM_CONFIG_ReadOne("DEBUG_FORM")(1)
        txtDebugForm.Tag_Validating = txtDebugForm.Text

        ' Initialise Debug Platform
        cboDebugPlatform.Text = CE_SYSTEM_CONFIG_ReadOne("DEBUG_PLATFORM")(1)

        ' Ensure the Init SQL CE database Enable checkbox is unticked
        chkEnableBtnInit.Checked = False
        ' The Init button stays disabled until chkEnableBtnInit is ticked.
        btnInit.Enabled = False

        ' Define local variables
        Dim sAlternateMode As String = ""
        Dim sAlternateReportName As String = ""
        Dim sStandardReportName As String = ""
        Dim oListItem As ListViewItem

        ' Define/add the lvwRpt listview columns
        With lvwRpt
            With .Columns
                .Add("Process", 150, HorizontalAlignment.Left)
                .Add("Rpt", 40, HorizontalAlignment.Left)
                .Add("Alternate Rpt", 300, HorizontalAlignment.Left)
                ' This column has zero width and is hidden, but it still holds the standard name
                ' that Select_lvwRpt copies into rbRptStandard.Tag. SubItems index 1 is the mode,
                ' 2 the alternate name and 3 the standard name.
                .Add("Standard Rpt", 0, HorizontalAlignment.Left)
            End With
            .FullRowSelect = True       ' highlights entire line when an item is selected
            .View = View.Details        ' allows columns to be added
        End With

        ' Initialise lvwRpt to show available options against system processes

        'Reports configuration   Process, Rpt, Alternate Rpt, Standard Rpt
        '                        lblLabeled1 = "RECEIPT CARTON LABEL"
        ' Get the RECEIPT CARTON LABEL reporting settings from SQLCE [ce_system_config] table
        sAlternateMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        ' An empty mode becomes "STD" and is saved, so each process has a stored mode after the
        ' first load.
        If sAlternateMode = "" Then
            sAlternateMode = "STD"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_RECEIPT_CARTON_LABEL_MODE", sAlternateMode)
        End If
        ' The alternate name has no default. It stays empty until it is saved in ALT mode.
        sAlternateReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        sStandardReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
        If sStandardReportName = "" Then
            sStandardReportName = "SYSRPT - RF CHECKIN CARTON LABEL"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_RECEIPT_CARTON_LABEL_STD", sStandardReportName)
        End If
        oListItem = New ListViewItem
        With oListItem
            ' The row text must match a Case in btnRptApply_Click exactly, or Apply saves nothing
            ' for that row.
            .Text = lblLabeled1.Text
            .SubItems.Add(sAlternateMode)
            .SubItems.Add(sAlternateReportName)
            .SubItems.Add(sStandardReportName)
        End With
        lvwRpt.Items.Add(oListItem)

        '                        lblLabeled2 = "RECEIPT PALLET LABEL"
        ' Get the RECEIPT PALLET LABEL reporting settings from SQLCE [ce_system_config] table
        sAlternateMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        If sAlternateMode = "" Then
            sAlternateMode = "STD"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_RECEIPT_PALLET_LABEL_MODE", sAlternateMode)
        End If
        sAlternateReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        sStandardReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
        If sStandardReportName = "" Then
            sStandardReportName = "SYSRPT - RF CHECKIN PALLET LABEL"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_RECEIPT_PALLET_LABEL_STD", sStandardReportName)
        End If
        oListItem = New ListViewItem
        With oListItem
            .Text = lblLabeled2.Text
            .SubItems.Add(sAlternateMode)
            .SubItems.Add(sAlternateReportName)
            .SubItems.Add(sStandardReportName)
        End With
        lvwRpt.Items.Add(oListItem)

        '                        lblLabeled4 = "PICKING DESPATCH PALLET LABEL"
        ' Get the PICK PALLET LABEL reporting settings from SQLCE [ce_system_config] table
        sAlternateMode = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_MODE")(1)
        If sAlternateMode = "" Then
            sAlternateMode = "STD"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_PICK_PALLET_LABEL_MODE", sAlternateMode)
        End If
        sAlternateReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_ALT")(1)
        sStandardReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_STD")(1)
        If sStandardReportName = "" Then
            sStandardReportName = "SYSRPT - RF PICKING DESPATCH PALLET LABEL"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_PICK_PALLET_LABEL_STD", sStandardReportName)
        End If
        oListItem = New ListViewItem
        With oListItem
            .Text = lblLabeled4.Text
            .SubItems.Add(sAlternateMode)
            .SubItems.Add(sAlternateReportName)
            .SubItems.Add(sStandardReportName)
        End With
        lvwRpt.Items.Add(oListItem)

        '                        lblLabeled3 = "SERIALISED PALLET LABEL"
        ' Get the SERIALISED PALLET LABEL reporting settings from SQLCE [ce_system_config] table
        sAlternateMode = CE_SYSTEM_CONFIG_ReadOne("RPT_SERIALISED_PALLET_LABEL_MODE")(1)
        If sAlternateMode = "" Then
            sAlternateMode = "STD"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_SERIALISED_PALLET_LABEL_MODE", sAlternateMode)
        End If
        sAlternateReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_SERIALISED_PALLET_LABEL_ALT")(1)
        sStandardReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_SERIALISED_PALLET_LABEL_STD")(1)
        If sStandardReportName = "" Then
            sStandardReportName = "SYSRPT - RF SERIALISED PALLET LABEL"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_SERIALISED_PALLET_LABEL_STD", sStandardReportName)
        End If
        oListItem = New ListViewItem
        With oListItem
            .Text = lblLabeled3.Text
            .SubItems.Add(sAlternateMode)
            .SubItems.Add(sAlternateReportName)
            .SubItems.Add(sStandardReportName)
        End With
        lvwRpt.Items.Add(oListItem)

        '                        lblLabeled5 = "LOCATION LABEL"
        ' Get the LOCATION label reporting settings from SQLCE [ce_system_config] table
        sAlternateMode = CE_SYSTEM_CONFIG_ReadOne("RPT_LOCATION_LABEL_MODE")(1)
        If sAlternateMode = "" Then
            sAlternateMode = "STD"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_LOCATION_LABEL_MODE", sAlternateMode)
        End If
        sAlternateReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_LOCATION_LABEL_ALT")(1)
        sStandardReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_LOCATION_LABEL_STD")(1)
        If sStandardReportName = "" Then
            sStandardReportName = "SYSRPT - RF LOCATION LABEL"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_LOCATION_LABEL_STD", sStandardReportName)
        End If
        oListItem = New ListViewItem
        With oListItem
            .Text = lblLabeled5.Text
            .SubItems.Add(sAlternateMode)
            .SubItems.Add(sAlternateReportName)
            .SubItems.Add(sStandardReportName)
        End With
        lvwRpt.Items.Add(oListItem)

        '                        lblLabeled6 = "ITEM LABEL"
        ' Get the ITEM LABEL reporting settings from SQLCE [ce_system_config] table
        sAlternateMode = CE_SYSTEM_CONFIG_ReadOne("RPT_ITEM_LABEL_MODE")(1)
        If sAlternateMode = "" Then
            sAlternateMode = "STD"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_ITEM_LABEL_MODE", sAlternateMode)
        End If
        sAlternateReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_ITEM_LABEL_ALT")(1)
        sStandardReportName = CE_SYSTEM_CONFIG_ReadOne("RPT_ITEM_LABEL_STD")(1)
        If sStandardReportName = "" Then
            sStandardReportName = "SYSRPT - RF ITEM LABEL"
            CE_SYSTEM_CONFIG_UpdateValue("RPT_ITEM_LABEL_STD", sStandardReportName)
        End If
        oListItem = New ListViewItem
        With oListItem
            .Text = lblLabeled6.Text
            .SubItems.Add(sAlternateMode)
            .SubItems.Add(sAlternateReportName)
            .SubItems.Add(sStandardReportName)
        End With
        lvwRpt.Items.Add(oListItem)

        ' Initialise lblRptProcess (Report Process) to RECEIPT CARTON LABEL. Coded events should ensure correct initialisation from here on.
        lvwRpt.Items(0).Selected = True ' RECEIPT CARTON LABEL
        ' Fills the radio buttons and name box from the first row and leaves Apply disabled.
        Select_lvwRpt()

        ' Move the focus to the desired tab
        If Me.InitialTabIndex > 0 Then
            ' Zero keeps the designer's tab, and an index past the last tab is ignored.
            If Me.InitialTabIndex <= TabControl1.TabPages.Count - 1 Then TabControl1.SelectedIndex = Me.InitialTabIndex
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Sets the Activate button from the device's activation status on the server.
    ''' </summary>
    Private Sub EnableDisableActivateDeviceButton()
        btnActivate.Text = "Activate Device"
        btnActivate.Enabled = True
        ' The status is cleared first, so a closed connection never shows an earlier "Already
        ' Activated". The button is then left enabled.
        g_DeviceInfo.ClearActivationStatus()
        If g_SQLDB.SQL2KConnection.State = ConnectionState.Open Then
            g_DeviceInfo.ReadActivationStatus()
            If g_DeviceInfo.IsActivated Then
                btnActivate.Text = "Already Activated"
                btnActivate.Enabled = False
            End If
        End If
    End Sub

    Private Sub lvwRpt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwRpt.SelectedIndexChanged
        Select_lvwRpt()
    End Sub

    Private Sub Select_lvwRpt()

        Dim iIndex As Integer
        Dim sOption As String

        ' With no selected row the controls keep their values, but the dirty flag and Apply button
        ' are still reset below.
        For Each iIndex In lvwRpt.SelectedIndices
            lblRptProcess.Text = lvwRpt.Items(iIndex).Text          ' [process] column
            sOption = lvwRpt.Items(iIndex).SubItems(1).Text         ' [rpt] column
            ' Any mode other than "STD" or "ALT", including an empty one, is shown as OFF.
            If sOption = "STD" Then                                 '   option [STD] (standard report)
                rbRptStandard.Checked = True
                ' Setting Checked above fires rbRptAlternate_CheckedChanged, which fills the box
                ' from the previous row's Tag. This assignment overwrites that with this row's
                ' name.
                txtRptName.Text = lvwRpt.Items(iIndex).SubItems(3).Text
                txtRptName.ReadOnly = True
                txtRptName.BackColor = WMS_Yellow
            ElseIf sOption = "ALT" Then                             '   option [ALT] (alternate report)
                rbRptAlternate.Checked = True
                txtRptName.Text = lvwRpt.Items(iIndex).SubItems(2).Text
                txtRptName.ReadOnly = False
                txtRptName.BackColor = Color.White
            Else                                                    '   if considered otherwise then option [OFF]
                rbRptOff.Checked = True
                txtRptName.Text = ""
                txtRptName.ReadOnly = True
                txtRptName.BackColor = WMS_Red
            End If

            ' Store the current report name in the Tag property of the radiobuttons
            rbRptStandard.Tag = lvwRpt.Items(iIndex).SubItems(3).Text
            ' The Tags are set after the radio change, so switching radio buttons later shows this
            ' row's names.
            rbRptAlternate.Tag = lvwRpt.Items(iIndex).SubItems(2).Text
        Next

        ' Set the Dirty and Enabled property to False to disable the Apply button possibly enabled by the radio buttons event handlers
        bRptDirty = False
        btnRptApply.Enabled = False

    End Sub

    ''' <summary>
    ''' Shared by all three radio buttons. It fires for both the button that clears and the one that
    ''' sets, and reads the name from the Tag of whichever is now checked.
    ''' </summary>
    Private Sub rbRptAlternate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbRptAlternate.CheckedChanged, rbRptStandard.CheckedChanged, rbRptOff.CheckedChanged
        If rbRptStandard.Checked Then
            txtRptName.Text = rbRptStandard.Tag
            txtRptName.ReadOnly = True
            txtRptName.BackColor = WMS_Yellow
        ElseIf rbRptAlternate.Checked Then
            txtRptName.Text = rbRptAlternate.Tag
            txtRptName.ReadOnly = False
            txtRptName.BackColor = Color.White
        Else
            txtRptName.Text = ""
            txtRptName.ReadOnly = True
            txtRptName.BackColor = WMS_Red
        End If
        ' Any change marks the page dirty. Select_lvwRpt clears this after its own programmatic
        ' changes.
        bRptDirty = True
        btnRptApply.Enabled = True
    End Sub

    Private Sub txtRptName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRptName.TextChanged
        bRptDirty = True
        btnRptApply.Enabled = True
    End Sub

    Private Sub btnRptApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptApply.Click

        Dim sSQL_AlternateReportName As String = ""
        Dim sSQL_StandardReportName As String = ""
        Dim sSQL_AlternateMode As String = ""
        Dim sCurrentAlternateMode As String = ""
        Dim sCurrentProcess As String = ""
        Dim oListItem As ListViewItem

        sCurrentProcess = lblRptProcess.Text    ' text in label containing the selected process [process] column text
        ' The label text is the only key. A process not listed here leaves the keys empty, so the
        ' If below skips the save and shows no message.
        Select Case sCurrentProcess
            Case "RECEIPT CARTON LABEL"
                sSQL_StandardReportName = "RPT_RECEIPT_CARTON_LABEL_STD"
                sSQL_AlternateReportName = "RPT_RECEIPT_CARTON_LABEL_ALT"
                sSQL_AlternateMode = "RPT_RECEIPT_CARTON_LABEL_MODE"
            Case "RECEIPT PALLET LABEL"
                sSQL_StandardReportName = "RPT_RECEIPT_PALLET_LABEL_STD"
                sSQL_AlternateReportName = "RPT_RECEIPT_PALLET_LABEL_ALT"
                sSQL_AlternateMode = "RPT_RECEIPT_PALLET_LABEL_MODE"
            Case "PICKING DESPATCH PALLET LABEL"
                sSQL_StandardReportName = "RPT_PICK_PALLET_LABEL_STD"
                sSQL_AlternateReportName = "RPT_PICK_PALLET_LABEL_ALT"
                sSQL_AlternateMode = "RPT_PICK_PALLET_LABEL_MODE"
            Case "SERIALISED PALLET LABEL"
                sSQL_StandardReportName = "RPT_SERIALISED_PALLET_LABEL_STD"
                sSQL_AlternateReportName = "RPT_SERIALISED_PALLET_LABEL_ALT"
                sSQL_AlternateMode = "RPT_SERIALISED_PALLET_LABEL_MODE"
            Case "LOCATION LABEL"
                sSQL_StandardReportName = "RPT_LOCATION_LABEL_STD"
                sSQL_AlternateReportName = "RPT_LOCATION_LABEL_ALT"
                sSQL_AlternateMode = "RPT_LOCATION_LABEL_MODE"
            Case "ITEM LABEL"
                sSQL_StandardReportName = "RPT_ITEM_LABEL_STD"
                sSQL_AlternateReportName = "RPT_ITEM_LABEL_ALT"
                sSQL_AlternateMode = "RPT_ITEM_LABEL_MODE"
        End Select

        ' The standard report name is never written here. It only changes through the defaults
        ' written on load.
        If sSQL_StandardReportName <> "" Then
            If rbRptStandard.Checked Then
                sCurrentAlternateMode = "STD"
            ElseIf rbRptAlternate.Checked Then
                sCurrentAlternateMode = "ALT"
            Else
                sCurrentAlternateMode = "OFF"
            End If
            CE_SYSTEM_CONFIG_UpdateValue(sSQL_AlternateMode, sCurrentAlternateMode)
            ' The alternate name is saved only in ALT mode. In STD or OFF mode the stored
            ' alternate name is kept for later use.
            If sCurrentAlternateMode = "ALT" Then
                CE_SYSTEM_CONFIG_UpdateValue(sSQL_AlternateReportName, txtRptName.Text)
                rbRptAlternate.Tag = txtRptName.Text
            End If

            ' Now update the Alternate Mode and Alternate Report Name values in lvwRpt
            For Each oListItem In lvwRpt.Items
                If oListItem.Text = lblRptProcess.Text Then
                    oListItem.SubItems(1).Text = sCurrentAlternateMode
                    ' In STD or OFF mode the Tag still holds the row's earlier alternate name, so
                    ' the list keeps it unchanged.
                    oListItem.SubItems(2).Text = rbRptAlternate.Tag
                    Exit For
                End If
            Next
            lvwRpt.Refresh()

            ' Set the Dirty and Enabled property to False to disable the Apply button possibly enabled by the radio buttons event handlers
            bRptDirty = False
            btnRptApply.Enabled = False

            InfoMsgBox("Reports configuration saved.", Me.Text)
        End If
    End Sub

#Region "Debug Tab Event Methods"

    Private Sub btnDebugApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebugApply.Click
        Dim sValue As String
        sValue = txtDebugUserID.Text
        ' Only fields changed since the last save are written. For example, editing only the form
        ' name writes DEBUG_FORM and nothing else.
        If sValue <> txtDebugUserID.Tag_Validating Then
            CE_SYSTEM_CONFIG_UpdateValue("DEBUG_USER_ID", txtDebugUserID.Text)
            txtDebugUserID.Tag_Validating = txtDebugUserID.Text
        End If
        sValue = txtDebugUserPassword.Text
        If sValue <> txtDebugUserPassword.Tag_Validating Then
            CE_SYSTEM_CONFIG_UpdateValue("DEBUG_USER_PWD", txtDebugUserPassword.Text)
            txtDebugUserPassword.Tag_Validating = txtDebugUserPassword.Text
        End If
        sValue = txtDebugForm.Text
        If sValue <> txtDebugForm.Tag_Validating Then
            CE_SYSTEM_CONFIG_UpdateValue("DEBUG_FORM", txtDebugForm.Text)
            txtDebugForm.Tag_Validating = txtDebugForm.Text
        End If
        ' The platform is written on every apply, changed or not.
        CE_SYSTEM_CONFIG_UpdateValue("DEBUG_PLATFORM", cboDebugPlatform.Text)
        ' The password box is emptied after saving, and its Tag is emptied with it.
        txtDebugUserPassword.Text = ""
        txtDebugUserPassword.Tag_Validating = txtDebugUserPassword.Text
        InfoMsgBox("Debug settings saved.", Me.Text)
    End Sub

#End Region

#Region "SQL Server button click event handlers"

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSQLApply.Click
        ApplySQLConnection()
    End Sub

#End Region

End Class
