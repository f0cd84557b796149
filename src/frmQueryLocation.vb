Option Compare Text

Imports System
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Microsoft.WindowsCE.Forms

Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary

Partial Public Class frmQueryLocation
    Inherits System.Windows.Forms.Form

#Region "Class Constants & Variables"

    ' Constants
    ' ...Tabs
    Private Const TAB_LOCATION_PALLETS As Integer = 0
    ''' <summary>
    ''' Tab indices follow the order the pages are added in the designer: Pallets 0, Items 1,
    ''' Location Details 2.
    ''' </summary>
    Private Const TAB_LOCATION_ITEMS As Integer = 1

    ' ...ListView columns for Picking Instructions
    Private Const PI_LV_SN As Integer = 0
    Private Const PI_LV_CLIENT As Integer = 1
    Private Const PI_LV_ITEM_NO As Integer = 2
    Private Const PI_LV_UOM As Integer = 3
    Private Const PI_LV_QTY_AVAIL As Integer = 4
    Private Const PI_LV_QTY_BOOKED As Integer = 5
    ''' <summary>
    ''' These positions must match the order in which InitListView adds headers and
    ''' GetLocationStockInfo adds sub-items.
    ''' </summary>
    Private Const PI_LV_ITEM_DESCRIPTION As Integer = 6

    ' ...ListView columns for Pallet List
    Private Const PL_LV_SN As Integer = 0
    ''' <summary>
    ''' btnPalletDetails reads the pallet number from this position.
    ''' </summary>
    Private Const PL_LV_PALLET_NO As Integer = 1

    ' Module-level variables
    ' ...Controlling which control to re-focus on when returning from a Popup menu and what action to take (if any)
    Private m_LastActiveControlName As String

    ' ...Matching values used in Search
    Private MatchText_CD As String = ""
    Private MatchRow_CD As Integer = -1
    Private MatchText_PC As String = ""
    Private MatchRow_PC As Integer = -1
    Private MatchText_PI As String = ""
    Private MatchRow_PI As Integer = -1
    Private SelectedCartonNo As String = ""

    Private m_Initialised As Boolean = True
    Private m_CurrentPopup As String = ""
    Private m_SelectedResult As String = ""

    ' Calling Form
    Private m_CallingForm As Form

    ' For tracking cartons
    Private m_CartonInfo As New clsCartonInfo("", "", "")
    Private m_CartonASNInfo As New clsCartonASNInfo("", "")

    ' For tracking clients
    Private m_ClientInfo As New clsClientInfo

    ' General Warehouse Info
    Private m_LocationStockInfo As New clsLocationStockInfo("", "", "")

    ' For tracking a Location
    Private m_Location As New clsLocation

#End Region

#Region "Public Methods"

    Public ReadOnly Property SelectedResult() As String
        Get
            Return m_SelectedResult
        End Get
    End Property

#End Region

#Region "Form Events"

    Private Sub frmQueryPallet_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Triggered when form receives focus - therefore all checks to be done here!

        If m_LastActiveControlName <> "" Then
            ' A popup cascaded from this screen has closed.

            Select Case m_LastActiveControlName
                ' These Case strings must equal the button Name values stored by
                ' btnWarehouse_Click and btnLocation_Click. Renaming a button stops its popup
                ' result from being applied.
                Case "btnWarehouse"
                    ' Clear flag
                    m_LastActiveControlName = ""

                    ' Populate control with Popup selection (if not empty)
                    If g_frmPopup.IsSelected Then
                        If Not (g_frmPopup.SelectedResult = "") And Not (g_frmPopup.SelectedResult = txtWarehouse.Text) Then
                            txtWarehouse.Text = g_frmPopup.SelectedResult
                            g_FocusControl = txtLocation
                        Else
                            g_FocusControl = txtWarehouse
                        End If
                    Else
                        g_FocusControl = txtWarehouse
                    End If

                Case "btnLocation"
                    ' Clear flag
                    m_LastActiveControlName = ""

                    ' Populate control with Popup selection (if not empty)
                    If g_frmPopup.IsSelected Then
                        ' A selection that differs from the current text is written in and queried
                        ' at once. Choosing the location already shown leaves the lists as they
                        ' are.
                        If g_frmPopup.SelectedResult <> txtLocation.Text Then
                            txtLocation.Text = g_frmPopup.SelectedResult
                            GetLocationStockInfo()
                        End If
                    End If

                    g_FocusControl = txtLocation

            End Select

            ' Clear current popup Id
            m_LastActiveControlName = ""
        End If

    End Sub

    Private Sub frmQueryPallet_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not Me.MinimizeBox Then
            CloseForm(Me)
        End If

    End Sub

    Private Sub frmQueryPallet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, CType(e, System.ComponentModel.CancelEventArgs))
    End Sub

    Private Sub frmQueryPallet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialise Form's display
        'using the resolution of the screen, work out a suitable height and width for the form.
        InitFormSize(Me)

        ' Initialise main toolbar menu
        InitMainMenu1(Me.mainMenu1, PanelA, PanelB)

        ' Display user defined function keys
        txtWarehouse.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtToFind_PI.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        ' Initialise ListView Controls
        InitListView()

        ' Populate form
        txtWarehouse.Text = g_UserProfile.Warehouse

        ' Focus starts on Location when the profile supplies a warehouse, otherwise on Warehouse.
        If txtWarehouse.Text = "" Then
            SetFocusTextbox(txtWarehouse, False)
        Else
            SetFocusTextbox(txtLocation, False)
        End If

        ' Get user defined captions for controls on this form.
        ML_InitCaptions(Me)

    End Sub

#End Region

#Region "Pallet Query..."

    Private Sub txtPalletNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Process KeyUp event for txtPalletNo - Look for <Enter> key, then process

        ' Initialisation
        Dim PalletNo As String = CType(sender, System.Windows.Forms.TextBox).Text
        Dim Name As String = CType(sender, System.Windows.Forms.TextBox).Name.ToString

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            GetLocationStockInfo()
        End If

    End Sub

    Private Sub btnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuery.Click
        GetLocationStockInfo()
    End Sub


    Private Sub GetLocationStockInfo()
        ' NOTE: Use this routine, as the Query is needs to be run depending upon which
        ' tab is selected!
        ' If the WH & Location are not filled in, then whe should leave.
        'Have we got anything entered?
        If txtWarehouse.Text = "" Then
            ' Both checks exit before ClearAll, so a missing field leaves the previous results on
            ' screen.
            Sound_Error()
            ErrorMsgBox("Warehouse must be specified!", "Query")
            SetFocusTextbox(txtWarehouse, False)
            Exit Sub
        End If

        If txtLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location must be specified!", "Query")
            SetFocusTextbox(txtLocation, False)
            Exit Sub
        End If

        ' If we have found enough information, then Query for it.
        ClearAll()

        ShowWaitCursor()

        ' Set location info
        m_Location.Warehouse = txtWarehouse.Text
        m_Location.Location = txtLocation.Text

        m_LocationStockInfo.Client = ""
        m_LocationStockInfo.Warehouse = txtWarehouse.Text
        m_LocationStockInfo.Location = txtLocation.Text

        HideWaitCursor()

        ' Show the location info
        txtZone.Text = m_Location.Zone

        ' Display Pallet List...
        ' Add Data to the ListView Controls

        Dim i As Integer                                                ' Counter
        Dim j As Integer                                                ' Another counter
        Dim ListItemCnt As Integer                                    ' # of Pallets in List
        Dim ItemCnt As Integer                                    ' # of Items in List
        Dim LvwItem As ListViewItem                                    ' To store an item to display
        Dim LvwItemSub As ListViewItem.ListViewSubItem                 ' Sub-items for a ListItem
        Dim uom As String

        ' First, the Pallet list...
        ListItemCnt = m_LocationStockInfo.PalletListCount

        If ListItemCnt > 0 Then
            j = 0

            For i = 0 To ListItemCnt - 1

                ' Create a new instance of a Listview item
                LvwItem = New ListViewItem

                ' j runs one ahead of i, so the # column is 1-based: the row at index 0 shows 1.
                j += 1
                With LvwItem
                    ' # - add with value of j
                    .Text = j

                    ' Add remaining subitems

                    ' Pallet No
                    .SubItems.Add(m_LocationStockInfo.PalletList_PalletNo(i).ToString)
                End With

                ' Add Item to List
                ListView_PL.Items.Add(LvwItem)
            Next

        End If

        ' Next, the Item-Qty list...
        ItemCnt = m_LocationStockInfo.ItemQtyListCount

        If ItemCnt > 0 Then
            j = 0

            For i = 0 To ItemCnt - 1

                ' Create a new instance of a Listview item
                LvwItem = New ListViewItem

                j += 1
                ' The UOM is read once and used both for its own column and to format both
                ' quantities.
                uom = m_LocationStockInfo.ItemQtyList(i).UOM.ToString()
                With LvwItem
                    ' # - add with value of j
                    .Text = j

                    ' Add remaining subitems

                    ' Client
                    .SubItems.Add(m_LocationStockInfo.ItemQtyList(i).Client.ToString)

                    ' Item No
                    .SubItems.Add(m_LocationStockInfo.ItemQtyList(i).ItemNo.ToString)

                    ' UOM
                    .SubItems.Add(uom)

                    ' Qty Avail
                    .SubItems.Add(clsUOM.FormatQty(uom, m_LocationStockInfo.ItemQtyList(i).QtyAvail))

                    ' Qty Booked
                    .SubItems.Add(clsUOM.FormatQty(uom, m_LocationStockInfo.ItemQtyList(i).QtyBooked))

                    ' Item Description
                    .SubItems.Add(m_LocationStockInfo.ItemQtyList(i).ItemDescription.ToString)
                End With

                ' Add Item to List
                ListView_PI.Items.Add(LvwItem)
            Next

        End If

        ' ...List of Location info ...
        AddListView(ListView_LD, "Zone", m_Location.Zone)
        AddListView(ListView_LD, "Zone Type", m_Location.ZoneType)
        AddListView(ListView_LD, "Storage Type", m_Location.StorageType)
        ' Option Compare Text makes these comparisons ignore case, so "y" also shows YES. Any
        ' other value, empty included, shows No.
        AddListView(ListView_LD, "Pickface?", IIf(m_Location.PickHoldType = "Y", "YES", "No"))
        AddListView(ListView_LD, "Status", m_Location.AvailStatus)
        AddListView(ListView_LD, "Bonded Location?", IIf(m_Location.BondedStatus = "Y", "YES", "No"))

        AddListView(ListView_LD, "Max Weight (kg)", m_Location.Weight)

        AddListView(ListView_LD, "Usable Height (mm)", m_Location.Height)
        AddListView(ListView_LD, "Usable Width (mm)", m_Location.Width)
        AddListView(ListView_LD, "Usable Depth (mm)", m_Location.Depth)
        AddListView(ListView_LD, "Usable Volume (M3)", m_Location.Volume)

        AddListView(ListView_LD, "Physical Height (mm)", m_Location.PhyHeight)
        AddListView(ListView_LD, "Physical Width (mm)", m_Location.PhyWidth)
        AddListView(ListView_LD, "Physical Depth (mm)", m_Location.PhyDepth)
        AddListView(ListView_LD, "Physical Volume (M3)", m_Location.PhyVolume)

        ' Only values above 1 count as mixed: 3 shows "3 SKUs", while 1 or 0 shows No. IIf
        ' evaluates both branches before it chooses one.
        AddListView(ListView_LD, "Allow Mixed Items?", IIf((m_Location.MultiSku > 1), m_Location.MultiSku & " SKUs", "No"))

        AddListView(ListView_LD, "Max Pallets", m_Location.PalletLimit)

    End Sub

    Private Sub AddListView(ByRef InListView As ListView, ByVal InParam As String, ByVal InParamValue As String)
        ' Add to List
        Dim LvwItem As ListViewItem                                    ' To store an item to display

        ' Create a new instance of a Listview item
        LvwItem = New ListViewItem

        ' Add remaining subitems
        With LvwItem
            ' Property Desc
            .Text = InParam

            ' Property Value
            .SubItems.Add(InParamValue)
        End With

        ' Add Item to List
        InListView.Items.Add(LvwItem)

    End Sub

#End Region

#Region "Clear, Tab and ListView functions"

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearAll(True)
    End Sub

    Private Sub ClearAll(Optional ByVal InAlsoClearLocation As Boolean = False)
        If InAlsoClearLocation Then
            txtLocation.Text = ""
            txtZone.Text = ""
        End If
        ListView_PL.Items.Clear()
        ListView_PI.Items.Clear()
        ListView_PI_Details.Items.Clear()

        If chkShowDetails.Checked = True Then
            ' show the grid
            chkShowDetails.Checked = False
        End If

        ListView_LD.Items.Clear()

        SetFocusTextbox(txtLocation, False)
    End Sub

    Private Sub InitListView()
        ' Initialise Listview controls
        Dim i As Integer                                        ' An Index
        Dim LVC As ListView.ColumnHeaderCollection              ' Temporary object

        ' Definition for the Pallets tab, 
        With ListView_PL
            .Items.Clear()
            LVC = .Columns
            With LVC
                .Clear()
                ' Add columns to Listview
                ' ...the index column
                .Add(LV_GridColumnHeader("#", -1, ""))
                ' ...the pallet number column
                .Add(LV_GridColumnHeader("Pallet No", -1, ""))
                ' End of the columns
            End With
            LVC = Nothing

            ' Set other properties
            .FullRowSelect = True                               ' Select the whole row, not just a cell!
            .View = View.Details                                ' Show as a table.
            ' The list is widened to the tab control's width while keeping its designer height.
            .Size = New Size(TabControl1.Size.Width, .Size.Height)
        End With

        ' Definition for the Items tab, 
        With ListView_PI

            ' Remove any old data
            .Items.Clear()

            ' Add columns to Items Listview
            LVC = .Columns
            With LVC
                .Clear()

                ' FIXED COLUMNS
                ' ...the index column
                .Add(LV_GridColumnHeader("#", -1, ""))
                ' ... The Client, Item No, UOM, quantities and description columns
                .Add(LV_GridColumnHeader("Client", -1, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Qty Avail", -1, ""))
                .Add(LV_GridColumnHeader("Qty Booked", -1, ""))
                .Add(LV_GridColumnHeader("Item Description", -1, ""))

                ' End of the columns
            End With
            LVC = Nothing

            ' Set other properties
            .FullRowSelect = True                               ' Select the whole row, not just a cell!
            .View = View.Details                                ' Show as a table.
            .Size = New Size(TabControl1.Size.Width, .Size.Height)

        End With

        ' Initialise ListView for Details
        With ListView_PI_Details

            ' Add columns to Details Listview
            LVC = .Columns
            With LVC
                ' FIXED COLUMNS
                ' ... The Param and Value
                .Add(LV_GridColumnHeader("Param", -1, ""))
                .Add(LV_GridColumnHeader("Value", -1, ""))

                ' End of the columns
            End With
            LVC = Nothing

            ' Set other properties
            .FullRowSelect = True                               ' Select the whole row, not just a cell!
            .View = View.Details                                ' Show as a table.
            ' This list starts behind ListView_PI so the item list shows first. Its columns are
            ' added without clearing, so they would accumulate if this routine ran again. It is
            ' called only from Load.
            .SendToBack()

        End With

        ' ALWAYS set this control to be enabled
        chkShowDetails.Enabled = True

        ' Definition for the Location Details tab, 
        With ListView_LD

            ' Remove any old data
            .Items.Clear()

            ' Add columns to Location Details Listview
            LVC = .Columns
            With LVC
                .Clear()

                ' FIXED COLUMNS
                ' ... The Param and Value
                .Add(LV_GridColumnHeader("Param", -1, ""))
                .Add(LV_GridColumnHeader("Value", -1, ""))

                ' End of the columns
            End With
            LVC = Nothing

            ' Set other properties
            .FullRowSelect = True                               ' Select the whole row, not just a cell!
            .View = View.Details                                ' Show as a table.
            .Size = New Size(TabControl1.Size.Width, .Size.Height)

        End With
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case TabControl1.SelectedIndex
            ' Only the Pallets tab resets the menu. On other tabs the menu keeps its last text,
            ' and MenuItem1_Click and MenuItem2_Click do nothing.
            Case TAB_LOCATION_PALLETS
                ' Digit Menu (MenuItem1) - no change
                MenuItem1.Text = ML_Text("Clear")

                ' String Menu (MenuItem2) - no change
                MenuItem2.Text = ML_Text("Query")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

                SetFocusTextbox(txtLocation, False)

        End Select

    End Sub

    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        If g_Platform <> "WINCE" Then
            ' Resize tabs (if running on previous device
            ' WinCE is always a windowed environment...
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    ' While the input panel is up, the tab control shrinks to leave room for it.
                    ' At YScaling 2.0 the height is 370 instead of 530. Resizing is skipped on
                    ' "WINCE" and at a scaling of 2.5 or more.
                    TabControl1.Height = CInt(185.0 * g_DeviceInfo.YScaling)
                Else
                    TabControl1.Height = CInt(265.0 * g_DeviceInfo.YScaling)
                End If
            End If
        End If

    End Sub

#End Region

#Region "Panel Click Events"

    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll(True)
    End Sub

    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetLocationStockInfo()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' This will implement the Clear menu items for each tab

        Select Case TabControl1.SelectedIndex
            Case TAB_LOCATION_PALLETS
                ClearAll(True)
        End Select

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' This will implement the Query menu items for each tab

        Select Case TabControl1.SelectedIndex
            Case TAB_LOCATION_PALLETS
                GetLocationStockInfo()
        End Select

    End Sub

#End Region

#Region "Popup functions"

    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        ' This will display the Locations popup screen as a Popup

        If txtWarehouse.Text = "" Then
            ' This falls back to the user's default warehouse, so the location popup gets a
            ' warehouse whenever the profile holds one.
            txtWarehouse.Text = g_UserProfile.Warehouse
        End If

        ' Set action for the control when we get back here...
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        g_frmPopup.PopupLocations(Me, txtLocation, txtWarehouse.Text)
    End Sub

    Private Sub btnFind_PI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind_PI.Click
        ' This routine will find the next occurrence of the string in the 
        ' txtToFind_PI control within ListView_PI and 'select' this row

        ' Initialisation
        Dim i As Integer
        Dim find_value As String
        Dim text_value As String
        Dim LastColumn As Integer
        Dim Found As Boolean
        Dim ListItem As ListViewItem
        Dim TotalRows As Integer
        find_value = txtToFind_PI.Text

        If find_value = "" Then
            Exit Sub
        Else
            ' The text is wrapped as a Like pattern, so it matches anywhere in a cell. Option
            ' Compare Text makes the match ignore case, and any ?, #, * or [ typed by the user
            ' acts as a pattern character.
            text_value = "*" & find_value & "*"
        End If

        ' Now, some housekeeping on the ListView itself
        ' ...total columns added (0 is the first, and equals 1 physical column!)
        LastColumn = ListView_PI.Columns.Count
        ' With no columns there is nothing to search.
        If LastColumn = 0 Then Exit Sub

        ' ...now, setup variables
        TotalRows = -1                              ' This will be the total
        ' rows we process

        Found = False                               ' Flag if the desired row is found

        For Each ListItem In ListView_PI.Items
            ' TotalRows starts at -1 so that it always equals the zero-based index of the current
            ' row. That index is used to select the row and scroll to it.
            TotalRows += 1                          ' Increment regardless of any other situation

            ' We only want to reset the match if we are NOT trying to match the same text as the last
            ' match and we are after the FIRST match OR we are doing the same match again
            If ((find_value = MatchText_PI) And (TotalRows > MatchRow_PI)) Or (find_value <> MatchText_PI) Then

                ' Start looking a sub-items
                ' ...check first column first
                If ListItem.Text Like text_value Then
                    Found = True
                End If

                ' If not found in the first column (or the first column is the only one), then 
                ' start look through them
                If LastColumn > 1 And Found = False Then
                    ' Every row must carry a sub-item for each column. Rows built in
                    ' GetLocationStockInfo have seven cells to match the seven headers, and a
                    ' shorter row would fail here.
                    For i = 1 To LastColumn - 1
                        If ListItem.SubItems(i).Text Like text_value Then
                            Found = True
                            Exit For
                        End If

                    Next
                End If

                ' If found, exit FOR loop!
                If Found Then
                    MatchRow_PI = TotalRows
                    ListView_PI.Items(TotalRows).Selected = True
                    ListView_PI.EnsureVisible(TotalRows)
                    MatchText_PI = find_value
                    Exit For
                End If
            End If
        Next

        ' If we haven't found a match, reset matching variables
        If Not Found Then
            ' If the search reaches the end after an earlier hit, it reports end of list. If
            ' nothing was hit at all, it reports not found. Either way the match state is reset,
            ' so the next press starts from the first row.
            If MatchText_PI = find_value Then
                MsgBox("End of list.", , "Find")
            Else
                MsgBox("'" & find_value & "' not found.", , "Find")
            End If
            MatchRow_PI = -1
            MatchText_PI = ""
        End If
    End Sub

    Private Sub chkShowDetails_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDetails.CheckStateChanged
        ' Routine to show or hide the details of the selected row
        Dim ItemCnt As Integer
        Dim ItemIndex As Integer
        Dim LvwItem As ListViewItem
        Dim ColumnIndex As Integer

        If chkShowDetails.Checked Then
            ' Remove any old data
            ListView_PI_Details.Items.Clear()

            ' Just the first SELECTED row on ListView_PI
            For Each ItemIndex In ListView_PI.SelectedIndices

                LvwItem = New ListViewItem
                With LvwItem
                    ' First field added is always the column header
                    .Text = ListView_PI.Columns.Item(0).Text
                    .SubItems.Add(ListView_PI.Items.Item(ItemIndex).Text)
                End With

                ' Add Item to List
                ListView_PI_Details.Items.Add(LvwItem)

                ' Get total number of columns (if any)
                ItemCnt = ListView_PI.Items.Item(ItemIndex).SubItems.Count

                ' Add other row attributes (if any)
                For ColumnIndex = 1 To ItemCnt - 1
                    LvwItem = New ListViewItem
                    With LvwItem
                        ' First field added is always the column header
                        .Text = ListView_PI.Columns.Item(ColumnIndex).Text
                        .SubItems.Add(ListView_PI.Items.Item(ItemIndex).SubItems.Item(ColumnIndex).Text)
                    End With

                    ' Add Item to List
                    ListView_PI_Details.Items.Add(LvwItem)
                Next

                ' There can only be one result (currently), so exit
                ' once we get one!
                Exit For
            Next

            ' Finally, bring the right ListView to the front.
            ListView_PI.SendToBack()
            ' ListView_PI and ListView_PI_Details share the same position and size, so z-order
            ' alone decides which one is seen.
            ListView_PI_Details.BringToFront()
        Else
            ' Do opposite...
            ListView_PI_Details.SendToBack()
            ListView_PI.BringToFront()
        End If
    End Sub
#End Region

#Region " Warehouse & Location Functions"

    Private Sub btnWarehouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click
        ' This will display the Warehouses popup screen as a Popup

        ' Set action for the control when we get back here...
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        ' Display the Popup
        g_frmPopup.PopupUserWarehouses(Me, Me.txtWarehouse, g_UserProfile.UserID)
    End Sub

    Private Sub txtLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtWarehouse_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWarehouse.KeyUp
        ' Test for the EscapeSequence
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ProcessText2(txtWarehouse)
        End If
    End Sub

    Private Sub txtWarehouse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWarehouse.TextChanged
    End Sub

#End Region

#Region "Open Form events..."

    Private Sub btnPalletDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPalletDetails.Click
        ' Open a form to show the pallet query screen

        Dim Frm As frmQueryPallet
        Dim i As Integer
        Dim Text As String

        ' Check that a pallet is selected
        If ListView_PL.SelectedIndices.Count < 1 Then
            Sound_Error()
            ErrorMsgBox("Please select a pallet.", Me.Text)
        Else

            ' Get the selected item
            Text = ""
            For Each i In ListView_PL.SelectedIndices
                ' Only the first selected row is used. Index 1 is the Pallet No column.
                Text = ListView_PL.Items(i).SubItems(1).Text.ToString()
                Exit For
            Next
            If Text = "" Then
                Sound_Error()
                ErrorMsgBox("Please select a pallet.", Me.Text)
            Else
                ' Call the pallet query screen for the selected pallet
                Frm = CType(OpenForm("frmQueryPallet", True), frmQueryPallet)
                ' The client passed is the global g_Client, since the pallet list holds no client
                ' column.
                Frm.Client = g_Client
                Frm.PalletNo = Text

                ' Pallet info is loaded after Show, as the screen's Load empties its lists.
                Frm.Show()
                Frm.GetPalletInfo()
                Frm.BringToFront()
            End If
        End If


    End Sub

    Private Sub txtLocation_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLocation.KeyUp
        ' Callback for KeyUp event

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' ProcessText2 runs before the query, so the query reads the box as ProcessText2
            ' leaves it.
            ProcessText2(txtLocation)
            GetLocationStockInfo()
        End If
    End Sub

    Private Sub txtToFind_PI_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToFind_PI.KeyUp
        ' Callback for KeyUp event

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ProcessText2(txtToFind_PI)
        End If
    End Sub

#End Region

End Class
