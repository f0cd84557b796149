Imports WMS_RF3.modSQL2K
Imports System.Data.SqlClient

Partial Public Class frmRelocate2
    Inherits System.Windows.Forms.Form

#Region "--Calls other forms--"

    ''' <summary>
    ''' TrxPageIndex -1 clears pages 3 to 6, and any other value clears only that page. Passing
    ''' False for AlsoClearLocationTextboxFlag keeps the source location. Focus then stays where it
    ''' is, because it moves to the location box only when that box is empty.
    ''' </summary>
    Private Sub ClearTrxPage(Optional ByVal TrxPageIndex As Integer = -1, Optional ByVal AlsoClearLocationTextboxFlag As Boolean = True)
        '=============================================================================================================
        ' Purpose   : Clear textboxes, listviews and set button status on the pre-specified tab page
        '
        ' Called By : btnPI_ClearTrx_Click
        '             btnAP_ClearTrx_Click
        '             btnASK_ClearTrx_Click
        '             btnAS_ClearTrx_Click
        '             btnAC_ClearTrx_Click
        '
        ' Calls     :
        '
        ' Modification history:
        '
        ' Date        Reason
        ' 2006/03/03  Initial version
        '
        '=============================================================================================================

        If TrxPageIndex = -1 Or TrxPageIndex = 3 Then                   ' To clear trx page #3 (Add from Pallet(s))
            If AlsoClearLocationTextboxFlag = True Then                 ' If this is set and no actual activity was done (pallet added to a mobile location)
                txtAP_SourceLocation.Text = ""                          ' then don't clear source location as operator might want to pick another pallet from the same location
            End If
            txtAP_SourcePalletNo.Text = ""
            lvwAP_ListView.Items.Clear()
            btnAP_PickPallet.Enabled = False                            ' Disable button until pallet is selected
            btnAP_PickItem.Enabled = False                              ' Disable button until lineitem is selected

            If txtAP_SourceLocation.Text = "" Then
                SetFocusTextbox(txtAP_SourceLocation)
            End If
        End If

        If TrxPageIndex = -1 Or TrxPageIndex = 4 Then                   ' To clear trx page #4 (Add from Stackable Single SKU pallet)
            If AlsoClearLocationTextboxFlag = True Then                 ' If this is set and no actual activity was done (pallet added to a mobile location)
                txtASK_SourceLocation.Text = ""                         ' then don't clear source location as operator might want to pick another pallet from the same location
            End If
            txtASK_SourcePalletNo.Text = ""
            txtASK_Client.Text = ""
            txtASK_SKUNo.Text = ""
            lvwASK_Listview.Items.Clear()
            btnASK_PostSKUList.Enabled = False                          ' Disable button until some SKU is entered and validated

            ' Setting index 0 requires the combo to hold at least one entry.
            cboASK_ActionMode.SelectedIndex = 0                         ' Serial No ActionMode set to "Add directly to Mobile Location" by default

            If txtASK_SourceLocation.Text = "" Then
                SetFocusTextbox(txtASK_SourceLocation)
            End If
        End If

        If TrxPageIndex = -1 Or TrxPageIndex = 5 Then                   ' Serial No
            If AlsoClearLocationTextboxFlag = True Then                 ' If this is set and no actual activity was done (pallet added to a mobile location)
                txtAS_SourceLocation.Text = ""                          ' then don't clear source location as operator might want to pick another pallet from the same location
            End If
            txtAS_SourcePalletNo.Text = ""
            txtAS_Client.Text = ""
            txtAS_SerialNo.Text = ""
            lvwAS_ListView.Items.Clear()
            btnAS_PostSerials.Enabled = False                           ' Disable button until some Serial No is entered and validated

            cboAS_ActionMode.SelectedIndex = 0                          ' Serial No ActionMode set to "Add directly to Mobile Location" by default

            If txtAS_SourceLocation.Text = "" Then
                SetFocusTextbox(txtAS_SourceLocation)
            End If
        End If

        If TrxPageIndex = -1 Or TrxPageIndex = 6 Then                   ' Cartons
            If AlsoClearLocationTextboxFlag = True Then                 ' If this is set and no actual activity was done (pallet added to a mobile location)
                txtAC_SourceLocation.Text = ""                          ' then don't clear source location as operator might want to pick another pallet from the same location
            End If
            txtAC_SourcePalletNo.Text = ""
            txtAC_Client.Text = ""
            txtAC_CartonNo.Text = ""
            lvwAC_Listview.Items.Clear()
            btnAC_PostCartons.Enabled = False                           ' Disable button until some carton is entered and validated
            btnAC_RemoveCarton.Enabled = False                          ' Disable button until some carton is entered and validated

            If txtAC_SourceLocation.Text = "" Then
                SetFocusTextbox(txtAC_SourceLocation)
            End If
        End If

    End Sub

    Private Sub InitTabCaptions()
        '=============================================================================================================
        ' Purpose   : Dynamically set page captions
        '
        ' Called By : DoPageConstructionStuff() and one or more setup routines in individual panel scripts (Optional)
        '
        ' Calls     :
        '
        ' Modification history:
        '
        ' Date        Reason
        ' 2003/10/07  Optimize Sub.
        ' 2005/07/08  Clear tab titles already set in Form1_Designer.vb
        '
        '=============================================================================================================

        '----- START OF CHANGES -----
        If TabControl1.TabPages.Count - 1 > 5 Then                      ' If more than 6 tabs have been defined in .vb.designer,
            ' Pages from index 6 on lose their captions and are hidden. SwitchTabPage also refuses
            ' to stay on them.
            For i As Integer = 6 To TabControl1.TabPages.Count - 1      ' set titles back to "" and hide them from the view.
                TabControl1.TabPages(i).Text = ""
                TabControl1.TabPages(i).Hide()
            Next
        End If
        '----- END OF CHANGES -----

    End Sub

    Private Sub InitListView()
        '=============================================================================================================
        ' Purpose   : Initialize To-Be-Picked-Items, Picked-Items, & Pallet Contents listview
        '
        ' Called By : Form1_Load
        '
        ' Calls     : 1. None
        '
        ' Modification history:
        '
        ' Date        Reason
        ' 2003/10/10  Initial version
        '
        '=============================================================================================================

        InitPalletStdItemListView(lvwPI_Listview)                       ' Picked Items
        InitPalletStdItemListView(lvwAP_ListView)                       ' Pallet Contents

        With lvwASK_Listview
            .Items.Clear()
            ' Column order fixes the sub-item positions. Inserting or reordering a column shifts
            ' every sub-item index that fills these rows.
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1))                      ' Set Index column
                .Add(LV_GridColumnHeader("SKU No", 15))
                .Add(LV_GridColumnHeader("Scan Qty", 10))
                .Add(LV_GridColumnHeader("Extended Qty", 10))
                .Add(LV_GridColumnHeader("Item No", -1))                ' Set Item No column
                .Add(LV_GridColumnHeader("Item Size", -1))              ' Set Item Size column
                .Add(LV_GridColumnHeader("Item Color", -1))             ' Set Item Color column
                .Add(LV_GridColumnHeader("Item Class", -1))             ' Set Item Class column
                .Add(LV_GridColumnHeader("Item Desc", -1))              ' Set Item Desc column
                .Add(LV_GridColumnHeader("LUOM Qty", -1))               ' Set Lot Qty column
                .Add(LV_GridColumnHeader("LV Line No", 0))              ' Set Line No column
                .Add(LV_GridColumnHeader("Open Qty", -1))               ' Set Available Qty column
            End With

            .FullRowSelect = True
            .View = View.Details
        End With

        With lvwAS_ListView
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LVSortable_GridColumnHeader("#", -1))          ' Set Index column
                .Add(LVSortable_GridColumnHeader("Serial No", -1))
                .Add(LVSortable_GridColumnHeader("Item No", -1))
            End With

            .FullRowSelect = True
            .View = View.Details

        End With

        With lvwAC_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1))                      ' Set Index column
                .Add(LV_GridColumnHeader("Carton No", -1))
            End With

            .FullRowSelect = True
            .View = View.Details

        End With

    End Sub

    Private Sub AddPalletToMobileLocation()
        '=============================================================================================================
        ' Purpose   : Add ALL items on a pallet to the mobile location
        '
        ' Called By : cmdAS_DonePicking_Click
        '
        ' Calls     :
        '
        ' Modification history:
        '
        ' Date        Reason
        ' 2005/06/29  Initial version
        '
        '=============================================================================================================
        Dim RetCode As Integer

        ' Pallet info is reused unchanged while the pallet number matches the last fetch.
        If m_SourcePalletInfo.PalletNo <> txtAP_SourcePalletNo.Text Then        ' Only fetch pallet info when pallet has changed (could be on second call for s stop item on the same pallet
            GetAPSourcePalletInfo()
        End If

        If Not m_SourcePalletInfo.PalletExists = True Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtAP_SourcePalletNo.Text & " does not exist.", Me.Text)
            txtAP_SourcePalletNo.Text = ""
            SetFocusTextbox(txtAP_SourcePalletNo)
        ElseIf m_SourcePalletInfo.Location <> m_SourceLocation.Location Then
            Sound_Error()
            ErrorMsgBox("Pallet " & txtAP_SourcePalletNo.Text & " is currently in location " & m_SourcePalletInfo.Location & " and cannot be transacted from location " & m_SourceLocation.Location & ".", Me.Text)
            txtAP_SourcePalletNo.Text = ""
            SetFocusTextbox(txtAP_SourcePalletNo)
        ElseIf m_MobileLocation.LocationExists = False Then
            Sound_Error()
            ErrorMsgBox("Mobile Location has not been assigned!", Me.Text)
        Else
            RetCode = RF3_RELOCATE_RELOCATE_PALLET2(txtAP_SourcePalletNo.Text, m_MobileLocation.Location, "")

            ' On a zero result the contents list is emptied and the mobile contents page is
            ' flagged for reload. Any other result leaves this screen as it is.
            If RetCode = 0 Then
                lvwAP_ListView.Items.Clear()
                m_RefreshFlag_TabPickedItems = True
            End If
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        '=============================================================================================================
        ' Purpose   : Called when the tab is changed.
        '
        ' Called By : System Event
        '
        ' Calls     : SwitchTabPage()
        '
        ' Modification history:
        '
        ' Date        Reason
        ' 2005/04/11  Initial Version
        '
        '=============================================================================================================

        '----- START OF CHANGES -----
        If m_CurrentTabControlPage <= 5 Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
        End If
        ' False stops SwitchTabPage from assigning SelectedIndex from inside this change handler.
        SwitchTabPage(TabControl1.SelectedIndex, False)
        '----- END OF CHANGES -----

    End Sub

    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        '=============================================================================================================
        ' Purpose   : Called by TabControl1.SelectedIndexChanged() and some other places.
        '
        ' Called By : cmdAS_DonePicking_Click() and
        '             System Event
        '
        ' Calls     :
        '
        ' Modification history:
        '
        ' Date        Reason
        ' 2005/04/11  Initial Version
        ' 2005/04/13  Placed SelectIndex also here. It was previously in TabControl1.SelectedIndexChanged()
        '             and cmdAS_DonePicking_Click() also as they were taking up too much space.
        ' 2006/01/03  If 5 < InTargetTabPage then don't change TabControl1.SelectIndex
        '
        '=============================================================================================================

        '----- START OF CHANGES -----
        If InTargetTabPage > 5 Then             ' Revert back to the display index.
            ' Pages above 5 are never kept selected. The selection goes back to the saved page,
            ' and that assignment raises SelectedIndexChanged again for that page.
            TabControl1.SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage
            ' The form title is the form Tag plus the selected page's Tag, so every page needs a
            ' Tag.
            Me.Text = Me.Tag + "-" + TabControl1.TabPages(TabControl1.SelectedIndex).Tag()
            Exit Function
        End If
        Select Case InTargetTabPage
            Case 0, 1               ' Start Relocate, Start Pick-Drop
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False
            Case 2                  ' Mobile Pallet Contents
                MenuItem1.Text = ""
                MenuItem2.Text = ML_Text("Refresh")
                MenuItem1.Enabled = False
                MenuItem2.Enabled = True          ' Enable Menu Item 2 for this tab page
                ' Contents are fetched only when a relocation was begun or a pallet was added
                ' since the last load. Otherwise the list shown is the earlier one.
                If m_RefreshFlag_TabPickedItems = True Then
                    GetMobilePalletInfo()
                End If

            Case 3                  ' Add from Bulk Pallet(s)
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False

            Case 4                    ' Stackable Single SKU
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False            ' Disable Menu Item 2 for this tab page

            Case 5                  ' Serial No
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False

            Case 6                  ' Cartons
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False

        End Select
        '----- END OF CHANGES -----

        If InSetSelectedIndexFlag = True Then
            ' The previous page must be saved before SelectedIndex changes, because
            ' m_CurrentTabControlPage is overwritten afterwards.
            m_PreviousTabControlPage = m_CurrentTabControlPage          ' Save current tab page for #110
            TabControl1.SelectedIndex = InTargetTabPage
        End If

        ' When called from the change event, SelectedIndex already holds the page the operator
        ' chose.
        m_CurrentTabControlPage = TabControl1.SelectedIndex
        Me.Text = Me.Tag + "-" + TabControl1.TabPages(TabControl1.SelectedIndex).Tag()

    End Function

#End Region

#Region "--Relocate Methods--"

    Private Sub btnSp_DestLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSp_DestLocation.Click

        m_LastActiveControlName = DirectCast(sender, Button).Name                   ' Save the button name which was used to call the popup

        g_frmPopup.PopupLocations(Me, txtSp_DestLocation, g_UserProfile.Warehouse)

    End Sub

    Private Sub tabStopRelocate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabStopRelocate.GotFocus
        ' An empty m_MobilePalletNo means no relocation has been begun, so the destination and end
        ' controls stay disabled.
        If m_MobilePalletNo = "" Then
            btnSp_DestLocation.Enabled = False
            txtSp_DestLocation.Enabled = False
            btnSp_EndRelocate.Enabled = False
        Else
            btnSp_DestLocation.Enabled = True
            txtSp_DestLocation.Enabled = True
            btnSp_EndRelocate.Enabled = True
        End If
    End Sub

    Private Sub btnSt_BeginRelocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSt_BeginRelocate.Click


        BeginRelocate()

    End Sub

    Private Function BeginRelocate() As Integer
        '=============================================================================================================
        ' Purpose   : Call SQL2K Beg_Trx SP.
        '
        ' Called By : btnSt_BeginRelocate_Click
        '             btnST_BeginPickDrop_Click
        '             btnMP_BeginPickDrop_Click
        '
        ' Calls     : TestConnection()
        '             ShowWaitCursor()
        '             ExceptionMessage()
        '             Sound_Error()
        '             ErrorMsgBox()
        '
        ' Modification history:
        '
        ' Date        Reason
        ' 2006/02/16  Initial version
        '
        '=============================================================================================================
        Dim RetCode As Integer = -888
        ' Return codes: -991 a relocation is already running, -999 SQL exception, -998 any other
        ' exception, otherwise the @sqlstatus value. -888 remains only if the Try block fails
        ' before the status is read, in which case the Catch codes replace it.
        Dim RetMsg As String = "No records found."
        Dim oCmd As New SqlCommand
        Dim sNewLoc As String
        Dim sNewPlt As String

        Dim oDataReader As SqlDataReader = Nothing

        ' Only one relocation runs at a time. m_InProgressFlag is set only when the procedure
        ' returns a pallet.
        If m_InProgressFlag = True Then
            Sound_Error()
            ErrorMsgBox("Please complete existing relocation before starting a new one.", Me.Text)
            BeginRelocate = -991
            Exit Function
        End If

        ' Test SQL connection (reopen if required)
        TestConnection(oCmd)

        ShowWaitCursor()

        ' Set default message box and return values.......
        With oCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_relocate2_assign_mobile_pallet"
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@mobile_location", SqlDbType.NVarChar, 50))
            .Parameters("@mobile_location").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@pallet_no", SqlDbType.NVarChar, 50))
            .Parameters("@pallet_no").Direction = ParameterDirection.Output
        End With

        sNewLoc = ""
        sNewPlt = ""

        Try
            ' Get records, if any......
            oDataReader = oCmd.ExecuteReader()
            ' SqlClient fills output parameters only after the reader is closed, so Close must
            ' come before the parameters are read.
            oDataReader.Read()
            oDataReader.Close()

            ' A non-numeric @sqlstatus throws inside the Try and ends up as -998. The same happens
            ' when @mobile_location or @pallet_no comes back NULL, because DBNull cannot be
            ' assigned to a String.
            RetCode = CInt(oCmd.Parameters("@sqlstatus").Value.ToString)
            RetMsg = oCmd.Parameters("@sqlmsg").Value.ToString
            sNewLoc = oCmd.Parameters("@mobile_location").Value
            sNewPlt = oCmd.Parameters("@pallet_no").Value

        Catch sqlex As SqlException
            RetCode = -999
            RetMsg = ExceptionMessage("SQL Exception", sqlex, oCmd)
        Catch ex As Exception
            RetCode = -998
            RetMsg = ExceptionMessage("Visual Basic error", ex)
        Finally
            If oDataReader IsNot Nothing AndAlso Not oDataReader.IsClosed Then
                oDataReader.Close()
            End If
        End Try

        HideWaitCursor()

        ' Only negative statuses are errors. Zero or positive statuses fall through, and the
        ' function then returns 0.
        If RetCode < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & RetCode.ToString & vbNewLine & vbNewLine & RetMsg, Me.Text)
            Return RetCode
        End If

        ' An empty pallet number means no mobile pallet was assigned. All relocation state is
        ' reset and Begin is enabled again.
        If sNewPlt <> "" Then
            m_MobilePalletNo = sNewPlt
            m_MobileLocation.Warehouse = g_WarehouseInfo.Warehouse
            m_MobileLocation.Location = sNewLoc
            txtSt_MobileLocation.Text = sNewLoc
            txtSt_MobileLocationStatus.Text = "IN PROGRESS"
            txtPI_MobilePalletNo.Text = m_MobilePalletNo
            ' This makes the Mobile Pallet Contents page reload the next time it is shown.
            m_RefreshFlag_TabPickedItems = True
            m_InProgressFlag = True                                               ' Flag set
            btnSt_BeginRelocate.Enabled = False
            btnSp_EndRelocate.Enabled = True

        Else                                                                          ' No active pallets on this mobile location
            m_MobilePalletNo = ""
            m_MobileLocation.Location = ""
            txtSt_MobileLocation.Text = ""
            txtSt_MobileLocationStatus.Text = "NO ACTIVITY"
            txtPI_MobilePalletNo.Text = ""
            lvwPI_Listview.Items.Clear()
            m_InProgressFlag = False
            btnSt_BeginRelocate.Enabled = True
            btnSp_EndRelocate.Enabled = False
        End If

    End Function

#End Region

#Region "--Relocate Methods--"

    Private Sub btnAP_SourceLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAP_SourceLocation.Click

        m_LastActiveControlName = DirectCast(sender, Button).Name                       ' Save the button name which was used to call the popup

        g_frmPopup.PopupLocations(Me, txtAP_SourceLocation, g_UserProfile.Warehouse)
    End Sub

    Private Sub btnASK_SourceLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnASK_SourceLocation.Click

        m_LastActiveControlName = DirectCast(sender, Button).Name                       ' Save the button name which was used to call the popup

        g_frmPopup.PopupLocations(Me, txtASK_SourceLocation, g_UserProfile.Warehouse)

    End Sub

    Private Sub btnAS_SourceLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAS_SourceLocation.Click

        m_LastActiveControlName = DirectCast(sender, Button).Name                       ' Save the button name which was used to call the popup

        g_frmPopup.PopupLocations(Me, txtAS_SourceLocation, g_UserProfile.Warehouse)

    End Sub

    Private Sub btnAP_SourcePalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAP_SourcePalletNo.Click

        m_LastActiveControlName = DirectCast(sender, Button).Name       ' Save the button name which was used to call the popup

        '----- START OF CHANGES -----
        If txtAP_SourceLocation.Text <> "" Then
            ' The location is re-validated only when the text differs from the last looked-up
            ' source location. With an empty box no popup opens.
            If txtAP_SourceLocation.Text <> m_SourceLocation.Location Then
                If ValidateSourceLocation(txtAP_SourceLocation) < 0 Then
                    Exit Sub
                End If
            End If
        Else
            Exit Sub
        End If
        '----- START OF CHANGES -----

        g_frmPopup.PopupLocationPallets(Me, txtAP_SourcePalletNo, "", g_UserProfile.Warehouse, m_SourceLocation.Location, Nothing)

    End Sub

    Private Sub btnASK_SourcePalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnASK_SourcePalletNo.Click

        m_LastActiveControlName = DirectCast(sender, Button).Name                       ' Save the button name which was used to call the popup

        '----- START OF CHANGES -----
        If txtASK_SourceLocation.Text = "" Or txtASK_SourceLocation.Text <> m_SourceLocation.Location Then
            If ValidateSourceLocation(txtASK_SourceLocation) < 0 Then
                Exit Sub
            End If
        End If
        '----- START OF CHANGES -----

        g_frmPopup.PopupLocationPallets(Me, txtASK_SourcePalletNo, "", g_UserProfile.Warehouse, m_SourceLocation.Location, txtASK_Client)

    End Sub

    Private Sub txtAP_SourceLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAP_SourceLocation.KeyUp
        If e.KeyCode <> Keys.Enter Then Return
        ProcessText2(txtAP_SourceLocation)
        ' This runs whenever any source location was looked up before, even if the text is
        ' unchanged. It runs before the new text is validated, so a rejected entry still clears
        ' the pallet number and list.
        If m_SourceLocation.Location <> "" Then             ' Location changed. So clear pallet list.
            txtAP_SourcePalletNo.Text = ""
            lvwAP_ListView.Items.Clear()
        End If
        ' Focus moves to the pallet box only on a valid location. ValidateSourceLocation has
        ' already moved focus back on failure.
        If ValidateSourceLocation(txtAP_SourceLocation) = 0 Then
            DuplicateSourceLocation(txtAP_SourceLocation)
            SetFocusTextbox(txtAP_SourcePalletNo)
        End If
    End Sub

    ''' <summary>
    ''' Return codes: 0 valid, -1 not found (no check digits in use), -2 not found with or without
    ''' check digit, -3 empty box, -4 MOBILE zone, -5 not AVAIL. m_DestinationLocation keeps
    ''' whatever was last looked up, including a location that is then rejected.
    ''' </summary>
    Private Function ValidateDestLocation(ByRef InLocationTextbox As TextBox) As Integer

        If InLocationTextbox.Text <> "" Then
            ' With check digits on, the text is first read as location plus check digit, then as a
            ' bare location. Either form is accepted.
            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                m_DestinationLocation.Warehouse = g_UserProfile.Warehouse
                m_DestinationLocation.LocationWithCheckdigit = InLocationTextbox.Text
                If Not m_DestinationLocation.LocationExists Then          ' Try again without checkdigit
                    m_DestinationLocation.Warehouse = g_UserProfile.Warehouse
                    m_DestinationLocation.Location = InLocationTextbox.Text
                    If Not m_DestinationLocation.LocationExists Then
                        Sound_Error()
                        ErrorMsgBox("Incorrect checkdigit or invalid destination location specified.", Me.Text)
                        SetFocusTextbox(InLocationTextbox, False)
                        Return -2
                    End If
                Else
                    ' The box is rewritten to the bare location so later text comparisons against
                    ' m_DestinationLocation.Location match.
                    InLocationTextbox.Text = m_DestinationLocation.Location
                End If
            Else
                m_DestinationLocation.Warehouse = g_UserProfile.Warehouse
                m_DestinationLocation.Location = InLocationTextbox.Text
                If Not m_DestinationLocation.LocationExists Then
                    Sound_Error()
                    ErrorMsgBox("Location " & InLocationTextbox.Text & " is invalid.", Me.Text)
                    SetFocusTextbox(InLocationTextbox, False)
                    Return -1
                End If
            End If
        Else
            Sound_Error()
            ErrorMsgBox("Please specify Destination Location.", Me.Text)
            SetFocusTextbox(InLocationTextbox, False)
            Return -3
        End If

        ' The zone and status checks only run once a location has been found.
        If m_DestinationLocation.ZoneType = "MOBILE" Then
            Sound_Error()
            ErrorMsgBox("Destination Location " & InLocationTextbox.Text & " cannot be of Zone Type MOBILE.", Me.Text)
            SetFocusTextbox(InLocationTextbox, False)
            Return -4
        ElseIf m_DestinationLocation.AvailStatus <> "AVAIL" Then
            Sound_Error()
            ErrorMsgBox("Destination Location " & InLocationTextbox.Text & " must be in AVAIL status (currently " & m_DestinationLocation.AvailStatus & ").", Me.Text)
            SetFocusTextbox(InLocationTextbox, False)
            Return -5
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Return codes: 0 valid, -1 not found (no check digits in use), -2 not found with or without
    ''' check digit, -3 empty box, -4 MOBILE zone. Unlike the destination check, there is no AVAIL
    ''' status test here. m_SourceLocation is shared by every page and is overwritten by each
    ''' lookup, including lookups that fail.
    ''' </summary>
    Private Function ValidateSourceLocation(ByRef InLocationTextbox As TextBox) As Integer

        If InLocationTextbox.Text <> "" Then
            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                m_SourceLocation.Warehouse = g_UserProfile.Warehouse
                m_SourceLocation.LocationWithCheckdigit = InLocationTextbox.Text
                If Not m_SourceLocation.LocationExists Then               ' Try again without checkdigit
                    m_SourceLocation.Warehouse = g_UserProfile.Warehouse
                    m_SourceLocation.Location = InLocationTextbox.Text
                    If Not m_SourceLocation.LocationExists Then
                        Sound_Error()
                        ErrorMsgBox("Incorrect checkdigit or invalid source location specified.", Me.Text)
                        SetFocusTextbox(InLocationTextbox, False)
                        Return -2
                    End If
                Else
                    ' The box is rewritten to the bare location so the "text <>
                    ' m_SourceLocation.Location" tests in the pallet popups match and skip
                    ' re-validation.
                    InLocationTextbox.Text = m_SourceLocation.Location
                End If
            Else
                m_SourceLocation.Warehouse = g_UserProfile.Warehouse
                m_SourceLocation.Location = InLocationTextbox.Text
                If Not m_SourceLocation.LocationExists Then
                    Sound_Error()
                    ErrorMsgBox("Location " & InLocationTextbox.Text & " is invalid.", Me.Text)
                    SetFocusTextbox(InLocationTextbox, False)
                    Return -1
                End If
            End If
        Else
            Sound_Error()
            ErrorMsgBox("Please specify Source Location.", Me.Text)
            SetFocusTextbox(InLocationTextbox, False)
            Return -3
        End If

        If m_SourceLocation.ZoneType = "MOBILE" Then
            Sound_Error()
            ErrorMsgBox("Source Location " & InLocationTextbox.Text & " cannot be of Zone Type MOBILE.", Me.Text)
            SetFocusTextbox(InLocationTextbox, False)
            Return -4
        Else
            Return 0
        End If

    End Function

#End Region

End Class
