Imports System.Linq
Imports System.Reflection

''' <summary>
''' The steps the picking and despatch tests share: open a job's form as the menus do, scan into a
''' box (Enter), and choose a row of the pick-list popup as the user does.
''' </summary>
Public MustInherit Class PickingSteps
  Inherits MiscSteps

  ''' <summary>Fresh data (after the SQL Arrange, if given), the user logged in, and the job's form opened as its menu key does.</summary>
  Protected Shared Function OpenJob(FormName As String, Optional UserID As String = RfUser, Optional Password As String = RfPassword, Optional MenuType As String = "STANDARD", Optional Arrange As String = "") As Form
    ' ConnectAsMain sets up the data for the menu type; the Arrange SQL runs after it and before
    ' login, so login already sees the changed rows.
    ConnectAsMain(MenuType)
    If Arrange <> "" Then Sql(Arrange)
    Assert.Equal("", LogIn(UserID, Password))
    OnUi(Sub()
           ' The warehouse and the menus are set as the main menu would set them, on the UI
           ' thread, before any job form is opened.
           g_WarehouseInfo.Warehouse = g_UserProfile.Warehouse
           AssignMenus(g_DeviceInfo.MenuType)
         End Sub)
    ' OpenForm runs through OnUi rather than Act, so messages raised while the form opens are not
    ' collected or answered here.
    Dim Job As Form = OnUi(Function() OpenForm(FormName))
    Return WaitForm(Function(f) f Is Job)
  End Function

  ''' <summary>Ticks a radio button or check box.</summary>
  Protected Shared Sub Tick(Owner As Form, Name As String)
    Dim Box As Control = Ctl(Owner, Name)
    ' Checked is set by late binding, so a RadioButton and a CheckBox both work without a cast to
    ' either type.
    OnUi(Sub() CallByName(Box, "Checked", CallType.Let, True))
  End Sub

  ''' <summary>Lines of a list view: the texts of each row's cells, joined by "|".</summary>
  Protected Shared Function Rows(Owner As Form, ListName As String) As String()
    Dim List As ListView = CType(Ctl(Owner, ListName), ListView)
    ' SubItems(0) is the item's own text, so the row "1|TN-100|20|0|20|" begins with the first
    ' column.
    Return OnUi(Function() List.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray())
  End Function

  ''' <summary>
  ''' In the open pick-list popup, taps the first row with a cell equal to Cell and Select; the
  ''' calling form comes back to the front and is activated. Returns the rows the popup listed.
  ''' </summary>
  Protected Shared Function Choose(Caller As Form, Cell As String) As String()
    Dim Popup As frmPopup = WaitForm(Of frmPopup)()
    ' The rows are read before anything is selected, so callers see the full list the popup
    ' offered.
    Dim Listed As String() = Rows(Popup, "ListView1")
    OnUi(Sub()
           For Each r As ListViewItem In Popup.ListView1.Items
             ' Only an exact match of a whole cell selects a row, and the first such row is taken.
             ' If none matches, nothing is selected and Select is still clicked.
             If r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text = Cell) Then
               r.Selected = True
               Exit For
             End If
           Next
         End Sub)
    ' Select is clicked inside Act so that its message boxes are answered; the caller is then
    ' activated, as it would be when the popup hides.
    Act(Sub() Popup.btnSelect.PerformClick())
    Activated(Caller)
    Return Listed
  End Function

  ''' <summary>In the open option dialog, taps the button with the caption given; returns the messages the calling form then gave.</summary>
  Protected Shared Function ChooseOption(Caller As Form, Caption As String) As String
    Dim Options As frmOption = WaitForm(Of frmOption)()
    ' The first of the three option buttons that is visible and has the exact caption is clicked;
    ' First needs one to exist. The click's own messages are dropped, and only those from
    ' reactivation are returned.
    Act(Sub() Options.Controls.Find("btnOption1", True).Concat(Options.Controls.Find("btnOption2", True)).Concat(Options.Controls.Find("btnOption3", True)).Cast(Of Button).First(Function(b) b.Visible AndAlso b.Text = Caption).PerformClick())
    Return Activated(Caller)
  End Function

  ''' <summary>
  ''' The calling form activated again, as the window system does once a popup hides (Xvfb without a
  ''' window manager raises no Activated).
  ''' </summary>
  Private Shared Function Activated(Caller As Form) As String
    Return Act(Sub() GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Caller, New Object() {EventArgs.Empty}))
  End Function

End Class

''' <summary>Picking: by sales order (J17), pick orders (J18), ad hoc (J19), Solvimex (J20), the pick-list popup (J59) and the option dialog (J60).</summary>
Public Class PickingTests
  Inherits PickingSteps

  ''' <summary>
  ''' Picking by SO up to the quantity (after the SQL Arrange, if given): client TOSHI-NEU and sales order SO0001, a new pack pallet,
  ''' item TN-100 with its stock on pallet P0000001 chosen from the matching pallets, location and pallet scanned.
  ''' </summary>
  Private Function PickBySOUpToQty(Optional Arrange As String = "") As Form
    ' The optional SQL runs after OpenJob and login, unlike OpenJob's own Arrange, so its effect
    ' is seen only from the header scans onward.
    Dim Picking As Form = OpenJob("frmPicking")
    If Arrange <> "" Then Sql(Arrange)
    Tick(Picking, "rbH_PickBySO")
    Assert.Equal("", Scan(Picking, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Picking, "txtH_SONo", "SO0001"))
    ' SO0001 lists a TN-100 line showing 20, 0 and 20.
    Assert.Contains(Rows(Picking, "lvwD_Listview"), Function(r) r.Contains("|TN-100|20|0|20|"))
    ' A new pack pallet is generated before the item scan, which then opens the popup of pallets
    ' holding the item.
    Assert.Equal("", Tap(Ctl(Picking, "btnTQ_NewPallet")))
    Assert.Equal("", Scan(Picking, "txtTQ_ItemNo", "TN-100"))
    Assert.Contains(Choose(Picking, "P0000001"), Function(r) r.Contains("|A-01-01-1|P0000001|"))
    Assert.Equal("", Scan(Picking, "txtTQ_Location", "A-01-01-1"))
    ' The quantity scan is left to the caller, so each test chooses how much to pick.
    Assert.Equal("", Scan(Picking, "txtTQ_PalletNo", "P0000001"))
    Return Picking
  End Function

  <Fact>
  Public Sub PickBySO_ItemQtyFromMatchingPallet_BooksItOnThePackPallet()
    Dim Picking As Form = PickBySOUpToQty()
    Dim PackPallet As String = Ctl(Picking, "cboTQ_PackPalletNo").Text
    Assert.NotEqual("", PackPallet)
    Scan(Picking, "txtTQ_Qty", "4")

    Assert.Equal(4.0, CDbl(Sql("select sum(qty) from despatch_detail where so_no = @p0 and pallet_no = @p1 and item_no = 'TN-100'", "SO0001", PackPallet)))
    Assert.Equal(4.0, CDbl(Sql("select qty_picked from so_detail where so_no = @p0 and line_no = 1", "SO0001")))
    ' The asserted total of P0000001 is 20 after the pick.
    Assert.Equal(20.0, CDbl(Sql("select sum(qty) from stock where pallet_no = 'P0000001'")))
    ' The history row lists TN-100 with 4 picked against SO0001.
    Assert.Contains(Rows(Picking, "lvwTH_Listview"), Function(r) r.StartsWith("1|TN-100|||4|SO0001|"))
  End Sub

  <Fact>
  Public Sub PickBySO_MoreThanOpen_IsRefusedWhereTheClientForbidsOverpicking()
    ' The client's over-pick flag is set to N after the form opens and before the order is loaded.
    Dim Picking As Form = PickBySOUpToQty("update client set picking_allow_over_pick_flag = 'N' where client = 'TOSHI-NEU'")
    ' 21 is one more than the 20 open on the line, so the pick is refused and no despatch detail
    ' row is written.
    Assert.Contains("Overpicking is not allowed for client TOSHI-NEU!", Scan(Picking, "txtTQ_Qty", "21"))
    Assert.Equal(0, CInt(Sql("select count(*) from despatch_detail where so_no = 'SO0001'")))
  End Sub

  <Theory>
  <InlineData("PT GEN", "Pick tasks have been created for sales order SO0001. Picking by WO is required for this sales order.")>
  <InlineData("CLOSED", "Sales order SO0001 is currently in CLOSED status. Only sales orders in WAITING or PICKING status can be picked.")>
  Public Sub PickBySO_OrderNotWaitingOrPicking_IsRefused(Status As String, Refusal As String)
    Dim Picking As Form = OpenJob("frmPicking")
    ' status2 is set before the order is scanned, so the refusal comes from the order check. Each
    ' status gives its own message.
    Sql("update so_header set status2 = @p0 where so_no = 'SO0001'", Status)
    Tick(Picking, "rbH_PickBySO")
    Scan(Picking, "txtH_Client", "TOSHI-NEU")
    Assert.Contains(Refusal, Scan(Picking, "txtH_SONo", "SO0001"))
    ' Pressing Pick with a pack pallet and an item is refused as well, so the status rule holds at
    ' the pick, not only at the header.
    Assert.Contains("the Sales Order must be in WAITING or PICKING status", Enter(Picking, "btnTQ_Pick", "cboTQ_PackPalletNo", "P0000098", "txtTQ_ItemNo", "TN-100"))
  End Sub

  <Theory>
  <InlineData("WO0001", "", "update stock_movement set task_no = null where works_order = 'WO0001'", "Work order WO0001 could not be read in full.")>
  <InlineData("SO0001", "", "alter table so_detail rename to so_detail_lost", "Sales order SO0001 could not be read in full.")>
  <InlineData("SO0001", "BELDAVIK", "alter table so_detail rename to so_detail_lost", "Sales order SO0001 could not be read in full.")>
  Public Sub PickOrderLinesThatCannotBeRead_AreReported(Order As String, Customisation As String, Breaking As String, Report As String)
    Dim Picking As Form = OpenJob("frmPicking")
    ' The customisation code is set even when empty, so the two SO0001 cases differ only in it.
    Sql("update client set customisation_code = @p0 where client = 'TOSHI-NEU'", Customisation)
    ' Breaking is run as given: either the WO task numbers are nulled, or the SO detail table is
    ' renamed away, so the order's lines cannot be read.
    Sql(Breaking)
    ' Orders starting with "WO" use the WO radio button and box; all others use the SO ones.
    Dim ByWO As Boolean = Order.StartsWith("WO")
    Tick(Picking, If(ByWO, "rbH_PickByWO", "rbH_PickBySO"))
    Scan(Picking, "txtH_Client", "TOSHI-NEU")
    Assert.Contains(Report, Scan(Picking, If(ByWO, "txtH_WONo", "txtH_SONo"), Order))
  End Sub

  <Fact>
  Public Sub PickAdhoc_NewSOForCustomer_CreatesTheADHOCHeader()
    Dim Adhoc As Form = OpenJob("frmPickingAdhoc")
    Assert.Equal("", Scan(Adhoc, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Adhoc, "txtH_Customer", "CUST1"))
    Tap(Ctl(Adhoc, "btnH_NewSONo"))
    Dim SONo As String = Ctl(Adhoc, "txtH_SONo").Text
    ' The first new SO number expected here is SO1001.
    Assert.Equal("SO1001", SONo)
    Assert.Contains("Sales Order SO1001 header initialised.", Tap(Ctl(Adhoc, "btnH_CreateSOHeader")))
    Assert.Equal("ADHOC", Sql("select order_type from so_header where client = 'TOSHI-NEU' and so_no = @p0 and customer = 'CUST1'", SONo))
    ' A second Create on the same number is refused, and the header keeps its ADHOC type.
    Assert.Contains("header has already been created", Tap(Ctl(Adhoc, "btnH_CreateSOHeader")))
  End Sub

  <Fact>
  Public Sub Picking2_PickOrderTaskQty_CompletesTheOrder()
    Dim Picking2 As Form = OpenJob("frmPicking2", "TESTUSER1", "TEST1")
    Tick(Picking2, "rbH_PickByWO")
    Assert.Equal("", Scan(Picking2, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Picking2, "txtH_WONo", "WO0001"))
    Assert.Equal("CUST1", Ctl(Picking2, "txtH_Customer").Text)
    Assert.Contains(Rows(Picking2, "lvwOI_Listview"), Function(r) r.Contains("|TN-100|10|0|10|"))

    ' The pack pallet is typed without Enter; the combo's text is enough for the pick.
    Fill(Picking2, "cboTQ_PackPalletNo", "P0000097")
    Assert.Equal("", Scan(Picking2, "txtTQ_ItemNo", "TN-100"))
    ' The item scan fills the task's from-location and from-pallet, which the next two scans must
    ' match.
    Assert.Equal("B-01-01-1", Ctl(Picking2, "txtTQ_WOLocationFrom").Text)
    Assert.Equal("P0000011", Ctl(Picking2, "txtTQ_WOPalletFrom").Text)
    Assert.Equal("", Scan(Picking2, "txtTQ_Location", "B-01-01-1"))
    Assert.Equal("", Scan(Picking2, "txtTQ_PalletNo", "P0000011"))
    ' Picking the task's full 10 completes the order and closes task row 1.
    Assert.Contains("Pick Order WO0001 completed.", Scan(Picking2, "txtTQ_Qty", "10"))
    Assert.Equal(10.0, CDbl(Sql("select sum(qty) from despatch_detail where wo_no = 'WO0001' and pallet_no = 'P0000097'")))
    Assert.Equal("CLOSED", Sql("select status from stock_movement where row_id = 1"))
  End Sub

  <Fact>
  Public Sub PickingSolvimex_WholePalletOfTheOrder_IsPickedOntoThePackPallet()
    Dim Picking As Form = OpenJob("frmPickingRALVIMEX_WELTAVEX")
    Assert.Equal("", Enter(Picking, "btnH_Get", "txtH_Client", "TOSHI-NEU", "txtH_WONo", "WO0001"))
    Assert.Equal("CUST1", Ctl(Picking, "txtH_Customer").Text)
    Assert.Contains(Rows(Picking, "lvwD_Listview"), Function(r) r.Contains("|TN-100|10|0|10|"))

    ' Picking by pallet number moves the whole pallet.
    Tick(Picking, "rbT_PalletNo")
    Assert.Contains("All items picked.", Enter(Picking, "btnT_Pick", "cboT_PackPalletNo", "P0000096", "txtT_ItemNo", "TN-100", "txtT_PalletNo", "P0000011"))
    ' Worked example: although the line asks for 10, all 100 on P0000011 go to the pack pallet,
    ' which leaves P0000011 at 0.
    Assert.Equal(100.0, CDbl(Sql("select sum(qty) from despatch_detail where wo_no = 'WO0001' and pallet_no = 'P0000096'")))
    Assert.Equal("CLOSED", Sql("select status from stock_movement where row_id = 1"))
    Assert.Equal(0.0, CDbl(Sql("select sum(qty) from stock where pallet_no = 'P0000011'")))
  End Sub

  <Fact>
  Public Sub PickingSolvimex_UnknownWorksOrder_SaysSo()
    Dim Picking As Form = OpenJob("frmPickingRALVIMEX_WELTAVEX")
    Assert.Contains("Work Order WO9999 does not exist.", Enter(Picking, "btnH_Get", "txtH_Client", "TOSHI-NEU", "txtH_WONo", "WO9999"))
  End Sub

  <Fact>
  Public Sub ClosePick_BackOrderOption_SetsTheSOToBackorder()
    Dim Picking As Form = OpenJob("frmPicking")
    Tick(Picking, "rbH_PickBySO")
    Scan(Picking, "txtH_Client", "TOSHI-NEU")
    Scan(Picking, "txtH_SONo", "SO0001")
    Assert.Equal("", Tap(Ctl(Picking, "btnH_ClosePick")))
    ' The "Close Now/Resume Later" option sets the order to BACKORDER and clears the header status
    ' box.
    Assert.Contains("Sales Order SO0001 set to Backorder.", ChooseOption(Picking, "Close Now/Resume Later"))
    Assert.Equal("BACKORDER", Sql("select status2 from so_header where so_no = 'SO0001'"))
    Assert.Equal("", Ctl(Picking, "txtH_Status").Text)
  End Sub

  <Fact>
  Public Sub PickListPopups_ClientThenPickableSO_FillTheHeaderAndLoadTheOrder()
    Dim Picking As Form = OpenJob("frmPicking")
    Tick(Picking, "rbH_PickBySO")
    Tap(Ctl(Picking, "btnH_Client"))
    Dim Clients As String() = Choose(Picking, "TOSHI-NEU")
    ' The client popup lists other clients too, such as ACME, and choosing TOSHI-NEU fills the
    ' client box.
    Assert.Contains(Clients, Function(r) r.Contains("|ACME|Acme Trading Ltd"))
    Assert.Equal("TOSHI-NEU", Ctl(Picking, "txtH_Client").Text)

    Tap(Ctl(Picking, "btnH_SONo"))
    Dim Orders As String() = Choose(Picking, "SO0001")
    ' The SO popup row carries the order, its customer reference and its customer; choosing it
    ' fills the customer name and loads the lines.
    Assert.Contains(Orders, Function(r) r.Contains("|SO0001|CREF-0001|CUST1|"))
    Assert.Equal("SO0001", Ctl(Picking, "txtH_SONo").Text)
    Assert.Equal("First Customer GmbH", Ctl(Picking, "txtH_CustomerName").Text)
    Assert.Contains(Rows(Picking, "lvwD_Listview"), Function(r) r.Contains("|TN-200|2|0|2|"))
  End Sub

  ''' <summary>The line of row Row chosen on the Details page and taken with Select; returns the messages.</summary>
  Private Function SelectDetailLine(Picking As Form, Row As Integer) As String
    ShowTab(Picking, "tabDetails")
    ' Row is zero-based on the Details list, and Select takes that line into the pick pages.
    PickRow(Picking, "lvwD_Listview", Row)
    Return Tap(Ctl(Picking, "btnD_Select"))
  End Function

  <Fact>
  Public Sub PickBySO_SerialOfTheSelectedLine_IsListedOnTheSerialPage()
    Dim Picking As Form = OpenJob("frmPicking")
    ' The tab control's size is asserted as the form lays it out.
    Assert.Equal(New Drawing.Size(240, 268), OnUi(Function() Ctl(Picking, "TabControl1").Size))
    Tick(Picking, "rbH_PickBySO")
    Scan(Picking, "txtH_Client", "TOSHI-NEU")
    Scan(Picking, "txtH_SONo", "SO0001")
    ' Row 1, the order's second line, is taken, and the serial page then accepts SN001 for it.
    Assert.Equal("", SelectDetailLine(Picking, 1))
    Tap(Ctl(Picking, "btnTQ_Serial"))
    Assert.Equal("", Scan(Picking, "txtTS_SerialNo", "SN001"))
    Assert.Equal({"SN001"}, Rows(Picking, "lvwTS_Listview"))
  End Sub

  <Fact>
  Public Sub TrxPageButtons_OfTheItemSerialAndPPQCartonPages_SwitchPages()
    Dim Picking As Form = OpenJob("frmPicking")
    Dim Tabs As TabControl = CType(Ctl(Picking, "TabControl1"), TabControl)
    ' The page buttons switch tabs directly: CsButton9 to Details and CsButton5 to Header.
    Tap(Ctl(Picking, "CsButton9"))
    Assert.Equal("tabDetails", OnUi(Function() Tabs.SelectedTab.Name))
    Tap(Ctl(Picking, "CsButton5"))
    Assert.Equal("tabHeader", OnUi(Function() Tabs.SelectedTab.Name))
  End Sub

  <Fact>
  Public Sub PickByWO_SelectedTask_IsPickedOntoThePackPallet()
    Dim Picking As Form = OpenJob("frmPicking")
    Tick(Picking, "rbH_PickByWO")
    Scan(Picking, "txtH_Client", "TOSHI-NEU")
    Assert.Equal("", Scan(Picking, "txtH_WONo", "WO0001"))
    ' The task row starts with "1|TN-100|10|0|10|".
    Assert.Contains(Rows(Picking, "lvwD_Listview"), Function(r) r.StartsWith("1|TN-100|10|0|10|"))
    Assert.Equal("", SelectDetailLine(Picking, 0))
    Fill(Picking, "cboTQ_PackPalletNo", "P0000097")
    Scan(Picking, "txtTQ_ItemNo", "TN-100")
    Assert.Equal("", Scan(Picking, "txtTQ_Location", "B-01-01-1"))
    Assert.Equal("", Scan(Picking, "txtTQ_PalletNo", "P0000011"))
    Assert.Contains("Pick Order WO0001 completed.", Scan(Picking, "txtTQ_Qty", "10"))
    Assert.Equal(10.0, CDbl(Sql("select sum(qty) from despatch_detail where wo_no = 'WO0001' and pallet_no = 'P0000097'")))
  End Sub

  <Fact>
  Public Sub Picking2_SOLineActivated_FindsItsPalletPicksAndTakesDataIdentifiers()
    Dim Picking2 As Form = OpenJob("frmPicking2", "TESTUSER1", "TEST1")
    Tick(Picking2, "rbH_PickBySO")
    Scan(Picking2, "txtH_Client", "TOSHI-NEU")
    Scan(Picking2, "txtH_SONo", "SO0001")
    ShowTab(Picking2, "tabOrderItems")
    PickRow(Picking2, "lvwOI_Listview", 0)
    ' Selecting the first line fills the detail list, whose row shows 20 open.
    Assert.Contains("8|Qty Open|20", Rows(Picking2, "lvwID_Listview"))
    Dim Items As Control = Ctl(Picking2, "lvwOI_Listview")
    ' OnItemActivate is raised through reflection, as a double tap or Enter on the row would. It
    ' loads the line's source pallet P0000001.
    Assert.Equal("", Act(Sub() GetType(ListView).GetMethod("OnItemActivate", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Items, New Object() {EventArgs.Empty})))
    Assert.Equal("P0000001", Text(Picking2, "txtTQ_WOPalletFrom"))

    Fill(Picking2, "cboTQ_PackPalletNo", "P0000097")
    Scan(Picking2, "txtTQ_ItemNo", "TN-100")
    Scan(Picking2, "txtTQ_Location", "A-01-01-1")
    Assert.Equal("", Scan(Picking2, "txtTQ_PalletNo", "P0000001"))
    ' Picking 4 from P0000001 answers "Picked OK".
    Assert.Contains("Picked OK", Scan(Picking2, "txtTQ_Qty", "4"))
    Tap(Ctl(Picking2, "btnTQ_ViewPallet"))
    ' View Pallet lists what is now on the pack pallet, 4 of TN-100.
    Assert.Contains(Choose(Picking2, "TN-100"), Function(r) r.StartsWith("1|TN-100|Widget 100|4|EA|"))

    ' A data identifier scan "Q5" sets Qty to 5. Typing "Q7" and pressing Param sets it to 7
    ' without a scan.
    Scan(Picking2, "txtTQ_Value", "Q5")
    Assert.Contains("5|Qty|5|2", Rows(Picking2, "lvwTQ_ListView"))
    Fill(Picking2, "txtTQ_Value", "Q7")
    Tap(Ctl(Picking2, "btnTQ_Param"))
    Assert.Contains("5|Qty|7|2", Rows(Picking2, "lvwTQ_ListView"))
    Fill(Picking2, "txtTSK_ItemNo", "TN-100")
    Tap(Ctl(Picking2, "btnTSK_UOM"))
    ' The UOM popup for TN-100 offers CTN, and choosing it fills the SKU page's unit.
    Choose(Picking2, "CTN")
    Assert.Equal("CTN", Text(Picking2, "txtTSK_UOM"))
  End Sub

  <Fact>
  Public Sub PickAdhoc_SKUOfTheSourcePallet_MovesItsQtyToTheMobilePallet()
    Dim Adhoc As Form = OpenJob("frmPickingAdhoc")
    Scan(Adhoc, "txtH_Client", "TOSHI-NEU")
    Scan(Adhoc, "txtH_MobileLocation", "MOB01")
    Scan(Adhoc, "txtH_Customer", "CUST1")
    Tap(Ctl(Adhoc, "btnH_NewSONo"))
    Tap(Ctl(Adhoc, "btnH_Get"))
    Scan(Adhoc, "txtTL_SourceLocation", "B-01-01-1")
    Scan(Adhoc, "txtTL_SourcePalletNo", "P0000011")
    ' SKU 4900000001002 stands for 12 of TN-100. One scan moves 12 to the mobile pallet, named
    ' after the client and SO1001 joined by "*", and leaves 88, that is 100 less 12, on P0000011.
    Assert.Equal("", Scan(Adhoc, "txtT3_SKUNo", "4900000001002"))
    Assert.Equal(12.0, CDbl(Sql("select qty from stock where pallet_no = 'TOSHI-NEU*SO1001' and item_no = 'TN-100'")))
    Assert.Equal(88.0, CDbl(Sql("select qty from stock where pallet_no = 'P0000011'")))
  End Sub

  ''' <summary>Pick order WO0002 of SO0001's serial item TN-200: one task of Qty from stock record RecNum on pallet PalletFrom.</summary>
  Private Sub AddSerialPickOrder(RecNum As Integer, Qty As Integer, PalletFrom As String)
    ' A released PICK order WO0002 is linked to SO0001, so its serial task belongs to that sales
    ' order.
    Sql("insert into works_order(client, wo_no, status, movement, customer, so_no, dlvr_date) values ('TOSHI-NEU', 'WO0002', 'RELEASED', 'PICK', 'CUST1', 'SO0001', '2024-04-01 00:00:00')")
    Sql("insert into stock_movement(row_id, client, works_order, task_no, activity, movement_type, sales_order, so_line_no, rec_num, item_no, uom, qty, qty_moved, grade, carton_no, pallet_from, warehouse_from, location_from, despatch_station, status) " &
        "values (3, 'TOSHI-NEU', 'WO0002', 1, 1, 'PICK', 'SO0001', 2, @p0, 'TN-200', 'EA', @p1, 0, 'A', '', @p2, 'WH1', 'B-01-02-1', 'DSP01', 'OPEN')", RecNum, Qty, PalletFrom)
  End Sub

  ''' <summary>Solvimex by serial: WO0002 loaded, a new pack pallet, item TN-200 and serial SN001 scanned; each box answered as named.</summary>
  Private Function PickSerialSN001(Picking As Form, ParamArray Buttons As String()) As String
    Enter(Picking, "btnH_Get", "txtH_Client", "TOSHI-NEU", "txtH_WONo", "WO0002")
    Tick(Picking, "rbT_SerialNo")
    Tap(Ctl(Picking, "btnT_NewPallet"))
    Scan(Picking, "txtT_ItemNo", "TN-200")
    ' The serial scan alone receives the named buttons; the earlier steps' messages are not
    ' returned.
    Return Scan(Picking, "txtT_SerialNo", "SN001", Buttons)
  End Function

  <Fact>
  Public Sub PickingSolvimex_AssignedSerial_PrintsThePackPalletAndClosesTheOrder()
    Dim Picking As Form = OpenJob("frmPickingRALVIMEX_WELTAVEX")
    ' The task names stock record 3 on P0000002 with quantity 1, so one scan of SN001 picks it
    ' all.
    AddSerialPickOrder(3, 1, "P0000002")
    Assert.Contains("All items picked.", PickSerialSN001(Picking))
    Dim PackPallet As String = Text(Picking, "cboT_PackPalletNo")
    Assert.Equal(PackPallet, Sql("select pallet_no from despatch_detail where wo_no = 'WO0002' and serial_no = 'SN001'"))
    ' The despatch pallet label is queued with the pack pallet as its first parameter.
    Assert.Equal(PackPallet, Sql("select param1 from print_queue where report_name = 'SYSRPT - RF PICKING DESPATCH PALLET LABEL'"))
    Assert.Contains("Work Order WO0002 closed.", Tap(Ctl(Picking, "btnT_CloseWO")))
    Assert.Equal("CLOSED", Sql("select status from works_order where wo_no = 'WO0002'"))
  End Sub

  <Fact>
  Public Sub PickingSolvimex_AlternateSerial_LeavesTheOrderToCloseUncompleted()
    Dim Picking As Form = OpenJob("frmPickingRALVIMEX_WELTAVEX")
    ' The task names record 12 on P0000012 with quantity 2, so SN001 is not its assigned serial.
    AddSerialPickOrder(12, 2, "P0000012")
    ' The first box is answered OK and the second Yes, which accepts SN001 as an alternate.
    Assert.Contains("is not assigned to pick order WO0002", PickSerialSN001(Picking, "OK", "Yes"))
    ' One of the task's two is moved, and stock record 3 shows 1 afterwards.
    Assert.Equal(1.0, CDbl(Sql("select qty_moved from stock_movement where row_id = 3")))
    Assert.Equal(1.0, CDbl(Sql("select qty from stock where rec_num = 3")))
    ' Closing an order that is not fully picked asks first; OK and Yes close it anyway.
    Assert.Contains("is not fully picked", Press(Picking, "btnT_CloseWO", "OK", "Yes"))
    Assert.Equal("CLOSED", Sql("select status from works_order where wo_no = 'WO0002'"))
  End Sub

  <Fact>
  Public Sub PickBySO_TrackedSerialsOnTheItemSerialPage_AreTakenOnceAtACheckDigitLocation()
    Dim Picking As Form = OpenJob("frmPicking")
    ' Check digits are turned on for every warehouse, TN-200 is made a tracked-serial item, and a
    ' barcode is added for it.
    Sql("update warehouse set checkdigit_flag = 'Y'")
    Sql("update product set serial_no_flag = 'T' where item_no = 'TN-200'")
    Sql("insert into product_barcode (client, item_no, barcode_no, uom, luom_qty, item_size, item_color, item_class, country_origin) values ('TOSHI-NEU', 'TN-200', '4900000002001', 'EA', 1, '', '', '', '')")
    Try
      OnUi(Sub()
             ' The warehouse is set to empty and back, so the assignment after these updates is a
             ' change of value. Finally leaves it empty again.
             g_WarehouseInfo.Warehouse = ""
             g_WarehouseInfo.Warehouse = g_UserProfile.Warehouse
           End Sub)
      Tick(Picking, "rbH_PickBySO")
      Scan(Picking, "txtH_Client", "TOSHI-NEU")
      Scan(Picking, "txtH_SONo", "SO0001")
      ShowTab(Picking, "tabTrxItemSerial")
      Fill(Picking, "cboTIS_PackPalletNo", "P0000097")
      Assert.Equal("", Scan(Picking, "txtTIS_Location", "B-01-02-162"))
      Assert.Equal("", Scan(Picking, "txtTIS_PalletNo", "P0000012"))
      Assert.Equal("", Tap(Ctl(Picking, "btnTIS_StartScan")))
      Scan(Picking, "txtTIS_ItemNo", "TN-200")
      Assert.Equal("", Scan(Picking, "txtTIS_SerialNo", "SN201"))
      ' The item may be scanned by its code or by its barcode; both serials are taken.
      Scan(Picking, "txtTIS_ItemNo", "4900000002001")
      Assert.Equal("", Scan(Picking, "txtTIS_SerialNo", "SN202"))
      Scan(Picking, "txtTIS_ItemNo", "4900000002001")
      ' SN201 is already listed, so it is refused.
      Assert.Contains("has already been added", Scan(Picking, "txtTIS_SerialNo", "SN201"))
      ' The newest serial is listed first.
      Assert.Equal({"TN-200|SN202", "TN-200|SN201"}, Rows(Picking, "lvwTIS_Listview"))
    Finally
      OnUi(Sub() g_WarehouseInfo.Warehouse = "")
    End Try
  End Sub

  <Fact>
  Public Sub Picking2_SerialWithItsDataIdentifier_IsListedWithoutIt()
    ' Data identifiers are enabled for the client, and "S" marks a serial number.
    Dim Picking2 As Form = OpenJob("frmPicking2", "TESTUSER1", "TEST1", Arrange:="update client set di_enabled_flag = 'Y' where client = 'TOSHI-NEU'; " &
                                   "insert into client_data_identifier (client, seq, di_type, data_identifier) values ('TOSHI-NEU', 2, 'SERIAL_NO', 'S')")
    Tick(Picking2, "rbH_PickBySO")
    Scan(Picking2, "txtH_Client", "TOSHI-NEU")
    Scan(Picking2, "txtH_SONo", "SO0001")
    ShowTab(Picking2, "tabOrderItems")
    PickRow(Picking2, "lvwOI_Listview", 1)
    Dim Items As Control = Ctl(Picking2, "lvwOI_Listview")
    Act(Sub() GetType(ListView).GetMethod("OnItemActivate", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Items, New Object() {EventArgs.Empty}))
    ShowTab(Picking2, "tabTrxSerial")
    ' The identifier is stripped: "SSN001" is listed as SN001.
    Assert.Equal("", Scan(Picking2, "txtTS_SerialNo", "SSN001"))
    Assert.Equal({"SN001"}, Rows(Picking2, "lvwTS_Listview"))
  End Sub

  <Theory>
  <InlineData("frmPicking", "tabTrxItemSerial", "TIS")>
  <InlineData("frmPicking", "tabTrxSKU", "TSK")>
  <InlineData("frmPicking2", "tabTrxItemSerial", "TIS")>
  <InlineData("frmPicking2", "tabTrxSKU", "TSK")>
  Public Sub StartScan_FromALocationNeverValidated_IsRefused(Job As String, Page As String, Prefix As String)
    Dim Picking As Form = OpenJob(Job, "TESTUSER1", "TEST1")
    Tick(Picking, "rbH_PickBySO")
    Scan(Picking, "txtH_Client", "TOSHI-NEU")
    Scan(Picking, "txtH_SONo", "SO0001")
    ShowTab(Picking, Page)
    ' The location and pallet are typed without Enter, so Location From is never validated, and
    ' Start Scan asks for it again. Prefix picks each page's controls, such as txtTIS_Location and
    ' txtTSK_Location.
    Fill(Picking, "cbo" & Prefix & "_PackPalletNo", "P0000097")
    Fill(Picking, "txt" & Prefix & "_Location", "A-01-01-1")
    Fill(Picking, "txt" & Prefix & "_PalletNo", "P0000001")
    Assert.Contains("Please re-validate Location From.", Tap(Ctl(Picking, "btn" & Prefix & "_StartScan")))
  End Sub

  ''' <summary>Picking2 by SO on the SKU page: SO0001, pack pallet P0000097, source A-01-01-1/P0000001, scan started and SKU 4900000001002 (12 of TN-100) scanned once.</summary>
  Private Function SkuScanOfSO0001() As Form
    Dim Picking2 As Form = OpenJob("frmPicking2", "TESTUSER1", "TEST1")
    Tick(Picking2, "rbH_PickBySO")
    Scan(Picking2, "txtH_Client", "TOSHI-NEU")
    Scan(Picking2, "txtH_SONo", "SO0001")
    ShowTab(Picking2, "tabTrxSKU")
    Fill(Picking2, "cboTSK_PackPalletNo", "P0000097")
    Scan(Picking2, "txtTSK_Location", "A-01-01-1")
    Scan(Picking2, "txtTSK_PalletNo", "P0000001")
    Assert.Equal("", Tap(Ctl(Picking2, "btnTSK_StartScan")))
    ' One scan of the SKU gives 12 of TN-100 against the 20 required.
    Assert.Equal("", Scan(Picking2, "txtTSK_SkuNo", "4900000001002"))
    Return Picking2
  End Function

  <Fact>
  Public Sub Picking2_SkuPosted_GoesOnTheSkuPagePackPallet()
    Dim Picking2 As Form = SkuScanOfSO0001()
    Tap(Ctl(Picking2, "btnTSK_PostTrx"))
    ' Posting puts the 12 from the single scan on the SKU page's pack pallet.
    Assert.Equal(12.0, CDbl(Sql("select sum(qty) from despatch_detail where so_no = 'SO0001' and pallet_no = 'P0000097'")))
  End Sub

  <Fact>
  Public Sub Picking2_SkuScannedPastTheRequiredQty_StopsPosting()
    Dim Picking2 As Form = SkuScanOfSO0001()
    ' Worked example: a second scan would make 2 × 12 = 24 against 20 required, so it is refused
    ' and Post is turned off.
    Assert.Contains("extended qty (24) exceeds required qty (20)", Scan(Picking2, "txtTSK_SkuNo", "4900000001002"))
    Dim Post As Control = Ctl(Picking2, "btnTSK_PostTrx")
    Assert.False(OnUi(Function() Post.Enabled))
  End Sub

  <Fact>
  Public Sub PickAdhoc_QtyOfAWholeCarton_MovesTheCartonToTheMobilePallet()
    Dim Adhoc As Form = OpenJob("frmPickingAdhoc")
    Scan(Adhoc, "txtH_Client", "TOSHI-NEU")
    Scan(Adhoc, "txtH_MobileLocation", "MOB01")
    Scan(Adhoc, "txtH_Customer", "CUST1")
    Tap(Ctl(Adhoc, "btnH_NewSONo"))
    Tap(Ctl(Adhoc, "btnH_Get"))
    Scan(Adhoc, "txtTL_SourceLocation", "A-01-01-1")
    Scan(Adhoc, "txtTL_SourcePalletNo", "P0000001")
    Fill(Adhoc, "txtT_CartonNo", "C0000001")
    Fill(Adhoc, "txtT_ItemNo", "TN-100")
    ' 12 is the whole of carton C0000001, so the carton itself moves to the mobile pallet.
    Assert.Equal("", Scan(Adhoc, "txtT_Qty", "12"))
    Assert.Equal("TOSHI-NEU*SO1001", Sql("select pallet_no from carton where carton_no = 'C0000001'"))
  End Sub

  <Fact>
  Public Sub PickByWO_ItemScannedWithNoTaskSelected_IsLookedUpAmongTheTasks()
    Dim Picking As Form = OpenJob("frmPicking")
    Tick(Picking, "rbH_PickByWO")
    Scan(Picking, "txtH_Client", "TOSHI-NEU")
    Scan(Picking, "txtH_WONo", "WO0001")
    ' With no task selected, the scanned item is looked up among the order's tasks. TN-200 has
    ' none on WO0001, so it is refused.
    Assert.Contains("Item TN-200 is not specified in the Sales Order/Work Order.", Scan(Picking, "txtTQ_ItemNo", "TN-200"))
    Assert.Equal("", Scan(Picking, "txtTQ_ItemNo", "TN-100"))
    ' TN-100 finds the task and fills its from-location and from-pallet.
    Assert.Equal("B-01-01-1", Text(Picking, "txtTQ_WOLocationFrom"))
    Assert.Equal("P0000011", Text(Picking, "txtTQ_WOPalletFrom"))
  End Sub

  <Fact>
  Public Sub PickByWO_TaskLocationScannedWithItsCheckDigit_IsTaken()
    Dim Picking As Form = OpenJob("frmPicking")
    Sql("update warehouse set checkdigit_flag = 'Y'")
    Try
      OnUi(Sub()
             ' The warehouse is set to empty and back, so the assignment after the flag update is
             ' a change of value. Finally leaves it empty again.
             g_WarehouseInfo.Warehouse = ""
             g_WarehouseInfo.Warehouse = g_UserProfile.Warehouse
           End Sub)
      Tick(Picking, "rbH_PickByWO")
      Scan(Picking, "txtH_Client", "TOSHI-NEU")
      Scan(Picking, "txtH_WONo", "WO0001")
      Assert.Equal("", SelectDetailLine(Picking, 0))
      Fill(Picking, "cboTQ_PackPalletNo", "P0000097")
      Scan(Picking, "txtTQ_ItemNo", "TN-100")
      ' The location is scanned in its check-digit form, and the scan must give no message.
      Assert.Equal("", Scan(Picking, "txtTQ_Location", "B-01-01-161"))
    Finally
      OnUi(Sub() g_WarehouseInfo.Warehouse = "")
    End Try
  End Sub

  <Fact>
  Public Sub PickBySO_SerialScannedAsAGS1Barcode_IsCheckedAndListedWithoutItsPrefixes()
    WithGS1(Sub()
              Dim Picking As Form = OpenJob("frmPicking")
              Tick(Picking, "rbH_PickBySO")
              Scan(Picking, "txtH_Client", "TOSHI-NEU")
              Scan(Picking, "txtH_SONo", "SO0001")
              Assert.Equal("", SelectDetailLine(Picking, 1))
              Tap(Ctl(Picking, "btnTQ_Serial"))
              ' TN-200's serials are 5 characters long; AI 21 holds the serial.
              Assert.Equal("", Scan(Picking, "txtTS_SerialNo", "]C121SN001"))
              ' The prefix ]C1 and AI 21 are removed, and only SN001 is listed.
              Assert.Equal({"SN001"}, Rows(Picking, "lvwTS_Listview"))
            End Sub)
  End Sub

End Class
