Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class frmReplenishment
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Attributes"

#End Region

#Region "RF3 - Load Event"


#End Region

#Region "Replenishment"
    'Refresh Replenishment Tasks status
    Private Sub RefreshReplenishmentStatus()

        Dim sqlCmd As New SqlClient.SqlCommand
        Dim oReader As SqlClient.SqlDataReader = Nothing
        Dim replenishment_task As clsStockMovements
        Dim sReadError As String = ""

        TestConnection(sqlCmd)
        ShowWaitCursor()

        'call pending tasks stored procedure
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandText = "rf3_replenish_get_pending_tasks"
        sqlCmd.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
        sqlCmd.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))

        'clear tasks
        m_ReplenishmentTasks.Clear()

        'execute stored procedure to get tasks
        Try
            oReader = sqlCmd.ExecuteReader()
        Catch ex As Exception
            ' When the query fails, the error is kept and shown once the wait cursor is hidden.
            ' Close is skipped because no reader exists.
            sReadError = ex.Message
            GoTo Check_Number_Of_Rows
        End Try

        'extract returned values
        Try
            ' A read error stops the loop. The partial list is cleared and the error is shown.
            Do While oReader.Read
                replenishment_task = New clsStockMovements
                clsStockMovements.LoadFields(replenishment_task, oReader)
                m_ReplenishmentTasks.Add(replenishment_task)
            Loop
        Catch ex As Exception
            m_ReplenishmentTasks.Clear()
            sReadError = ex.Message
        End Try

        Try
            oReader.Close()
        Catch ex As SqlClient.SqlException
        End Try

Check_Number_Of_Rows:
        HideWaitCursor()

        If sReadError <> "" Then
            Sound_Error()
            ErrorMsgBox("Error reading Replenishment tasks." & vbNewLine & vbNewLine & sReadError, Me.Text)
            txtH_Status.Text = ""
            Exit Sub
        End If

        'show no. of replenishment line records
        If m_ReplenishmentTasks.Count > 0 Then 'there are pending tasks
            ' The wording depends only on the first task's assignee.
            If m_ReplenishmentTasks(0).assigned_to = g_UserProfile.UserID Then 'pending tasks in the array can only be of same Operator id
                txtH_Status.Text = m_ReplenishmentTasks.Count.ToString & " pending for " & g_UserProfile.UserID
            Else
                txtH_Status.Text = m_ReplenishmentTasks.Count.ToString & " unassigned"
            End If
        Else
            txtH_Status.Text = "No Replenishment Tasks"
        End If
    End Sub

    'Refresh Status
    Private Sub btnH_RefreshStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_RefreshStatus.Click
        RefreshReplenishmentStatus()
    End Sub


    'Start Replenishment
    Private Sub StartReplenishment()
        Dim lretval As Integer
        Dim sError As String
        Dim sTaskID As String

        ' The count comes from the last refresh, so Start has nothing to do until a refresh has
        ' loaded tasks.
        If m_ReplenishmentTasks.Count <= 0 Then
            Sound_Attention()
            InfoMsgBox("There are no Replenishment tasks pending.", Me.Text)
            Exit Sub
        End If

        'defaults
        sError = ""
        sTaskID = ""

        'call stored procedure
        lretval = RF3_REPLENISH_ASSIGN_TASKS(sError, sTaskID)

        'did we assign all pending tasks?
        If lretval < 0 Then
            Sound_Error()
            ErrorMsgBox("Replenishment tasks not assigned. " & vbNewLine & vbNewLine & _
                        "Error " & sError & " : " & vbNewLine & vbNewLine & _
                        sTaskID, Me.Text)
            Exit Sub
        Else
            If lretval = 0 Then
                'since we unassigned the operator's pending tasks, need to re-read the pending tasks
                RefreshReplenishmentStatus()
            Else
                'since we assigned all pending tasks, no need to re-read the pending tasks
            End If
        End If


        ' Refresh is locked while in a transaction so m_ReplenishmentTasks cannot be replaced
        ' under the grids. End is the only way back.
        btnH_RefreshStatus.Enabled = False
        btnH_Start.Enabled = False
        btnH_End.Enabled = True

        m_TrxState = TrxStateEnum.InTrxFromState
        SwitchTabPage(1, True)

        ' When the procedure returns a positive value, the grid is built from the list as it was
        ' before Start.
        GetPendingReplenishmentLines()

    End Sub

    'start Replenishment
    Private Sub btnH_Start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Start.Click
        StartReplenishment()
    End Sub

    'get pending replenishment lines
    Private Sub GetPendingReplenishmentLines()
        Dim task_counter As Integer
        Dim theItem As ListViewItem
        Dim replenishment_task As clsStockMovements

        lvwLFD_Listview.Items.Clear()
        lvwLTD_Listview.Items.Clear()

        task_counter = 0

        ' The location handlers read these columns by index, so the order must stay fixed. Text is
        ' column 0 and holds the 1-based counter. SubItems(1) is row_id, 2 the source, 3 the item,
        ' 4 the qty, 5 the UOM, 6 the destination and 9 the description.
        For Each replenishment_task In m_ReplenishmentTasks
            theItem = New ListViewItem
            task_counter = task_counter + 1
            With theItem
                .Text = task_counter
                .SubItems.Add(replenishment_task.row_id.ToString)
                .SubItems.Add(replenishment_task.location_from)
                .SubItems.Add(replenishment_task.item_no)
                .SubItems.Add(replenishment_task.qty)
                .SubItems.Add(replenishment_task.uom)
                .SubItems.Add(replenishment_task.location_to)
                .SubItems.Add(replenishment_task.wo_no)
                .SubItems.Add(replenishment_task.serial_no_flag)
                .SubItems.Add(replenishment_task.item_description)
                .SubItems.Add(replenishment_task.rec_num.ToString)
                .SubItems.Add(replenishment_task.grade)
                .SubItems.Add(replenishment_task.lot_no)
                .SubItems.Add(replenishment_task.batch_no)
                .SubItems.Add(replenishment_task.item_size)
                .SubItems.Add(replenishment_task.item_color)
                .SubItems.Add(replenishment_task.item_class)
            End With

            lvwLFD_Listview.Items.Add(theItem)

        Next replenishment_task

        'load location from tab page
        SwitchTabPage(1, True)
        SetFocusTextbox(txtLF_LocationFrom, False)

    End Sub

    'clear location from page, the rest of the widgets are manually cleared
    Private Sub ClearLocationFromPage()
        txtLF_LocationFrom.Text = ""
        txtLF_InputText.Text = ""

        lblLFD_ItemDescription.Text = ""
    End Sub

    'clear location to page, the rest of the widgets are manually cleared
    Private Sub ClearLocationToPage()
        txtLT_LocationTo.Text = ""
        txtLT_InputText.Text = ""
        txtLT_WOQty.Text = ""
        txtLT_ActualQty.Text = ""
        lblLT_WOUOM.Text = ""
        txtLT_UOM.Text = ""

        lblLTD_ItemDescription.Text = ""
    End Sub

    'end replenishment
    Private Sub btnH_End_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_End.Click
        EndReplenishment()
    End Sub

    Private Sub EndReplenishment()
        Dim lretval As Integer
        Dim sError As String
        Dim sTaskID As String

        ' Rows in the To list were taken from their source but not yet placed, so ending here
        ' would release them half done.
        If lvwLTD_Listview.Items.Count > 0 Then
            'we do not want to end while the operator has to enter To transactions
            Sound_Error()
            ErrorMsgBox("Please complete Replenishment tasks in the ""To Trx"" page first.", Me.Text)

            SetFocusTextbox(txtLT_LocationTo, False)
            SwitchTabPage(2, True)

            Exit Sub
        End If

        'defaults
        sError = ""
        sTaskID = ""

        'need to make sure that all pending replenishment tasks are unassigned to the current operator
        'when they quit the replenishment task
        lretval = RF3_REPLENISH_UNASSIGN_TASKS("*", sError, sTaskID)

        ' The screen is reset below whether or not the unassign succeeded. This message is the
        ' only sign that tasks are still assigned to the operator.
        If lretval < 0 Then
            'we cannot end if the replenishment tasks are NOT completely unassigned
            Sound_Error()
            ErrorMsgBox("Error unassigning Replenishment tasks. " & _
                        "Pending Replenishment tasks are still assigned to " & g_UserProfile.UserID & "." & vbNewLine & vbNewLine & _
                        "Error " & sError & " : " & vbNewLine & vbNewLine & _
                        sTaskID, Me.Text)
        End If

        m_TrxState = TrxStateEnum.NotStarted

        lvwLFD_Listview.Items.Clear()
        ClearLocationFromPage()

        lvwLTD_Listview.Items.Clear()
        ClearLocationToPage()

        lvwS_Listview.Items.Clear()
        ClearSerialsPage()

        btnH_RefreshStatus.Enabled = True
        btnH_Start.Enabled = True
        btnH_End.Enabled = False

        RefreshReplenishmentStatus()
    End Sub

#End Region


#Region "LF Events - Location From Page"

    Private Sub txtLF_LocationFrom_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLF_LocationFrom.KeyUp
        Dim locations_match As Boolean
        Dim i As Integer
        Dim theItem As ListViewItem
        Dim sItemNo As String
        Dim sUOM As String
        Dim Qty As Decimal
        Dim sWholeLoose As String

        'VB2003 key event
        If Not e.KeyCode = Keys.Enter Then
            Exit Sub
        End If

        'check input text for special input strings
        'to clear the entry fields, enter the special string '<clear>'
        'to end pallet confirmation enter the special string '<end>'
        '<cancel> has no meaning in any data entry field
        'We also want to set the WMS_RF3_ControlLibrary.CSTextBox.AllowEscCode = False for these input fields
        ProcessText2(txtLF_LocationFrom)

        m_Location = txtLF_LocationFrom.Text

        'validate checkdigit
        If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
            'pass the location to the location class and it will calculate the checkdigit
            'and compare it with the checkdigit entered
            m_PickupLocation.Warehouse = g_UserProfile.Warehouse
            m_PickupLocation.LocationWithCheckdigit = m_Location
            If m_PickupLocation.Location = "" Then
                'invalid checkdigit
                Sound_Error()
                ErrorMsgBox("Incorrect checkdigit specified for location.", Me.Text)
                SetFocusTextbox(txtLF_LocationFrom, False)
                Exit Sub
            End If
        Else
            m_PickupLocation.Warehouse = g_UserProfile.Warehouse
            m_PickupLocation.Location = m_Location
        End If
        ' From here on, m_Location is the location without its checkdigit, not the raw scan.
        m_Location = m_PickupLocation.Location

        'check for valid bin and availability
        If m_PickupLocation.AvailStatus <> "AVAIL" Then
            If m_PickupLocation.AvailStatus = "" Then
                'location being used is not a valid bin
                Sound_Error()
                ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
            Else 'location could be marked as LOST/NOHOST
                Sound_Error()
                ErrorMsgBox(m_Location & " is a " & m_PickupLocation.AvailStatus & " location and cannot be used.", Me.Text)
            End If
            SetFocusTextbox(txtLF_LocationFrom, False)
            Exit Sub
        End If

        'update location input field
        '(in case input was changed by rf3_uds_location - in the case of checkdigits)
        If m_Location <> txtLF_LocationFrom.Text Then
            ' Writing the resolved location back matters because the row search on item scan
            ' compares against this text box, not m_Location.
            txtLF_LocationFrom.Text = m_Location
        End If

        'validate location
        'check if location is in pending replenishment locations in the ListView grid
        locations_match = False
        i = -1
        ' Only the first row at this location is selected and described. A later item scan may
        ' still match a different row at the same location.
        For Each theItem In lvwLFD_Listview.Items
            i = i + 1
            If theItem.SubItems(2).Text = m_Location Then
                'a match !!
                locations_match = True
                theItem.Selected = True
                lvwLFD_Listview.EnsureVisible(theItem.Index)

                'check qty eligible
                sItemNo = theItem.SubItems(3).Text
                sUOM = theItem.SubItems(5).Text
                Qty = CDbl2(theItem.SubItems(4).Text)
                sWholeLoose = WholeLooseText(txtH_Client.Text, sItemNo, sUOM, Qty, True)

                'display expanded item description
                lblLFD_ItemDescription.Text = theItem.SubItems(3).Text & vbNewLine & _
                                                theItem.SubItems(9).Text & vbNewLine & _
                                                "Qty : " & theItem.SubItems(4).Text & " " & theItem.SubItems(5).Text & " " & sWholeLoose & vbNewLine & _
                                                "Dest : " & theItem.SubItems(6).Text

                Exit For
            End If
        Next
        If Not locations_match Then
            'invalid location
            Sound_Error()
            ErrorMsgBox(m_Location & " is not a Source location in the Replenishment tasks grid.", Me.Text)
            SetFocusTextbox(txtLF_LocationFrom, False)
            Exit Sub
        End If

        SetFocusTextbox(txtLF_InputText, False)

    End Sub


    Private Sub txtLF_InputText_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLF_InputText.KeyUp
        Dim lret As Integer
        Dim sMsg As String = ""

        Dim task_counter As Integer
        Dim task_row_id As Integer
        Dim task_item_no As String
        Dim theItem As ListViewItem, theLVI As ListViewItem
        Dim grid_row_index As Integer

        'VB2003 key event
        If Not e.KeyCode = Keys.Enter Then
            Exit Sub
        End If

        'check input text for special input strings
        'to clear the entry fields, enter the special string '<clear>'
        'to end pallet confirmation enter the special string '<end>'
        '<cancel> has no meaning in any data entry field
        'We also want to set the WMS_RF3_ControlLibrary.CSTextBox.AllowEscCode = False for these input fields
        ProcessText2(txtLF_InputText)

        'ignore null data input
        If txtLF_InputText.Text = "" Then
            Exit Sub
        End If

        ' Reset on every scan so the previous scan's type cannot carry over into this lookup.
        m_LFD_InputType = InputTypeEnum.Undefined

        'set item number, serial number or SKU number
        If clsGS1_128.ProcessingEnabled Then
            clsGS1_128.Parse(txtLF_InputText.Text)
            If clsGS1_128.IsGS1_128 Then
                If clsGS1_128.GTIN02Changed Then
                    txtLF_InputText.Text = clsGS1_128.GTIN02
                    m_LFD_ItemNo = clsGS1_128.GTIN02
                    m_LFD_InputType = InputTypeEnum.ItemNo
                ElseIf clsGS1_128.GTIN01Changed Then
                    txtLF_InputText.Text = clsGS1_128.GTIN01
                    m_LFD_ItemNo = clsGS1_128.GTIN01
                    m_LFD_InputType = InputTypeEnum.ItemNo
                ElseIf clsGS1_128.SerialNoChanged Then
                    txtLF_InputText.Text = clsGS1_128.SerialNo
                    m_LFD_SerialNo = clsGS1_128.SerialNo
                    m_LFD_InputType = InputTypeEnum.SerialNo
                End If
            End If
        End If

        ' Values that GS1 marks as an item still go through product validation here. A GS1 serial
        ' skips straight to the serial lookup.
        If (m_LFD_InputType = InputTypeEnum.Undefined) Or (m_LFD_InputType = InputTypeEnum.ItemNo) Then
            'not processed by GS1_128
            If m_ClientInfo.CustomisationCode = "3" Then
                ' The scan is kept as entered so the message shows it even if the call changes the
                ' text box. Any non-zero result is a failure, and -1 selects the data identifier
                ' message.
                sMsg = txtLF_InputText.Text
                'support for items in this customisation code which requires Intermec Data Identifier for Product
                lret = DI_ProcessProductText(txtLF_InputText, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)
                If lret Then
                    Sound_Error()

                    If lret = -1 Then
                        ErrorMsgBox("""" & sMsg & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
                    Else
                        ErrorMsgBox("""" & sMsg & """ does not contain a valid Product Item Number!", Me.Text)
                    End If

                    SetFocusTextbox(txtLF_InputText, False)

                    Exit Sub
                End If
            End If

            ' The product is queried only when the scan differs from the cached item, so repeating
            ' the same scan reuses the last lookup.
            If txtLF_InputText.Text <> m_ProductInfo.ItemNo Then
                'do automatic selection of Item No for query 
                m_ProductInfo.QueryMode = clsProductInfo.QueryMode_Enum.ATTR
                m_ProductInfo.Client = txtH_Client.Text
                m_ProductInfo.ItemNo = txtLF_InputText.Text
            End If

            If m_ProductInfo.RecordExists Then
                'this task must be the same as GS1, WMS_RF3.frmPickTake.ValidateProductInfo
                If m_ProductInfo.Status = "ACTIVE" Then
                    'valid item
                    m_LFD_InputType = InputTypeEnum.ItemNo
                    m_LFD_ItemNo = txtLF_InputText.Text
                Else
                    'item not active
                    Sound_Error()
                    ErrorMsgBox("Item " & m_ProductInfo.ItemNo & " is not in ACTIVE status (" & m_ProductInfo.Status & ") and cannot be transacted.", Me.Text)
                    SetFocusTextbox(txtLF_InputText, False)
                    Exit Sub
                End If
            Else
                'initialise item no 
                m_ProductInfo.ItemNo = ""

                If txtLF_InputText.Text <> m_SkuInfo.SkuNo Then
                    'do automatic selection of SKU No for query 
                    m_SkuInfo.Client = txtH_Client.Text
                    m_SkuInfo.SkuNo = txtLF_InputText.Text
                End If

                If m_SkuInfo.RecordExists Then
                    'this task must be the same as GS1, WMS_RF3.frmPickTake.ValidateSkuInfo
                    If m_SkuInfo.ItemStatus = "ACTIVE" Then
                        'valid Sku
                        m_LFD_InputType = InputTypeEnum.SKUNo
                        m_LFD_SKUNo = txtLF_InputText.Text
                        m_LFD_ItemNo = m_SkuInfo.ItemNo
                    Else
                        'item not active
                        Sound_Error()
                        ErrorMsgBox("SKU " & m_SkuInfo.SkuNo & " (product " & m_SkuInfo.ItemNo & ") is not in ACTIVE product (" & m_SkuInfo.ItemStatus & ") and cannot be transacted.", Me.Text)
                        SetFocusTextbox(txtLF_InputText, False)
                        Exit Sub
                    End If
                Else
                    'invalid Sku
                    m_SkuInfo.SkuNo = ""
                End If

            End If
        End If

        ' The serial lookup runs only when the scan did not resolve as an item or SKU, or when GS1
        ' marked it as a serial.
        If (m_LFD_InputType = InputTypeEnum.Undefined) Or (m_LFD_InputType = InputTypeEnum.SerialNo) Then
            If txtLF_InputText.Text <> m_SerialInfo.SerialNo Then
                'do automatic selection of Serial No for query
                m_SerialInfo.Client = txtH_Client.Text
                m_SerialInfo.SerialNo = txtLF_InputText.Text
            End If

            If m_SerialInfo.SerialExists Then
                'this task must be the same as GS1, WMS_RF3.frmPickTake.ValidateSNInfo
                If m_SerialInfo.ItemStatus = "ACTIVE" Then
                    'valid Serial no
                    m_LFD_InputType = InputTypeEnum.SerialNo
                    m_LFD_SerialNo = txtLF_InputText.Text
                    m_LFD_ItemNo = m_SerialInfo.ItemNo
                Else
                    'item not active
                    Sound_Error()
                    ErrorMsgBox("Serial " & m_SerialInfo.SerialNo & " (product " & m_SerialInfo.ItemNo & ") is not an ACTIVE product (" & m_SerialInfo.ItemStatus & ") and cannot be transacted.", Me.Text)
                    SetFocusTextbox(txtLF_InputText, False)
                    Exit Sub
                End If
            Else
                'invalid serial number
                m_SerialInfo.SerialNo = ""
                m_LFD_InputType = InputTypeEnum.Undefined
            End If

        End If

        If m_LFD_InputType = InputTypeEnum.Undefined Then
            Sound_Error()
            ErrorMsgBox("No such Item No " & txtLF_InputText.Text & " has been defined for client " & txtH_Client.Text & ".", Me.Text)
            SetFocusTextbox(txtLF_InputText, False)
            Exit Sub
        End If


        'we have a validated location, item code or serial code
        'we would now like to find out which ListView row it is
        'exact match the task's loc from and item no
        'Store the task row id because subsequent insert to ltd_listview will depend on it
        'Store the row index so that it can be used later for removing it from lfd_listview.
        task_row_id = 0
        grid_row_index = -1
        task_counter = -1
        If lvwLFD_Listview.Items.Count > 0 Then
            For task_counter = 0 To lvwLFD_Listview.Items.Count - 1
                theLVI = lvwLFD_Listview.Items(task_counter)
                ' The search uses the location in the text box and the resolved item number, never
                ' the raw scan. A SKU or serial therefore matches through its item, and the first
                ' matching row wins.
                If (theLVI.SubItems(2).Text = txtLF_LocationFrom.Text) And (theLVI.SubItems(3).Text = m_LFD_ItemNo) Then
                    'same location and item no
                    grid_row_index = task_counter
                    task_row_id = CType(theLVI.SubItems(1).Text, Integer)
                    Exit For
                End If
            Next
        End If

        'exact same record not found in task list, flag error
        If grid_row_index < 0 Then
            Sound_Error()
            ErrorMsgBox("Location From " & txtLF_LocationFrom.Text & " and Item No " & m_LFD_ItemNo & " is not in pending replenishment tasks.", Me.Text)
            SetFocusTextbox(txtLF_InputText, False)
            Exit Sub
        End If

        'matching record found in task list
        theItem = lvwLFD_Listview.Items(grid_row_index).Clone
        'renumber the row
        theItem.Text = lvwLTD_Listview.Items.Count + 1
        'swap the from and to location
        'get location to information from source row
        theItem.SubItems(2).Text = lvwLFD_Listview.Items(grid_row_index).SubItems(6).Text
        'get location from information from source row
        theItem.SubItems(6).Text = lvwLFD_Listview.Items(grid_row_index).SubItems(2).Text

        lvwLTD_Listview.Items.Insert(0, theItem)
        ' Removal has to come after the insert and the column copies; removing first would shift
        ' the rows and grid_row_index would point at a different task.
        lvwLFD_Listview.Items.RemoveAt(grid_row_index)

        'clear input and location fields
        txtLF_InputText.Text = ""
        txtLF_LocationFrom.Text = ""

        lblLFD_ItemDescription.Text = ""

        ' Once the last source row has moved, the operator is taken to the To page.
        If lvwLFD_Listview.Items.Count > 0 Then
            'change focus to location field
            SetFocusTextbox(txtLF_LocationFrom, False)
        Else
            'no more LF tasks
            SwitchTabPage(2, True)
            SetFocusTextbox(txtLT_LocationTo, False)
        End If

    End Sub


    Private Sub btnLF_MoveToMobilePallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#End Region

End Class
