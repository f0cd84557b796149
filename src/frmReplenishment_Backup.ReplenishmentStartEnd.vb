' Drives a hand-held replenishment workflow and a scan page for item serials on one form.
' Refreshing runs a stored procedure that fills m_ReplenishmentTasksAll and shows a pending count.
' Starting needs that list to be non-empty: it reserves a free mobile location, sets m_TrxState to
' InTrxFromState and asks for assigned tasks, then shows the first line on the Location From page.
' MoveToMobilePallet then moves each line's stock to the mobile location. In normal mode it sends
' the user to the Location To page; in multi mode it walks m_PtrFrom through the assigned lines
' first. Ending is refused unless m_TrxState is Completed.
Option Explicit On 

Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary

Partial Public Class frmReplenishment_Backup
    Inherits CSForm

#Region "Trx Item Serial Page"

    ''' <summary>
    ''' The checks run as one ElseIf chain, so the first failure stops the click and returns focus
    ''' to the bad field. When picking by WO with PickByWOAllowBlankLocationFlag "Y", the matching
    ''' branch ends the chain, which skips the blank-location check, the match against
    ''' m_PickupLocation and the Pallet From check.
    ''' </summary>
    Private Sub btnTIS_StartScan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTIS_StartScan.Click
        '--------------------------------------------------------------------------------
        ' Scan Button has been tapped.
        '
        ' PRE-CONDITIONS
        '   lvwD_ListviewPrivate     has list of stock movements
        '--------------------------------------------------------------------------------

        ' Ensure Pick to Pallet is selected
        If cboTIS_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Despatch Pallet No must be specified.", Me.Text)
            cboTIS_PackPalletNo.Focus()
            Exit Sub
        ElseIf rbH_PickByWO.Checked And _
               m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y" Then
            ' Skip Location From checking 
            ' if SystemControl.PickByWOAllowBlankLocation
            ' and is PickByWO

        ElseIf txtTIS_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location From must be specified.", Me.Text)
            Call SetFocusTextbox(txtTIS_Location, False)
            Exit Sub

            ' Ensure scanned location matches hidden static variable m_PickupLocation

        ElseIf InStr(txtTIS_Location.Text, m_PickupLocation.Location) = 0 Then
            Sound_Error()
            ErrorMsgBox("Please re-validate Location From.", Me.Text)
            Call SetFocusTextbox(txtTIS_Location, False)
            Exit Sub

        ElseIf txtTIS_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet From must be specified.", Me.Text)
            Call SetFocusTextbox(txtTIS_PalletNo, False)
            Exit Sub
        End If

        ' Checked only after the header fields pass, so an empty pick list is reported last.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("There is no line items to pick.", Me.Text)
            Exit Sub
        End If

        ' Enabling the scan panel and locking the pallet, location and pallet fields keeps the
        ' scan context fixed while items are scanned. ResetTrxItemSerialPage undoes each of these
        ' changes.
        Panel_TIS.Enabled = True
        ' Set Action Mode to Normal 
        cboTIS_ActionMode.SelectedIndex = 0

        ' Clear last scan
        lvwTIS_Listview.Items.Clear()
        txtTIS_ItemNo.Text = ""
        txtTIS_SerialNo.Text = ""
        txtTIS_ScanQtyTotal.Text = ""

        ' Disable Changing of Location
        cboTIS_PackPalletNo.Enabled = False
        txtTIS_Location.ReadOnly = True
        txtTIS_PalletNo.ReadOnly = True

        ' Manage Scan Buttons
        btnTIS_StartScan.Enabled = False
        btnTIS_AbortScan.Enabled = True
        btnTIS_PostTrx.Enabled = True

        ' Set focus to Item No
        Call SetFocusTextbox(txtTIS_ItemNo, False)
    End Sub

    ''' <summary>
    ''' Aborting keeps none of the scanned lines; the reset clears the list.
    ''' </summary>
    Private Sub btnTIS_AbortScan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTIS_AbortScan.Click
        Call ResetTrxItemSerialPage()
    End Sub

    ''' <summary>
    ''' Puts back the state the page had before Start Scan: header fields editable, scan fields and
    ''' list cleared, action mode back at index 0, panel disabled, and Start as the only enabled
    ''' scan button.
    ''' </summary>
    Private Sub ResetTrxItemSerialPage()
        cboTIS_PackPalletNo.Enabled = True
        txtTIS_Location.ReadOnly = False
        txtTIS_PalletNo.ReadOnly = False

        txtTIS_ItemNo.Text = ""
        txtTIS_SerialNo.Text = ""
        txtTIS_ScanQtyTotal.Text = ""

        lvwTIS_Listview.Items.Clear()
        ' Set Action Mode to Normal 
        cboTIS_ActionMode.SelectedIndex = 0

        Panel_TIS.Enabled = False
        btnTIS_StartScan.Enabled = True
        btnTIS_AbortScan.Enabled = False
        btnTIS_PostTrx.Enabled = False

    End Sub

    ''' <summary>
    ''' Each Enter key handler here only passes its own control to ProcessText2, which decides what
    ''' the scanned value means; other keys are ignored.
    ''' </summary>
    Private Sub cboTSK_PackPalletNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboTSK_PackPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call ProcessText2(cboTSK_PackPalletNo)
        End If
    End Sub

    Private Sub cboTIS_PackPalletNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboTIS_PackPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call ProcessText2(cboTIS_PackPalletNo)
        End If
    End Sub

    Private Sub txtTIS_Location_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTIS_Location.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call ProcessText2(txtTIS_Location)
        End If
    End Sub

    Private Sub txtTIS_PalletNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTIS_PalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call ProcessText2(txtTIS_PalletNo)
        End If
    End Sub

    Private Sub txtTIS_ItemNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTIS_ItemNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call ProcessText2(txtTIS_ItemNo)
        End If
    End Sub

    Private Sub txtTIS_SerialNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTIS_SerialNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call ProcessText2(txtTIS_SerialNo)
        End If
    End Sub

    ''' <summary>
    ''' The parameters are split over lines, but this follows the same Enter-to-ProcessText2 pattern
    ''' as the handlers above.
    ''' </summary>
    Private Sub txtU_CartonNo_KeyUp(ByVal sender As Object, _
                         ByVal e As KeyEventArgs) _
    Handles txtU_CartonNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call ProcessText2(txtU_CartonNo)
        End If
    End Sub

#End Region
#Region "Load Replenishment"

    Private Sub txtH_WONo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtH_WONo.TextChanged

    End Sub

    ''' <summary>
    ''' Calls rf3_replenish_get_pending_tasks for the header client and current user. Each returned
    ''' row becomes one clsStockMovements in m_ReplenishmentTasksAll. Three rows, for example, show
    ''' "3 pending" in txtH_Status. StartReplenishment reads this list, so it must run first.
    ''' </summary>
    Private Sub RefreshReplenishmentStatus()
        Dim objCommand As New SqlCommand
        Dim dtrData As SqlDataReader
        Dim thisTask As clsStockMovements
        Dim exp As Exception

        ' The command's connection is prepared by TestConnection before the reader opens.
        Call TestConnection(objCommand)
        Call ShowWaitCursor()

        With objCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_replenish_get_pending_tasks"
            .Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

            ' Cleared before the query so the count reflects only this refresh and not earlier
            ' results.
            m_ReplenishmentTasksAll.Clear()

            ' A failed query empties the list, reports the error and leaves the status blank.
            Try
                dtrData = .ExecuteReader()

                While dtrData.Read() = True
                    thisTask = New clsStockMovements
                    Call clsStockMovements.LoadFields(thisTask, dtrData)
                    m_ReplenishmentTasksAll.Add(thisTask)
                End While

                dtrData.Close()

            Catch exp
                m_ReplenishmentTasksAll.Clear()
                Call HideWaitCursor()
                Call Sound_Error()
                Call ErrorMsgBox("Error retrieving pending Replenishment tasks." & vbNewLine & vbNewLine & exp.Message, Me.Text)
                txtH_Status.Text = ""
                Exit Sub
            Finally
                ' dtrData is still Nothing if ExecuteReader threw, hence the check. Finally also
                ' runs after the Exit Sub in Catch, so a reader opened before an error in
                ' LoadFields is still closed.
                If Not dtrData Is Nothing Then
                    If Not dtrData.IsClosed Then
                        dtrData.Close()
                    End If
                End If
            End Try
        End With

        Call HideWaitCursor()

        ' A zero count after a successful query is shown as "No Pending Tasks" rather than "0
        ' pending".
        If m_ReplenishmentTasksAll.Count > 0 Then
            txtH_Status.Text = m_ReplenishmentTasksAll.Count.ToString() + " pending"
        Else
            txtH_Status.Text = "No Pending Tasks"
        End If

    End Sub

    Private Sub btnH_RefreshStatus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnH_RefreshStatus.Click
        Call RefreshReplenishmentStatus()
    End Sub

    ''' <summary>
    ''' A nonzero return code from GetUnallocatedMobileLocation ends the start before any state or
    ''' button changes. This leaves the header as it was, so the user can simply retry.
    ''' </summary>
    Private Sub StartReplenishment()
        Dim intRC As Integer
        Dim strMobileLocation As String = ""

        If m_ReplenishmentTasksAll.Count <= 0 Then
            Call Sound_Attention()
            Call InfoMsgBox("There are no Replenishment tasks pending.", Me.Text)
            Exit Sub
        End If

        intRC = m_MobileLocation.GetUnallocatedMobileLocation(txtH_Client.Text, g_UserProfile.Warehouse, strMobileLocation)
        If intRC <> 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("No free MOBILE locations in " & g_UserProfile.Warehouse & " for processing." & vbNewLine & vbNewLine & _
                "Please try again later.", Me.Text)
            Exit Sub
        End If

        ' The reserved location is kept in m_MobileLocation because MoveToMobilePallet later
        ' passes m_MobileLocation.Location as the target.
        m_MobileLocation.Warehouse = g_UserProfile.Warehouse
        m_MobileLocation.Location = strMobileLocation

        ' Only End stays usable once started. The failure paths in GetNextReplenishmentLinesPhase1
        ' restore Start and Refresh.
        btnH_RefreshStatus.Enabled = False
        btnH_Start.Enabled = False
        btnH_End.Enabled = True

        ' Us Mobile Pallet to replenish Pickface with stocks
        ' from non-Pickface. Move the stocks to the Pickface 
        ' immediately when detected a pallet.
        m_TrxState = TrxStateEnum.InTrxFromState
        ' Emptied so WO entries from an earlier run are not carried into this one.
        m_MobilePalletWOList.Clear()

        ' Switch to Replenish Location From page
        Call SwitchTabPage(1, True)

        Call GetNextReplenishmentLinesPhase1()


    End Sub


    Private Sub btnH_Start_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnH_Start.Click
        Call StartReplenishment()
    End Sub

    ''' <summary>
    ''' Picks the WO number in this order: first the user's current one from SP_RF3_GET_WO_NO with
    ''' "R", then the first pending task's wo_no, then a new one from SP_NEXT_WO_NO. The index 0
    ''' relies on StartReplenishment's non-empty check. The first assigned line then sets the
    ''' multi-replenish flag and SmartUOM mode before the Location From page is filled.
    ''' </summary>
    Private Sub GetNextReplenishmentLinesPhase1()

        m_WONo = SP_RF3_GET_WO_NO(g_UserProfile.UserID, "R")
        If m_WONo = "" Then
            m_WONo = m_ReplenishmentTasksAll(0).wo_no.ToString()

            If m_WONo = "" Then
                m_WONo = SP_NEXT_WO_NO(txtH_Client.Text)
            End If
        End If

        Dim strWONoAssignedTasks As String
        Dim strMessage As String
        Dim intRC As Integer

        strWONoAssignedTasks = ""
        strMessage = ""
        ' -999 is a starting value; any result other than 0 from the assignment call is treated as
        ' failure.
        intRC = -999

        intRC = RF3_REPLENISH_ASSIGN_TASKS_PHASE1(strWONoAssignedTasks, strMessage)

        ' Both failure branches undo StartReplenishment's UI changes. They set the state back to
        ' NotStarted, re-enable Start and Refresh, disable End and return to tab 0.
        If intRC <> 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error retrieving Replenishment tasks. Aborted.", Me.Text)

            m_TrxState = TrxStateEnum.NotStarted
            btnH_Start.Enabled = True
            btnH_RefreshStatus.Enabled = True
            btnH_End.Enabled = False
            Call SwitchTabPage(0, True)
            Exit Sub
        End If

        ' A successful call that leaves no assigned lines is reported as the tasks being taken by
        ' another user.
        If m_ReplenishmentTasksAssigned.Count = 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Unassigned Replenishment Tasks have just been assigned to someone else." & _
                vbNewLine & vbNewLine & "There are no more pending Replenishment Tasks.", Me.Text)

            m_TrxState = TrxStateEnum.NotStarted
            btnH_Start.Enabled = True
            btnH_RefreshStatus.Enabled = True
            btnH_End.Enabled = False
            Call SwitchTabPage(0, True)
            Exit Sub

        End If

        ' Get first task in the assigned replenishment tasks
        Dim strZoneTypeFrom As String, strZoneTypeTo As String

        ' m_PtrFrom indexes m_ReplenishmentTasksAssigned. MoveToMobilePallet advances it in multi
        ' mode.
        m_PtrFrom = 0
        m_ReplenishmentLine = m_ReplenishmentTasksAssigned(m_PtrFrom)

        ' Trun on Multi Replenishment Flag if
        ' zone_type is is WHOLE and LOOSE pickface.
        strZoneTypeFrom = m_ReplenishmentLine.zone_type_from
        strZoneTypeTo = m_ReplenishmentLine.zone_type_to
        ' Only a line from "PICKFACE-W" to "PICKFACE" turns on multi mode. For example, "RESERVE"
        ' to "PICKFACE" stays in normal mode.
        If strZoneTypeFrom = "PICKFACE-W" And _
           strZoneTypeTo = "PICKFACE" Then
            m_MultiReplenishFlag = True
        Else
            m_MultiReplenishFlag = False
        End If

        ' Turn on SmartUOM Mode WHOLE if 
        ' zone_type is WHOLE Pickface.
        If strZoneTypeTo = "PICKFACE-W" Then
            m_SmartUOMMode = SmartUOMModeEnum.Whole
        Else
            m_SmartUOMMode = SmartUOMModeEnum.Loose
        End If

        ' Rfresh LocationFrom Page
        Call RefreshLocationFromPage()

        ' Switch to Location From page
        Call SwitchTabPage(1, True)
        ' Set focus to Location From textbox
        Call SetFocusTextbox(txtLF_LocationFrom, False)

    End Sub

    ''' <summary>
    ''' Blanks the work-order display and the user's Location From and Item No entries, and hides
    ''' the remainder quantity and UOM.
    ''' </summary>
    Private Sub ClearLocationFromPage()

        txtLF_WOZoneFrom.Text = ""
        txtLF_WOZoneTypeFrom.Text = ""
        txtLF_WOLocationFrom.Text = ""
        txtLF_WOPalletNoFrom.Text = ""
        txtLF_WOItemNo.Text = ""
        txtLF_WOItemDescription.Text = ""
        txtLF_WOQtyOpen_Pickunit.Text = ""
        lblLF_WOUOM_Pickunit.Text = ""
        txtLF_WOQtyOpen_PickunitRemainder.Visible = False
        lblLF_WOUOM_PickunitRemainder.Visible = False
        txtLF_WOQtyOpen_PickunitRemainder.Text = ""
        lblLF_WOUOM_PickunitRemainder.Text = ""

        txtLF_LocationFrom.Text = ""
        txtLF_ItemNo.Text = ""

    End Sub

    ''' <summary>
    ''' Leaves txtLT_ItemNo and the visibility of the remainder controls unchanged.
    ''' </summary>
    Private Sub ClearLocationToPage()

        txtLT_ItemDescription.Text = ""
        txtLT_WOZoneTo.Text = ""
        txtLT_WOZoneTypeTo.Text = ""
        txtLT_WOLocationTo.Text = ""
        txtLT_WOPalletNoTo.Text = ""
        txtLT_WOQtyOpen_Pickunit.Text = ""
        txtLT_WOQtyOpen_PickunitRemainder.Text = ""
        lblLT_WOUOM_Pickunit.Text = ""
        lblLT_WOUOM_PickunitRemainder.Text = ""
        lblLT_QtyInLowestUOM.Text = ""

        txtLT_LocationTo.Text = ""
        txtLT_ActualQty.Text = ""

    End Sub

    ''' <summary>
    ''' Shows m_ReplenishmentLine on the Location From page. The quantity display follows
    ''' m_SmartUOMMode, and any failed conversion falls back to qty_bal in the line's own uom.
    ''' </summary>
    Private Sub RefreshLocationFromPage()
        Dim intRC As Integer
        Dim decWOQtyOpen_Pickunit As Decimal
        Dim decWOQtyOpen_PickunitRemainder As Decimal
        Dim strWOUOM_Pickunit As String
        Dim strWOUOM_PickunitRemainder As String
        Dim decWOQtyBalance As Decimal
        Dim strWOUOM_Balance As String
        Dim decWOQtyWhole As Decimal
        Dim strWOUOM_Whole As String
        Dim decWOQtyLoose As Decimal
        Dim strWOUOM_Loose As String

        ' Refresh Location From Page 
        ' for next Replenishment Line
        txtLF_WOZoneFrom.Text = m_ReplenishmentLine.zone_from          'txtLF_WOZoneFrom
        txtLF_WOZoneTypeFrom.Text = m_ReplenishmentLine.zone_type_from 'txtLF_WOZoneTypeFrom
        txtLF_WOLocationFrom.Text = m_ReplenishmentLine.location_from  'txtLF_WOLocationFrom
        txtLF_WOPalletNoFrom.Text = m_ReplenishmentLine.pallet_no_from 'txtLF_WOPalletNoFrom
        txtLF_WOItemNo.Text = m_ReplenishmentLine.item_no               'txtLF_WOItemNo
        txtLF_WOItemDescription.Text = m_ReplenishmentLine.item_description                   'txtLF_WOItemDescription

        ' Refresh Product Info, if necessary
        If m_ProductInfo.Client <> txtH_Client.Text Or _
           m_ProductInfo.ItemNo <> m_ReplenishmentLine.item_no Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = m_ReplenishmentLine.item_no
        End If

        ' Convert qty to picking info for display
        decWOQtyOpen_Pickunit = 0
        strWOUOM_Pickunit = ""
        decWOQtyOpen_PickunitRemainder = 0
        strWOUOM_PickunitRemainder = ""
        decWOQtyBalance = 0
        strWOUOM_Balance = ""
        decWOQtyWhole = 0
        strWOUOM_Whole = ""
        decWOQtyLoose = 0
        strWOUOM_Loose = ""

        If m_SmartUOMMode = SmartUOMModeEnum.Whole Then

            ' In Whole mode only the whole quantity and its UOM are displayed. The loose and
            ' balance outputs are fetched but never shown, and the remainder row stays hidden.
            intRC = SP_RF3_CALC_WHOLE_LOOSE(txtH_Client.Text, m_ReplenishmentLine.item_no, m_ReplenishmentLine.uom, _
                                            m_ReplenishmentLine.qty_bal, strWOUOM_Whole, decWOQtyWhole, _
                                            strWOUOM_Loose, decWOQtyLoose, strWOUOM_Balance, decWOQtyBalance)

            If intRC = 0 Then
                ' The Decimal is converted to text implicitly on assignment.
                txtLF_WOQtyOpen_Pickunit.Text = decWOQtyWhole
                lblLF_WOUOM_Pickunit.Text = strWOUOM_Whole
                txtLF_WOQtyOpen_PickunitRemainder.Visible = False
                lblLF_WOUOM_PickunitRemainder.Visible = False
                txtLF_WOQtyOpen_PickunitRemainder.Text = ""
                lblLF_WOUOM_PickunitRemainder.Text = ""
            Else
                txtLF_WOQtyOpen_Pickunit.Text = m_ReplenishmentLine.qty_bal
                lblLF_WOUOM_Pickunit.Text = m_ReplenishmentLine.uom
                txtLF_WOQtyOpen_PickunitRemainder.Visible = False
                lblLF_WOUOM_PickunitRemainder.Visible = False
                txtLF_WOQtyOpen_PickunitRemainder.Text = ""
                lblLF_WOUOM_PickunitRemainder.Text = ""
            End If

        ElseIf m_SmartUOMMode = SmartUOMModeEnum.Pickunit Then

            ' In Pickunit mode the remainder row appears only for a positive remainder. If the
            ' call returns 2 CTN with 5 EA left over, both rows show; with 0 left over, only "2
            ' CTN" shows.
            intRC = SP_RF3_CALC_PICKUNIT(txtH_Client.Text, m_ReplenishmentLine.item_no, m_ReplenishmentLine.uom, _
                                         m_ReplenishmentLine.qty_bal, strWOUOM_Pickunit, decWOQtyOpen_Pickunit, _
                                         strWOUOM_PickunitRemainder, decWOQtyOpen_PickunitRemainder)
            If intRC = 0 Then
                txtLF_WOQtyOpen_Pickunit.Text = decWOQtyOpen_Pickunit
                lblLF_WOUOM_Pickunit.Text = strWOUOM_Pickunit
                If decWOQtyOpen_PickunitRemainder > 0 Then
                    txtLF_WOQtyOpen_PickunitRemainder.Visible = True
                    lblLF_WOUOM_PickunitRemainder.Visible = True
                    txtLF_WOQtyOpen_PickunitRemainder.Text = decWOQtyOpen_PickunitRemainder
                    lblLF_WOUOM_PickunitRemainder.Text = strWOUOM_PickunitRemainder

                Else
                    txtLF_WOQtyOpen_PickunitRemainder.Visible = False
                    lblLF_WOUOM_PickunitRemainder.Visible = False
                    txtLF_WOQtyOpen_PickunitRemainder.Text = ""
                    lblLF_WOUOM_PickunitRemainder.Text = ""

                End If
            Else
                txtLF_WOQtyOpen_Pickunit.Text = m_ReplenishmentLine.qty_bal
                lblLF_WOUOM_Pickunit.Text = m_ReplenishmentLine.uom
                ' Qty Open - Pickunit Remainder (Hide Remainder for eaches line)
                txtLF_WOQtyOpen_PickunitRemainder.Visible = False
                lblLF_WOUOM_PickunitRemainder.Visible = False
                txtLF_WOQtyOpen_PickunitRemainder.Text = ""
                lblLF_WOUOM_PickunitRemainder.Text = ""
            End If

        Else
            ' No uom conversion if picking by eaches
            ' Qty Open - Pickunit
            txtLF_WOQtyOpen_Pickunit.Text = m_ReplenishmentLine.qty_bal
            lblLF_WOUOM_Pickunit.Text = m_ReplenishmentLine.uom
            ' Qty Open - Pickunit Remainder (Hide Remainder for eaches line)
            txtLF_WOQtyOpen_PickunitRemainder.Visible = False
            lblLF_WOUOM_PickunitRemainder.Visible = False
            txtLF_WOQtyOpen_PickunitRemainder.Text = ""
            lblLF_WOUOM_PickunitRemainder.Text = ""

        End If

    End Sub

    Private Sub btnH_End_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnH_End.Click
        Call EndReplenishment()
    End Sub

    ''' <summary>
    ''' Refused unless m_TrxState is Completed. On success it resets the state to NotStarted and the
    ''' header buttons to their idle state.
    ''' </summary>
    Private Sub EndReplenishment()

        If m_TrxState <> TrxStateEnum.Completed Then
            Call Sound_Error()
            Call ErrorMsgBox("Please complete Replenishment tasks first.", Me.Text)
            Exit Sub
        End If

        m_TrxState = TrxStateEnum.NotStarted
        btnH_RefreshStatus.Enabled = True
        btnH_Start.Enabled = True
        btnH_End.Enabled = False

    End Sub

    ''' <summary>
    ''' Runs when the user confirms the item on the Location From page. A wrong state gives a
    ''' message and a page chosen for that state: NotStarted goes to tab 0, InTrxToState to the
    ''' Location To item box, and anything else back to the Location From item box.
    ''' </summary>
    Private Sub MoveToMobilePallet()
        ' User presses ENTER on LocationFrom:ItemNo textbox
        Dim intRC As Integer
        Dim strMessage As String
        Dim strMobilePalletState As String
        Dim strMobilePalletStateMsg As String

        ' This function is performed only in InTrxFromState state
        If m_TrxState <> TrxStateEnum.InTrxFromState Then
            Select Case m_TrxState
                Case TrxStateEnum.NotStarted
                    strMessage = "You must Start Replenishment first."
                Case TrxStateEnum.InTrxToState
                    strMessage = "You can only Move items from the Mobile Pallet to the Pickface."
                Case Else
                    strMessage = "Please restart the WMS RF program and try again."
            End Select

            strMessage = "You are not in the correct Transaction State." & vbNewLine & vbNewLine & strMessage

            Call Sound_Error()
            Call ErrorMsgBox(strMessage, "Wrong Trx State")

            Select Case m_TrxState
                Case TrxStateEnum.NotStarted
                    Call SwitchTabPage(0, True)
                Case TrxStateEnum.InTrxToState
                    Call SwitchTabPage(2, True)
                    Call SetFocusTextbox(txtLT_ItemNo, False)
                Case Else
                    Call SetFocusTextbox(txtLF_ItemNo, False)
            End Select
            Exit Sub

        End If

        ' Init message returned
        strMobilePalletState = ""
        strMobilePalletStateMsg = ""

        ' Move stocks to Mobile Pallet
        intRC = -999
        ' Moves the current line's stock, by row_id, to the reserved mobile location. Only a
        ' negative return code counts as failure; zero or positive continues.
        intRC = RF3_REPLENISH_SOURCE_TO_MOBILE_PHASE2 _
            (m_ReplenishmentLine.row_id, m_MobileLocation.Location, strMobilePalletState, strMobilePalletStateMsg)

        If intRC < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Cannot move stocks to mobile pallet." & vbNewLine & vbNewLine & _
                "Error " & strMobilePalletState & " : " & vbNewLine & vbNewLine & strMobilePalletStateMsg, Me.Text)
            Call SetFocusTextbox(txtLF_ItemNo, False)
            Exit Sub
        End If

        ' Move to Ship To Location Page
        If Not m_MultiReplenishFlag Then
            ' Normal mode
            ' Derive the ship-to information from this line
            txtLT_ItemNo.Text = txtLF_ItemNo.Text
            txtLT_ItemDescription.Text = txtLF_WOItemDescription.Text
            txtLT_WOZoneTo.Text = m_ReplenishmentLine.zone_to
            txtLT_WOZoneTypeTo.Text = m_ReplenishmentLine.zone_type_to
            txtLT_WOLocationTo.Text = m_ReplenishmentLine.location_to
            txtLT_WOPalletNoTo.Text = m_ReplenishmentLine.pallet_no_to
            txtLT_WOQtyOpen_Pickunit.Text = txtLF_WOQtyOpen_Pickunit.Text
            lblLT_WOUOM_Pickunit.Text = lblLF_WOUOM_Pickunit.Text
            txtLT_WOQtyOpen_PickunitRemainder.Text = txtLF_WOQtyOpen_PickunitRemainder.Text
            lblLT_WOUOM_PickunitRemainder.Text = lblLF_WOUOM_PickunitRemainder.Text
            txtLT_WOQtyOpen_PickunitRemainder.Visible = txtLF_WOQtyOpen_PickunitRemainder.Visible
            lblLT_WOUOM_PickunitRemainder.Visible = lblLF_WOUOM_PickunitRemainder.Visible
            ' Shows the balance in the line's own unit, for example "( 24 EA )", alongside any
            ' converted pick units.
            lblLT_QtyInLowestUOM.Text = "( " & m_ReplenishmentLine.qty_bal & " " & m_ReplenishmentLine.uom & " )"
            ' m_PtrTo starts at the first target line, and the state moves on so only Location To
            ' actions are accepted.
            m_PtrTo = 0
            m_TrxState = TrxStateEnum.InTrxToState
            ' Clear Location From Page
            Call ClearLocationFromPage()
            Call RefreshLocationToPage()
            Call SwitchTabPage(2, True)
            Call SetFocusTextbox(txtLT_LocationTo, False)

        Else
            ' Multi Replenish Line (zone_type is WHOLE and LOOSE)
            ' Clear Location From Page
            Call ClearLocationFromPage()
            ' Check if End of Ship-to)
            If m_PtrFrom = m_ReplenishmentTasksAssigned.Count - 1 Then
                ' User is at last line of Ship-to
                ' Goto Step 4 : Prompt user to submit the tasks
                m_PtrTo = -1
                ' At the last assigned line (m_PtrFrom equals Count - 1, for example 2 of 3
                ' lines), m_PtrTo is set to -1 and the user goes to the Location To page. Earlier
                ' lines take the advance below.
                m_TrxState = TrxStateEnum.InTrxToState
                Call RefreshLocationToPage()
                Call SwitchTabPage(2, True)
                Call SetFocusTextbox(txtLT_ItemNo, False)
                Exit Sub
            End If
            ' Get next Location From line
            m_PtrFrom = m_PtrFrom + 1
            ' The state stays InTrxFromState while the pointer advances, so the next Enter moves
            ' the next source line to the same mobile location.
            m_ReplenishmentLine = m_ReplenishmentTasksAssigned(m_PtrFrom)
            Call RefreshLocationFromPage()

        End If
    End Sub

#End Region

End Class
