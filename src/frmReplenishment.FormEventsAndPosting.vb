' Runs a handheld replenishment screen split across tab pages: a header page for the client, a
' location-from page, a location-to page that posts the move, a serial page and a history page.
' The two soft-key menu items change caption and action with the selected tab, and SwitchTabPage
' keeps m_CurrentTabControlPage and m_PreviousTabControlPage in step so Back can return to the
' earlier page. Posting reads the row that m_LTD_GridPos selects in lvwLTD_Listview and sends the
' quantity to the stored procedure rf3_replenish_qty_to_pickface. On success a history row is
' added, then the posted row is removed, and the screen moves to the next step or ends the
' replenishment once both detail lists are empty. Popups return through the Activated event, which
' uses m_LastActiveControlName, recorded before the popup opened, to decide which result to apply.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Text

Partial Public Class frmReplenishment
    Inherits WMS_RF3_ControlLibrary.CSForm

    ' ********************************************************
    '   Event: frmPicking - Activate
    ' ********************************************************
    Private Sub frmPicking_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' If we come back from the menu thru ESC key, then set
        '   the focus back to the last control that had the focus

        If m_LastActiveControlName <> "" Then

            ' Activated fires whenever the form regains focus, including when a popup closes, so
            ' the control name recorded before the popup decides which popup result is consumed
            ' here.
            Select Case (m_LastActiveControlName)
                Case "btnH_Client"
                    ' The name is cleared before the result is processed, so a later reactivation
                    ' cannot apply the same popup result a second time.
                    m_LastActiveControlName = ""
                    ' A True result from the client helper clears the header status text; the
                    ' status is then refreshed whatever the helper returned.
                    If modUI.Process_frm_Activated_btnClient(txtH_Client, txtH_Client, m_ClientInfo, Me) = True Then
                        ClearHeaderPage()
                    End If
                    RefreshReplenishmentStatus()
                Case "btnLT_UOM"
                    m_LastActiveControlName = ""
                    ' The UOM is copied only when the popup reports a confirmed selection that
                    ' differs from the current text, so cancelling the popup leaves the typed UOM
                    ' as it was.
                    If g_frmPopup.IsSelected = True Then
                        If g_frmPopup.SelectedResult <> txtLT_UOM.Text Then
                            txtLT_UOM.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    ' The focus target is only stored in g_FocusControl here rather than set
                    ' directly: an empty quantity takes focus first, otherwise the UOM field gets
                    ' it back.
                    If txtLT_ActualQty.Text = "" Then
                        g_FocusControl = txtLT_ActualQty
                    Else
                        g_FocusControl = txtLT_UOM
                    End If
            End Select

            ' This also resets names that match neither case, so an unknown name cannot linger
            ' into the next activation.
            m_LastActiveControlName = ""
        End If
    End Sub

    ' ********************************************************
    '   Event: frmPicking - Closing
    ' ********************************************************
    Private Sub frmPicking_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The shared helper receives the CancelEventArgs, so it can stop the form from closing.
        modUI.ClosingForm(Me, e)
    End Sub

    ' *******************************************************
    '   Event: frmPicking - Load
    ' *******************************************************
    Private Sub frmReplenishment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Adjust the form size for the device's screen
        modUI.InitFormSize(Me)

        ' Load the mainMenu object and custom labels
        modUI.InitMainMenu1(Me.mainMenu1, PanelA, PanelB)

        ' Set the ESC key
        txtH_Client.EscCodeEnabled = modGlobalVariables.g_DeviceInfo.EscCodeEnabled
        ' The header, location-from, location-to and serial textboxes all take the same
        ' device-wide ESC setting; any new input textbox on this form needs the same assignment.
        txtLF_LocationFrom.EscCodeEnabled = modGlobalVariables.g_DeviceInfo.EscCodeEnabled
        txtLF_InputText.EscCodeEnabled = modGlobalVariables.g_DeviceInfo.EscCodeEnabled
        txtLT_LocationTo.EscCodeEnabled = modGlobalVariables.g_DeviceInfo.EscCodeEnabled
        txtLT_InputText.EscCodeEnabled = modGlobalVariables.g_DeviceInfo.EscCodeEnabled

        txtS_SerialNo.EscCodeEnabled = modGlobalVariables.g_DeviceInfo.EscCodeEnabled

        ' The grids must get their columns before any rows are loaded, because later code reads
        ' sub-items by position within these column layouts.
        InitListView()
        InitTabCaptions() ' Remove Alerts

        lblLFD_ItemDescription.Text = ""
        lblLTD_ItemDescription.Text = ""

        ' On load both soft keys show Clear and Get and are enabled; the first tab switch replaces
        ' these with the captions for that tab.
        MenuItem1.Text = modUI.ML_Text("Clear")
        MenuItem2.Text = modUI.ML_Text("Get")

        MenuItem1.Enabled = True
        MenuItem2.Enabled = True

        modUI.Process_frm_Load_ClientValidation(txtH_Client, m_ClientInfo)

        ' The status is refreshed after the client is validated, and again after a client is
        ' chosen from the popup in Activated.
        RefreshReplenishmentStatus()

        btnH_End.Enabled = False

        If clsDebugInfo.DebugEnabled = True Then
        End If

        modUI.ML_InitCaptions(Me)

    End Sub

    ' *******************************************************
    '   Event: frmPicking - Closed
    ' *******************************************************
    Private Sub frmPicking_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' On the Compact Framework a form with MinimizeBox False shows an OK button that closes
        ' it, so the shared close helper runs only for that style of form.
        If Me.MinimizeBox = False Then modUI.CloseForm(Me)
    End Sub

    ' *******************************************************
    '   Subroutine: InitListView
    '   Usage:      Call from Form_Load
    '   Purpose:    Initializes the listview for the gridview
    ' *******************************************************
    Private Sub InitListView()
        ' The from-list and to-list grids have the same 17 columns, except that Loc From and Loc
        ' To swap between positions 2 and 6; Row_ID at position 1 holds the row id that the
        ' posting functions convert to Int32 and send as @smr_row_id.
        With lvwLFD_Listview
            With .Columns
                .Add(modUI.LV_GridColumnHeader("#", 2, ""))
                .Add(modUI.LV_GridColumnHeader("Row_ID", 0, ""))
                .Add(modUI.LV_GridColumnHeader("Loc From", 9, ""))
                .Add(modUI.LV_GridColumnHeader("Item No", 9, ""))
                .Add(modUI.LV_GridColumnHeader("Qty", -1, ""))
                .Add(modUI.LV_GridColumnHeader("UOM", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Loc To", -1, ""))
                .Add(modUI.LV_GridColumnHeader("WO #", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Ser Flag", 0, ""))
                .Add(modUI.LV_GridColumnHeader("Item Desc", -1, ""))
                .Add(modUI.LV_GridColumnHeader("RecNum", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Grade", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Lot No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Batch No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Size", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Color", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Class", -1, ""))
            End With

            .FullRowSelect = True
            .View = View.Details
        End With

        ' UpdateTrxHistory reads this grid by position (2 Loc To, 3 Item No, 4 Qty, 5 UOM, 6 Loc
        ' From, 7 WO #, 9 Item Desc), so reordering these columns changes what the history shows.
        With lvwLTD_Listview
            With .Columns
                .Add(modUI.LV_GridColumnHeader("#", 2, ""))
                .Add(modUI.LV_GridColumnHeader("Row_ID", 0, ""))
                .Add(modUI.LV_GridColumnHeader("Loc To", 9, ""))
                .Add(modUI.LV_GridColumnHeader("Item No", 9, ""))
                .Add(modUI.LV_GridColumnHeader("Qty", -1, ""))
                .Add(modUI.LV_GridColumnHeader("UOM", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Loc From", -1, ""))
                .Add(modUI.LV_GridColumnHeader("WO #", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Ser Flag", 0, ""))
                .Add(modUI.LV_GridColumnHeader("Item Desc", -1, ""))
                .Add(modUI.LV_GridColumnHeader("RecNum", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Grade", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Lot No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Batch No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Size", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Color", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Class", -1, ""))
            End With

            .FullRowSelect = True
            .View = View.Details
        End With

        ' Each serial row's Text is what RF3_REPLENISH_SERIALS_TO_PICKFACE joins into its list
        ' parameter.
        With lvwS_Listview
            With .Columns
                .Add(modUI.LV_GridColumnHeader("Serial No", -1, ""))
            End With

            .FullRowSelect = True
            .View = View.Details
        End With

        ' These ten columns match, in order, the text and sub-items that UpdateTrxHistory adds for
        ' each posted row.
        With lvwHIST_ListView
            With .Columns
                .Add(modUI.LV_GridColumnHeader("#", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Loc From", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Loc To", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item No", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Qty WO", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Qty Actual", -1, ""))
                .Add(modUI.LV_GridColumnHeader("UOM", -1, ""))
                .Add(modUI.LV_GridColumnHeader("WO #", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Item Desc", -1, ""))
                .Add(modUI.LV_GridColumnHeader("Time", -1, ""))
            End With

            .FullRowSelect = True
            .View = View.Details
        End With
    End Sub

    ' *******************************************************
    '   Subroutine: InitTabCaptions
    '   Usage:      Call from Form_Load
    '   Purpose:    Initializes the Tabpages' captions
    ' *******************************************************
    Private Sub InitTabCaptions()
        Dim p As TabPage
        ' The counter starts at -1, so the first page is counted as 0; with ten pages, for
        ' example, pages 5 to 9 lose their captions and pages 0 to 4 keep theirs.
        Dim icount As Int32 = -1

        For Each p In TabControl1.TabPages
            icount = icount + 1
            ' SwitchTabPage also refuses any target above 4, so only the five captioned pages can
            ' be selected.
            If icount > 4 Then
                p.Text = ""
            End If
        Next
    End Sub

    Private Sub ClearHeaderPage()
        txtH_Status.Text = ""
    End Sub

    Private Sub ShowAcknowledgeCheckbox(ByRef InCheckBox As CheckBox)
        ' The box is shown unchecked on a red background, so the user must tick it explicitly.
        InCheckBox.Checked = False
        InCheckBox.BackColor = Color.Red
        InCheckBox.Visible = True
    End Sub

    ' ****************************************************************************************
    '   Event click:  Get Client
    ' ****************************************************************************************
    Private Sub btnH_Client_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Client.Click
        ' Recording the button name lets Activated apply the client popup's result when the form
        ' regains focus.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_Client, g_UserProfile.UserID, "R")
    End Sub

    ' *******************************************************
    '   Event: TabControl1
    ' *******************************************************
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' False is passed because the user has already changed the tab; SwitchTabPage then only
        ' updates menus and focus and records the current page, leaving m_PreviousTabControlPage
        ' alone.
        SwitchTabPage(TabControl1.SelectedIndex, False)
    End Sub

    ' ********************************************************
    '   Subroutine: SwitchTabPage
    ' ********************************************************
    Private Function SwitchTabPage(ByVal InTargetTabPage As Int32, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Int32
        ' Setting SelectedIndex back to the previous page raises SelectedIndexChanged again, and
        ' that nested call updates the menus for the page that is restored.
        If InTargetTabPage > 4 Then
            TabControl1.SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage
            Exit Function
        End If

        ' Each page sets both soft-key captions and their enabled state; only page 2 enables the
        ' second key (Move), which MenuItem2_Click turns into a post.
        Select Case InTargetTabPage
            Case 0
                ' Clear the Buttons
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False
            Case 1
                MenuItem1.Text = modUI.ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False

                ' Focus goes to the first empty field, so a partly entered page resumes where the
                ' user stopped.
                If txtLF_LocationFrom.Text = "" Then
                    modUI.SetFocusTextbox(txtLF_LocationFrom, False)
                Else
                    modUI.SetFocusTextbox(txtLF_InputText, False)
                End If
            Case 2
                MenuItem1.Text = modUI.ML_Text("Clear")
                MenuItem2.Text = "Move"
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

                ' For example, with a location entered but no input text, focus goes to the input
                ' text; with both filled, it goes to the actual quantity.
                If txtLT_LocationTo.Text = "" Then
                    modUI.SetFocusTextbox(txtLT_LocationTo, False)
                Else
                    If txtLT_InputText.Text = "" Then
                        modUI.SetFocusTextbox(txtLT_InputText, False)
                    Else
                        modUI.SetFocusTextbox(txtLT_ActualQty, False)
                    End If
                End If
            Case 3
                ' Clear the Buttons
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False

                ' The serial page disables both soft keys and always puts focus on the serial
                ' number field.
                modUI.SetFocusTextbox(txtS_SerialNo, False)
            Case 4
                MenuItem1.Text = modUI.ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
            Case 6, 7, 8, 9
                MenuItem1.Text = modUI.ML_Text("Header")
                MenuItem2.Text = modUI.ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
            Case Else
        End Select

        ' Only programmatic switches store the previous page and set the index. The previous page
        ' is saved first because setting SelectedIndex raises SelectedIndexChanged, whose nested
        ' call overwrites m_CurrentTabControlPage.
        If InSetSelectedIndexFlag = True Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If

        ' The current page is read back from the control rather than taken from the argument, so
        ' it matches the tab that is really shown.
        m_CurrentTabControlPage = TabControl1.SelectedIndex
    End Function

    ' ****************************************************************************
    '   Event: btnH_Get
    ' ****************************************************************************
    Private Sub btnH_Get_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Get.Click

    End Sub

    ' ****************************************************************************
    '   Event: btnH_Clear
    ' ****************************************************************************
    Private Sub btnH_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Clear.Click

    End Sub

    ' ****************************************************************************
    '   Function: RF3_REPLENISH_QTY_TO_PICKFACE
    ' ****************************************************************************
    Private Function RF3_REPLENISH_QTY_TO_PICKFACE(ByVal InActualQty As Decimal, _
                                             ByRef OutSQLStatus As String, _
                                             ByRef OutSQLMsg As String) As Int32

        ' The command is handed to TestConnection before any parameter is added; this method
        ' assigns no connection itself, and ExecuteNonQuery below relies on the command being
        ' usable by then.
        Dim mySQLConn As New SqlCommand
        Dim myDataReader As SqlDataReader = Nothing
        Dim returnValue As Int32
        Dim lTrxID As Int32

        modSQL2K.TestConnection(mySQLConn)
        modUI.ShowWaitCursor()

        ' m_LTD_GridPos must index an existing row in lvwLTD_Listview whose Row_ID sub-item holds
        ' an integer; that id identifies the row being posted.
        lTrxID = CType(lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(1).Text, Int32)
        With mySQLConn
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_replenish_qty_to_pickface"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            ' The output parameters are sized 50 and 255 characters; whatever the procedure
            ' returns in them is passed back to the caller as text.
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@smr_row_id", CType(lTrxID, Int32)))
            .Parameters.Add(New SqlParameter("@actual_qty", CType(InActualQty, Decimal)))
            ' The procedure's return code comes back through this parameter, and ReplenishItemQty
            ' treats any value other than 0 as a failure.
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
            Try
                .ExecuteNonQuery()
                ' Output values are read only after ExecuteNonQuery has finished.
                OutSQLStatus = .Parameters("@sqlstatus").Value.ToString
                OutSQLMsg = .Parameters("@sqlmsg").Value.ToString
                returnValue = CType(.Parameters("RETURN_VALUE").Value, Int32)
            Catch mySQLException As SqlException
                ' Database errors give -999 and any other exception gives -998; the same code goes
                ' into the status text, and both are non-zero, so the caller sees a failure and
                ' shows OutSQLMsg.
                OutSQLStatus = CStr(-999)
                OutSQLMsg = modUI.ExceptionMessage("SQL Exception", mySQLException, mySQLConn)
                returnValue = -999
            Catch myException As Exception
                OutSQLStatus = CStr(-998)
                OutSQLMsg = modUI.ExceptionMessage("Visual Basic error", myException)
                returnValue = -998
            End Try
        End With
        ' The wait cursor is hidden after the Try block, so it is hidden both on success and when
        ' an exception has been caught.
        modUI.HideWaitCursor()
        Return returnValue

    End Function

    ' ****************************************************************************
    '   Function: RF3_REPLENISH_SERIALS_TO_PICKFACE
    ' ****************************************************************************
    Private Function RF3_REPLENISH_SERIALS_TO_PICKFACE(ByRef OutSQLStatus As String, _
                                             ByRef OutSQLMsg As String) As Int32

        Dim mySQLConn As New SqlCommand
        Dim myDataReader As SqlDataReader = Nothing
        Dim i As Int32
        Dim returnValue As Int32
        Dim lTrxID As Int32

        modSQL2K.TestConnection(mySQLConn)
        modUI.ShowWaitCursor()

        ' The row id comes from the same LTD row as in the quantity post, so m_LTD_GridPos must
        ' point at the row whose serials are being moved.
        lTrxID = CType(lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(1).Text, Int32)
        Dim sList As New StringBuilder
        ' Each serial is followed by a pipe and the final pipe is then removed; for example "A"
        ' and "B" become "A|B". At least one serial must be listed before this is called.
        For i = 0 To lvwS_Listview.Items.Count - 1
            sList.Append(lvwS_Listview.Items(i).Text)
            sList.Append("|")
        Next
        sList.Remove(sList.Length - 1, 1)
        Dim serialList As String = sList.ToString()
        With mySQLConn
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_replenish_serials_to_pickface"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@smr_row_id", CType(lTrxID, Int32)))
            ' The whole list travels as a single string parameter rather than as one call per
            ' serial.
            .Parameters.Add(New SqlParameter("@serial_no_list", serialList))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
            Try
                .ExecuteNonQuery()
                OutSQLStatus = .Parameters("@sqlstatus").Value.ToString
                OutSQLMsg = .Parameters("@sqlmsg").Value.ToString
                returnValue = CType(.Parameters("RETURN_VALUE").Value, Int32)

            Catch mySQLException As SqlException
                OutSQLStatus = CStr(-999)
                OutSQLMsg = modUI.ExceptionMessage("SQL Exception", mySQLException, mySQLConn)
                returnValue = -999
            Catch myException As Exception
                OutSQLStatus = CStr(-998)
                OutSQLMsg = modUI.ExceptionMessage("Visual Basic error", myException)
                returnValue = -998
            End Try
        End With
        modUI.HideWaitCursor()
        Return returnValue

    End Function

    ' *******************************************************
    '   Event: MenuItem2 - Get/Replenish button
    ' *******************************************************
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' The second soft key posts only on the location-to page; on pages 0 and 1 it does
        ' nothing.
        Select Case TabControl1.SelectedIndex
            Case 0

            Case 1

            Case 2
                ReplenishItemQty()
            ' hidden tabs
            Case 6, 7, 8, 9
                SwitchTabPage(m_PreviousTabControlPage, True)
        End Select
    End Sub

    ' *******************************************************
    '   Event: MenuItem1 - Clear/Back button
    ' *******************************************************
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Select Case TabControl1.SelectedIndex
            Case 0

            Case 1
                ' Clearing the from page returns focus to its first field, ready for the next
                ' scan.
                ClearLocationFromPage()
                modUI.SetFocusTextbox(txtLF_LocationFrom, False)

            Case 2

                ' Clearing the to page also empties the serial page, and focus returns to the
                ' location-to field.
                txtLT_InputText.Text = ""
                ClearLocationToPage()
                ClearSerialsPage()
                modUI.SetFocusTextbox(txtLT_LocationTo, False)

            Case 4
                ClearTrxHistory()
        End Select
    End Sub

    Private Sub btnA1_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' SwitchTabPage records the page being left as the new previous page, so pressing Back
        ' twice moves between the same two pages.
        SwitchTabPage(m_PreviousTabControlPage, True)
    End Sub

    Private Sub btnA1_Header_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The current page is stored before jumping to the header so that Back can return to it.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(0, True)
    End Sub

    Private Sub btnA2_Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_PreviousTabControlPage = m_CurrentTabControlPage
    End Sub

    Private Sub btnA2_Trx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_PreviousTabControlPage = m_CurrentTabControlPage
    End Sub

    Private Sub UpdateTrxHistory(ByVal InActualQty As String)

        Dim objList As ListViewItem

        objList = New ListViewItem
        With objList
            ' The number is the row count plus one and new rows go to the top, so if two rows
            ' exist the new row is numbered 3 and shown first.
            .Text = (lvwHIST_ListView.Items.Count + 1).ToString
            ' Every value is read from the LTD row at m_LTD_GridPos, so this must run before that
            ' row is removed from the grid.
            .SubItems.Add(lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(6).Text)        ' Loc From
            .SubItems.Add(lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(2).Text)        ' Loc To
            .SubItems.Add(lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(3).Text)        ' Item no
            .SubItems.Add(lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(4).Text)        ' Qty WO
            ' The quantity written here is the value passed in by the caller, shown next to the
            ' UOM taken from the posted row.
            .SubItems.Add(InActualQty)                                                  ' Qty
            .SubItems.Add(lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(5).Text)        ' UOM
            .SubItems.Add(lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(7).Text)        ' WO #
            .SubItems.Add(lvwLTD_Listview.Items(m_LTD_GridPos).SubItems(9).Text)        ' Item Desc
            ' Only a 24-hour time of day is recorded, with no date.
            .SubItems.Add(Format(Now(), "HH:mm:ss"))
        End With
        lvwHIST_ListView.Items.Insert(0, objList)
    End Sub

    ' ****************************************************************************************
    '   ReplenishItemQty
    ' ****************************************************************************************
    Private Function ReplenishItemQty() As Boolean
        Dim sOutStatus As String
        Dim sOutMsg As String
        Dim QtyConverted As Decimal

        ' The checks run in order (UOM present, quantity present, quantity numeric); each failure
        ' sounds an error, shows a message, moves focus to the field at fault and exits without
        ' posting.
        If txtLT_UOM.Text = "" Then
            ' ***** ERROR *****
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Please specify a valid UOM.", Me.Text)

            modUI.SetFocusTextbox(txtLT_UOM, False)
            Exit Function
        End If

        If txtLT_ActualQty.Text = "" Then
            ' ***** ERROR *****
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Please input Qty in units of " + lblLT_WOUOM.Text, Me.Text)
            modUI.SetFocusTextbox(txtLT_ActualQty, False)
            Exit Function
        End If

        If Not IsValidNumeric(txtLT_ActualQty.Text) Then
            ' ***** ERROR *****
            modSound.Sound_Error()
            modUI.ErrorMsgBox(txtLT_ActualQty.Text + " is not numeric!", Me.Text)
            modUI.SetFocusTextbox(txtLT_ActualQty, True)
            Exit Function
        End If

        ' ***** IMPORTANT *****
        ' Convert the actual Qty into Lowest UOM
        ' Default conversion scale is the WO UOM in Base UOM
        QtyConverted = DecimalValue(txtLT_ActualQty.Text)

        ' Process conversion if the WO UOM is not the Base UOM, else pass the Qty as is
        If txtLT_UOM.Text <> lblLT_WOUOM.Text Then
            ' The quantity is converted only when the entered UOM differs from the WO UOM label;
            ' for example, entering 2 in the WO UOM sends 2 unchanged.
            QtyConverted = LowestUOMQty(txtH_Client.Text, m_LTD_ItemNo, txtLT_UOM.Text, QtyConverted, "")
        End If

        sOutMsg = ""
        sOutStatus = ""
        Dim ReturnValue As Int32 = -999
        ReturnValue = RF3_REPLENISH_QTY_TO_PICKFACE(QtyConverted, sOutStatus, sOutMsg)
        ' Any non-zero code, including -999 and -998 from caught exceptions, leaves all fields and
        ' the LTD row in place so the user can correct the entry and post again.
        If ReturnValue <> 0 Then
            ' ***** ERROR *****
            modSound.Sound_Error()
            modUI.ErrorMsgBox(sOutMsg, Me.Text)

            modUI.SetFocusTextbox(txtLT_ActualQty, False)
            Exit Function
        End If

        ' Else successful, then proceed
        UpdateTrxHistory(CStr(QtyConverted))

        ' The history row is added before the LTD row is removed, because UpdateTrxHistory reads
        ' that row through m_LTD_GridPos.
        modSound.Sound_OK()

        ' Clear the fields
        txtLT_LocationTo.Text = ""
        txtLT_InputText.Text = ""
        txtLT_WOQty.Text = ""
        txtLT_ActualQty.Text = ""
        ' Remove the record from the LTD
        lvwLTD_Listview.Items.RemoveAt(m_LTD_GridPos)
        lblLTD_ItemDescription.Text = ""

        ' Set to detail for next pick
        If lvwLTD_Listview.Items.Count = 0 Then
            ' There are three outcomes: both lists empty completes the replenishment and returns
            ' to the header page; an empty to-list with rows still in the from-list goes back to
            ' page 1 for the next from-location; otherwise the user stays on page 2 for the next
            ' location-to.
            If lvwLFD_Listview.Items.Count = 0 Then
                modUI.InfoMsgBox("Replenishment completed.", Me.Text)
                m_TrxState = TrxStateEnum.Completed
                ClearLocationFromPage()
                EndReplenishment()
                ClearHeaderPage()
                SwitchTabPage(0, True)

                Return False
            Else
                SwitchTabPage(1, True)
                modUI.SetFocusTextbox(txtLF_LocationFrom, False)
            End If
        Else
            modUI.SetFocusTextbox(txtLT_LocationTo, False)
        End If
    End Function


    ' *******************************************************
    '   Event: txtH_Client
    ' ********************************************************
    Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_Client.KeyUp
        ' Bold is turned off on every key release, not only on Enter.
        modUI.BoldOff(txtH_Client)

        If e.KeyCode = Keys.Enter Then
            ' The text is processed before the client helper runs, so the helper validates the
            ' processed text.
            modUI_EscCode.ProcessText2(txtH_Client)
            modUI.Process_txtClient_KeyUp_Event(txtH_Client, txtH_Client, m_ClientInfo, Me)
        End If

    End Sub

End Class
