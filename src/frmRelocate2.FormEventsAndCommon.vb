' Shared code for a handheld relocation form with four action tabs (AP, ASK, AS, AC at tab indices
' 3 to 6) plus a status tab and a picked-items tab. When a source location or source pallet is
' entered on one action tab, it is copied to or checked against the other three so they never
' disagree. On load the form reads device, label and print settings, then asks the server whether
' this user already has a mobile pallet in progress. m_InProgressFlag and m_MobilePalletNo hold
' the in-progress state, which controls the Begin and End relocate buttons. The remaining methods
' run the relocate stored procedure, fill the AP list from the source pallet's items, and validate
' a scanned mobile location.
#Region " Imports "


Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports NetworkPrintingHelper
Imports WMS_RF3_ClassLibrary.wmCheckInLabel

Imports utility
Imports WMS_RF3.clsCE_Customer
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ClassLibrary.clsLineItem

#End Region

Partial Public Class frmRelocate2
    Inherits System.Windows.Forms.Form


#Region "Common Code"

    ''' <summary>
    ''' Call this only after m_SourcePalletInfo.PalletNo holds the pallet just entered. Each other
    ''' tab whose pallet textbox differs from it is wiped; tabs that already match are left alone.
    ''' Example: AP is set to P100, ASK shows P100 and AS shows P200, so only AS is cleared.
    ''' </summary>
    Private Sub SyncSourcePallets(ByRef InPalletNoTextbox As TextBox)

        'Purpose: Keep the Source Pallet info of all 4 tabs in sync. But don't change anything else.
        '         Not issuing SWAP here.

        Dim ThisPalletNo As String = m_SourcePalletInfo.PalletNo

        ' The match is on the control's Name string. A renamed textbox falls through every Case,
        ' and no sync happens.
        Select Case InPalletNoTextbox.Name
            Case "txtAP_SourcePalletNo"
                If txtASK_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_ASK()
                If txtAS_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_AS()
                If txtAC_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_AC()

            Case "txtASK_SourcePalletNo"
                If txtAP_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_AP()
                If txtAS_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_AS()
                If txtAC_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_AC()

            Case "txtAS_SourcePalletNo"
                If txtAP_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_AP()
                If txtASK_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_ASK()
                If txtAC_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_AC()

            Case "txtAC_SourcePalletNo"
                If txtAP_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_AP()
                If txtASK_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_ASK()
                If txtAS_SourcePalletNo.Text <> ThisPalletNo Then ClearPalletText_AS()
        End Select
    End Sub

    ''' <summary>
    ''' Only the pallet number is cleared for AP. The other tabs also reset their client, item field
    ''' and list.
    ''' </summary>
    Private Sub ClearPalletText_AP()
        txtAP_SourcePalletNo.Text = ""
    End Sub


    ''' <summary>
    ''' Setting SelectedIndex to 0 assumes the action mode combo was filled with at least one entry
    ''' beforehand.
    ''' </summary>
    Private Sub ClearPalletText_ASK()
        txtASK_SourcePalletNo.Text = ""
        txtASK_Client.Text = ""
        txtASK_SKUNo.Text = ""
        lvwASK_Listview.Items.Clear()
        cboASK_ActionMode.SelectedIndex = 0
    End Sub

    Private Sub ClearPalletText_AS()
        txtAS_SourcePalletNo.Text = ""
        txtAS_Client.Text = ""
        txtAS_SerialNo.Text = ""
        lvwAS_ListView.Items.Clear()
        cboAS_ActionMode.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The AC tab has no action mode combo to reset.
    ''' </summary>
    Private Sub ClearPalletText_AC()
        txtAC_SourcePalletNo.Text = ""
        txtAC_Client.Text = ""
        txtAC_CartonNo.Text = ""
        lvwAC_Listview.Items.Clear()
    End Sub

    ''' <summary>
    ''' Copies m_SourceLocation.Location into the other three tabs' source location boxes. Each of
    ''' those tabs is first fully cleared with ClearTrxPage(..., True). The clears run before the
    ''' copies, so the location written last is what the tabs show.
    ''' </summary>
    Private Sub DuplicateSourceLocation(ByRef InLocationTextbox As TextBox)
        Dim ThisLocation As String = m_SourceLocation.Location

        Select Case InLocationTextbox.Name

            Case "txtAP_SourceLocation"

                ' Page numbers are tab indices: 3 is AP, 4 is ASK, 5 is AS and 6 is AC, matching
                ' MenuItem1_Click1.
                ClearTrxPage(4, True)
                ClearTrxPage(5, True)
                ClearTrxPage(6, True)

                txtASK_SourceLocation.Text = ThisLocation
                txtAS_SourceLocation.Text = ThisLocation
                txtAC_SourceLocation.Text = ThisLocation

            Case "txtASK_SourceLocation"

                ClearTrxPage(3, True)
                ClearTrxPage(5, True)
                ClearTrxPage(6, True)

                txtAP_SourceLocation.Text = ThisLocation
                txtAS_SourceLocation.Text = ThisLocation
                txtAC_SourceLocation.Text = ThisLocation

            Case "txtAS_SourceLocation"

                ClearTrxPage(3, True)
                ClearTrxPage(4, True)
                ClearTrxPage(6, True)

                txtAP_SourceLocation.Text = ThisLocation
                txtASK_SourceLocation.Text = ThisLocation
                txtAC_SourceLocation.Text = ThisLocation

            Case "txtAC_SourceLocation"

                ClearTrxPage(3, True)
                ClearTrxPage(4, True)
                ClearTrxPage(5, True)

                txtAP_SourceLocation.Text = ThisLocation
                txtASK_SourceLocation.Text = ThisLocation
                txtAS_SourceLocation.Text = ThisLocation

        End Select
    End Sub


    ''' <summary>
    ''' CloseForm runs only when the form has no minimize box.
    ''' </summary>
    Private Sub frmRelocateCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        'Don't really need to do this on WinCE devices since they only run one app at a time.
        '"Closing" event is needed to prevent closing the app.

        If Not Me.MinimizeBox Then CloseForm(Me)
    End Sub


    ''' <summary>
    ''' The CancelEventArgs is handed to ClosingForm, so the close can be cancelled there.
    ''' </summary>
    Private Sub frmRelocatePallet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ClosingForm(Me, e)
    End Sub


    Private Sub frmRelocatePallet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitFormSize(Me)
        InitMainMenu1(Me.mainMenu1, Me.PanelA, Me.PanelB)

        ' Without a location in a MOBILE zone the form cannot work, so it reports this and closes
        ' before any other setup. HideWaitCursor first clears any wait cursor left showing.
        If g_WarehouseInfo.MobileZoneLocation = "" Then
            HideWaitCursor()
            Sound_Error()
            ErrorMsgBox("The " & Me.Name & " program requires that the """ & _
                        g_WarehouseInfo.WarehouseName & """ warehouse have at least one location in a zone of zone type ""MOBILE"".", "Error!")
            Me.Close()
            Exit Sub
        End If

        ' Every scan-entry textbox takes the device's escape-code setting, so the scanner behaves
        ' the same on all tabs.
        txtSp_DestLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        txtAP_SourceLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtAP_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        txtASK_SourceLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtASK_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtASK_SKUNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        txtAS_SourceLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtAS_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtAS_SerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        txtAC_SourceLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtAC_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtAC_CartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled


        ' Clearing the mobile pallet makes the early-return guard in RefreshExistingStatus fail,
        ' so the server is always queried on load.
        m_MobilePalletNo = ""

        InitListView()

        InitTabCaptions()
        ClearTrxPage(-1, True)

        'Printing
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        ' In ALT mode the alternate label name is used as stored, with no fallback. Any other mode
        ' reads the standard name and falls back to the built-in report name when it is empty.
        ' Example: mode "" with an empty STD value gives "SYSRPT - RF CHECKIN CARTON LABEL".
        If m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
        End If

        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        ' Pallet labels follow the same ALT or standard rule as carton labels, with their own
        ' config keys and default name.
        If m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL"
        End If

        ' The print mode is the user's last stored choice for this screen, kept per user ID.
        m_PrintMode = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE")

        ' Source and destination warehouses are set before the status refresh so later location
        ' lookups use this warehouse.
        txtSt_Warehouse.Text = g_WarehouseInfo.Warehouse
        m_SourceLocation.Warehouse = g_WarehouseInfo.Warehouse
        m_DestinationLocation.Warehouse = g_WarehouseInfo.Warehouse
        RefreshExistingStatus()


        ' Captions are applied last, after all other setup has run.
        ML_InitCaptions(Me)

    End Sub

    ''' <summary>
    ''' Clearing only happens on tabs 3 to 6. Each passes True when its source pallet box is already
    ''' empty and False otherwise, so ClearTrxPage gets a different flag depending on whether a
    ''' pallet is loaded.
    ''' </summary>
    Private Sub MenuItem1_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'Purpose: Clear all data on the selected Transaction page.
        'Allow clear only on a Trx page. Page 2 is the status page where the user passively monitors the Mobile pallet.
        Select Case TabControl1.SelectedIndex
            Case 3
                If txtAP_SourcePalletNo.Text = "" Then
                    ClearTrxPage(3, True)
                Else
                    ClearTrxPage(3, False)
                End If

            Case 4
                If txtASK_SourcePalletNo.Text = "" Then
                    ClearTrxPage(4, True)
                Else
                    ClearTrxPage(4, False)
                End If

            Case 5
                If txtAS_SourcePalletNo.Text = "" Then
                    ClearTrxPage(5, True)
                Else
                    ClearTrxPage(5, False)
                End If

            Case 6
                If txtAC_SourcePalletNo.Text = "" Then
                    ClearTrxPage(6, True)
                Else
                    ClearTrxPage(6, False)
                End If
        End Select

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim ThisTabIndex As Integer = TabControl1.SelectedIndex
        ' Refresh acts only on tab 2. On any other tab the menu item does nothing.
        If ThisTabIndex = 2 Then GetMobilePalletInfo()
    End Sub

    ''' <summary>
    ''' Return values: 2 means a pallet is already in progress locally, so the server is not called,
    ''' the device beeps and tab 1 is shown. A negative value means an error. 1 means the server
    ''' reported an in-progress pallet. 0 means no activity.
    ''' </summary>
    Private Function RefreshExistingStatus() As Integer
        'Use SQl to get info about existing receipts for the user
        'To prevent another user from messing with the pallet, and to ensure data integrity,
        '   only 1 pallet should be worked on at a time for a user.

        If m_MobilePalletNo <> "" And m_InProgressFlag = True Then
            ' Blocks a second pallet from being started while one is in progress for this user.
            Beep()
            SwitchTabPage(1, True)
            Return 2
        End If


        ' The fields are blanked before the query so an error leaves no stale status showing.
        txtSt_MobileLocation.Text = ""
        txtSt_MobileLocationStatus.Text = ""


        Dim cmd As New SqlCommand
        Dim status As Integer
        Dim strMessage As String
        Dim myReader As SqlDataReader = Nothing

        TestConnection(cmd)

        ShowWaitCursor()

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_relocate2_get_user_status"
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmd.Parameters.Add(New SqlParameter("@mobile_location", SqlDbType.VarChar, 50))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", SqlDbType.VarChar, 50))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters("@mobile_location").Direction = ParameterDirection.Output
        cmd.Parameters("@pallet_no").Direction = ParameterDirection.Output

        ' -888 and "No records found." are the defaults until the output parameters are read. Each
        ' exception path overwrites them.
        status = -888
        strMessage = "No records found."
        Dim mobile_location As String = ""
        Dim pallet_no As String = ""

        Try
            myReader = cmd.ExecuteReader
            ' Results come back in output parameters only. The reader is read once and closed
            ' before the parameters are read, because SqlCommand fills output parameters only
            ' after its reader is closed.
            myReader.Read()
            myReader.Close()
            ' CInt of an empty status string throws. The general Catch then turns that into -998.
            status = CInt(cmd.Parameters("@sqlstatus").Value.ToString)
            strMessage = cmd.Parameters("@sqlmsg").Value.ToString
            mobile_location = cmd.Parameters("@mobile_location").Value.ToString
            pallet_no = cmd.Parameters("@pallet_no").Value.ToString

        Catch sqlEX As SqlException
            status = -999
            strMessage = ExceptionMessage("SQL Exception", sqlEX, cmd)

        Catch ex As Exception
            status = -998
            strMessage = ExceptionMessage("Visual Basic error", ex)

        Finally
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
        End Try

        HideWaitCursor()

        ' Any negative status, from the server or from the -999 or -998 catches, is shown to the
        ' user and returned unchanged.
        If status < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & status.ToString & vbCrLf & vbCrLf & strMessage, Me.Text)
            Return status
        End If

        ' A non-empty pallet_no marks work in progress. It fills the status and picked-items
        ' fields, flags the picked-items tab for refresh, and allows only End Relocate.
        If pallet_no <> "" Then        'User has receipts in progress

            m_MobilePalletNo = pallet_no

            m_MobileLocation.Warehouse = g_WarehouseInfo.Warehouse
            m_MobileLocation.Location = mobile_location

            txtSt_MobileLocation.Text = mobile_location
            txtSt_MobileLocationStatus.Text = "IN PROGRESS"
            txtPI_MobilePalletNo.Text = m_MobilePalletNo

            m_RefreshFlag_TabPickedItems = True
            m_InProgressFlag = True

            btnSt_BeginRelocate.Enabled = False
            btnSp_EndRelocate.Enabled = True
            Return 1
        Else

            ' "-" is shown as the mobile location placeholder when there is no activity.
            txtSt_MobileLocation.Text = "-"
            txtSt_MobileLocationStatus.Text = "NO ACTIVITY"
            txtPI_MobilePalletNo.Text = ""
            lvwPI_Listview.Items.Clear()

            ' Clearing the flag lets the guard at the top of this function pass on the next call.
            m_InProgressFlag = False

            btnSt_BeginRelocate.Enabled = True
            btnSp_EndRelocate.Enabled = False
            Return 0
        End If
    End Function

#End Region


#Region "Transactions"


    ''' <summary>
    ''' Unlike RefreshExistingStatus, status and message are taken from the first row of the result
    ''' set. The output parameters of the same name are not read. Sound_OK plays for any
    ''' non-negative status, and the status is returned to the caller.
    ''' </summary>
    Private Function RF3_RELOCATE_RELOCATE_PALLET2(ByVal InPalletNo As String, ByVal InDestinationLocation As String, ByVal InNewGrade As String) As Integer
        Dim cmd As New SqlCommand
        Dim status As Integer
        Dim strMessage As String
        Dim myReader As SqlDataReader = Nothing

        TestConnection(cmd)

        ShowWaitCursor()

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_relocate_relocate_pallet2"
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.Int))
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        cmd.Parameters.Add(New SqlParameter("@dest_location", InDestinationLocation))
        cmd.Parameters.Add(New SqlParameter("@grade", InNewGrade))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        status = -888
        strMessage = "No records found."
        Dim noPallet As String = ""
        Dim dummyString As String = ""

        Try
            myReader = cmd.ExecuteReader
            ' Only the first row matters, hence Exit While. If no row comes back, status stays
            ' -888 and is reported as "No records found."
            While myReader.Read()
                status = CInt(myReader("sqlstatus"))
                strMessage = myReader("sqlmsg").ToString()
                Exit While
            End While
            myReader.Close()

        Catch sqlEX As SqlException
            status = -999
            strMessage = ExceptionMessage("SQL Exception", sqlEX, cmd)

        Catch ex As Exception
            status = -998
            strMessage = ExceptionMessage("Visual Basic error", ex)

        Finally
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
        End Try

        HideWaitCursor()

        If status < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & status.ToString & vbCrLf & vbCrLf & strMessage, Me.Text)
        Else
            Sound_OK()
        End If

        Return status
    End Function


#End Region

#Region "AP - Pick Action Info"

    ''' <summary>
    ''' The Pick Pallet button is disabled on entry and re-enabled only once the pallet is found, so
    ''' every failure path leaves it disabled.
    ''' </summary>
    Private Sub GetAPSourcePalletInfo()
        'Will get the relocation transactions for the INPROGRESS pallet No. 
        'Assume RelocateType is TOTAL (And only), even for BULK ZONE.

        btnAP_PickPallet.Enabled = False

        ' An empty pallet number exits before ShowWaitCursor, so no cursor needs resetting here.
        If txtAP_SourcePalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Source Pallet No must be specified!", "Relocate2")
            Exit Sub
        End If

        'Getting Pallet Info

        ShowWaitCursor()

        ' The list is cleared before the lookup, so a failed lookup leaves it empty rather than
        ' showing the previous pallet.
        lvwAP_ListView.Items.Clear()

        ' Processing mode and client are set before PalletNo so that the PalletExists lookup that
        ' follows runs with them in place.
        m_SourcePalletInfo.ListProcessingMode = clsCE_Pallet.enumProcessMode_PalletRelocate
        m_SourcePalletInfo.Client = ""
        m_SourcePalletInfo.PalletNo = txtAP_SourcePalletNo.Text

        If m_SourcePalletInfo.PalletExists = False Then
            HideWaitCursor()
            ' When the lookup comes from the pick-item path, a missing pallet exits silently and
            ' the one-shot flag is reset. The textbox is not cleared in that case.
            If m_CalledFromPickItemButton = True Then
                m_CalledFromPickItemButton = False
                Exit Sub
            End If
            Sound_Error()
            ErrorMsgBox("Source Pallet " & txtAP_SourcePalletNo.Text & " does not exist!", "Relocate2")
            txtAP_SourcePalletNo.Text = ""
            SetFocusTextbox(txtAP_SourcePalletNo, False)
            Exit Sub
        Else
            btnAP_PickPallet.Enabled = True
        End If

        Dim i As Integer
        Dim ItemCount As Integer = m_SourcePalletInfo.StdItemListCount
        Dim LineNo As Integer
        Dim ThisUOM As String

        If ItemCount > 0 Then

            Dim lvi As ListViewItem
            For i = 0 To ItemCount - 1
                lvi = New ListViewItem
                ' LineNo starts at 0 and is a 1-based display counter, separate from RecNum.
                LineNo = LineNo + 1     'this is the display line no

                ' The order of SubItems.Add calls decides which column each value appears in.
                ' Adding or moving one shifts every column after it.
                With lvi
                    ThisUOM = m_SourcePalletInfo.StdItem(i).UOM
                    .Text = CStr(LineNo)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).RecNum.ToString)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).ItemNo)
                    ' Available, booked and received quantities are formatted for the item's own
                    ' UOM, so different items can show different precision.
                    .SubItems.Add(clsUOM.FormatQty(ThisUOM, CDec(m_SourcePalletInfo.StdItem(i).QtyAvail)))
                    .SubItems.Add(clsUOM.FormatQty(ThisUOM, CDec(m_SourcePalletInfo.StdItem(i).QtyBooked)))
                    .SubItems.Add(clsUOM.FormatQty(ThisUOM, CDec(m_SourcePalletInfo.StdItem(i).QtyRcvd)))
                    .SubItems.Add(ThisUOM)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).Grade)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).LotNo)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).BatchNo)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).CustomLotNo)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).ItemSize)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).ItemColor)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).ItemClass)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).Supplier)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).Owner)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).CountryOrigin)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).PPQPacking)
                    .SubItems.Add(CStr(m_SourcePalletInfo.StdItem(i).PPQQty))
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).UDF1)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).UDF2)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).UDF3)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).UDF4)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).UDF5)
                    ' Dates use the user's date format setting.
                    .SubItems.Add(TextDate(m_SourcePalletInfo.StdItem(i).ExpiryDate, g_UserProfile.DateFormat))
                    .SubItems.Add(TextDate(m_SourcePalletInfo.StdItem(i).MfgDate, g_UserProfile.DateFormat))
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).ItemDescription)
                    .SubItems.Add(m_SourcePalletInfo.StdItem(i).Client)
                End With
                lvwAP_ListView.Items.Add(lvi)
            Next

        End If
        HideWaitCursor()
    End Sub

#End Region

#Region "Mobile Pallet"

    ''' <summary>
    ''' The checks run in order: the location exists, is in AVAIL status, and is in a MOBILE zone.
    ''' The first failure clears the textbox, refocuses it and exits with the status field blank.
    ''' AVAIL is shown only if all three pass.
    ''' </summary>
    Private Sub CheckMobileLocation()
        'Purpose:
        ' - To check the pallet receipt location for valid status.

        txtSt_MobileLocationStatus.Text = ""

        ' The warehouse comes from g_UserProfile here, while the load and refresh code use
        ' g_WarehouseInfo.
        m_MobileLocation.Warehouse = g_UserProfile.Warehouse
        m_MobileLocation.Location = txtSt_MobileLocation.Text

        If m_MobileLocation.LocationExists = False Then
            Sound_Error()
            ErrorMsgBox(txtSt_MobileLocation.Text & " is an invalid location.", Me.Text)
            txtSt_MobileLocation.Text = ""
            SetFocusTextbox(txtSt_MobileLocation, False)
            Exit Sub
        End If

        If m_MobileLocation.AvailStatus <> "AVAIL" Then
            Sound_Error()
            ErrorMsgBox("Location " & txtSt_MobileLocation.Text & " is not in AVAIL status.", Me.Text)
            txtSt_MobileLocation.Text = ""
            SetFocusTextbox(txtSt_MobileLocation, False)
            Exit Sub
        End If

        If m_MobileLocation.ZoneType <> "MOBILE" Then
            Sound_Error()
            ErrorMsgBox("Location " & txtSt_MobileLocation.Text & " is not in a MOBILE zone.", Me.Text)
            txtSt_MobileLocation.Text = ""
            SetFocusTextbox(txtSt_MobileLocation, False)
            Exit Sub
        End If

        txtSt_MobileLocationStatus.Text = "AVAIL"

    End Sub

#End Region


End Class
