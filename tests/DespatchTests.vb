''' <summary>Despatch (J21-J26), replenishment (J27) and the serial swap of a sales order (J54).</summary>
Public Class DespatchTests
  Inherits PickingSteps

  ''' <summary>The menus' way to a despatch job: the main menu's Despatch key, then the job's key.</summary>
  Private Function OpenDespatchJob(Key As String, FormName As String, Optional MenuType As String = "STANDARD") As Form
    ' The menu type is passed on to OpenJob, which starts from fresh data and logs in before the
    ' main menu opens. The repack and carton-serial tests pass RALVIMEX_EU here, and the other
    ' tests use the default STANDARD.
    Dim MainMenu As Form = OpenJob("frmMainMenu", MenuType:=MenuType)
    Tap(Ctl(MainMenu, "Label4"))
    Dim DespatchMenu As Form = WaitForm(Function(f) f.Name = "frmDespatchMenu")
    ' The job is picked by label suffix, so Key "8" taps Label8 and Key "2" taps Label2. WaitForm
    ' then returns the first form whose Name equals FormName, which ties each key to the form the
    ' caller expects.
    Tap(Ctl(DespatchMenu, "Label" & Key))
    Return WaitForm(Function(f) f.Name = FormName)
  End Function

  ''' <summary>A packed despatch pallet P0000095 at the despatch station holding carton C0000095 (TN-100 x 12).</summary>
  Private Sub PackDespatchPallet()
    ' Each test here calls this after OpenDespatchJob, once OpenJob has set up its data. The three
    ' rows agree with one another: the stock and carton rows share rec_num 95, quantity 12, item
    ' TN-100 and pallet P0000095. The pallet stands PACKED at DSP01, where the stock row also
    ' lies.
    Sql("insert into pallet(pallet_no, client, warehouse, location, pl_status) values ('P0000095', 'TOSHI-NEU', 'WH1', 'DSP01', 'PACKED')")
    Sql("insert into stock(rec_num, client, item_no, pallet_no, carton_no, uom, qty, grade, warehouse, location) values (95, 'TOSHI-NEU', 'TN-100', 'P0000095', 'C0000095', 'EA', 12, 'A', 'WH1', 'DSP01')")
    Sql("insert into carton(carton_no, client, pallet_no, item_no, rec_num, uom, qty, outer_carton_no) values ('C0000095', 'TOSHI-NEU', 'P0000095', 'TN-100', 95, 'EA', 12, '')")
  End Sub

  ''' <summary>Whether a box lets the user type into it (enabled and not read-only).</summary>
  Private Function TakesInput(Box As Control) As Boolean
    ' Both properties are read on the UI thread. The control must be a TextBox, because CType
    ' throws InvalidCastException for any other type.
    Return OnUi(Function() Box.Enabled AndAlso Not CType(Box, TextBox).ReadOnly)
  End Function

  ''' <summary>On the Details tab of the SO / despatch pallet screen: client TOSHI-NEU, Add Item, the pallet scanned; returns the messages.</summary>
  Private Function AddPallet(Owner As Form, PalletNo As String) As String
    Dim Tabs As TabControl = CType(Ctl(Owner, "TabControl1"), TabControl)
    ' Index 1 is the Details tab. It is set through OnUi rather than Act, so any message its
    ' change of tab raises is not collected.
    OnUi(Sub() Tabs.SelectedIndex = 1)
    Dim Messages As String = Scan(Owner, "txtD_Client", "TOSHI-NEU")
    Dim ActionMode As ComboBox = CType(Ctl(Owner, "cboD_ActionMode"), ComboBox)
    ' Index 0 of the action mode list is Add Item. It is set after the client scan and before the
    ' pallet scan, so that the pallet scan is handled as an addition.
    OnUi(Sub() ActionMode.SelectedIndex = 0)
    ' The messages of the client scan and the pallet scan are joined. A caller asserting an empty
    ' result therefore requires both scans to pass without a message.
    Return Messages & Scan(Owner, "txtD_SOPalletNo", PalletNo)
  End Function

  <Fact>
  Public Sub Repack_CartonScannedOntoANewDespatchPallet_MovesThere()
    Dim Repack As Form = OpenDespatchJob("8", "frmDespatchRepack", "RALVIMEX_EU")
    PackDespatchPallet()
    Assert.Equal("", Scan(Repack, "txtS_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Repack, "txtS_PalletNoFrom", "P0000095"))
    ' The source list holds one row, "1|C0000095": its first cell and the carton number, joined by
    ' Rows with "|".
    Assert.Equal({"1|C0000095"}, Rows(Repack, "lvwS_Listview"))
    ' The new-pallet button must give no message; it writes a generated number into
    ' txtD_PalletNoTo, which is read back as the expected destination.
    Assert.Equal("", Tap(Ctl(Repack, "btnD_NewPalletNo")))
    Dim NewPallet As String = Ctl(Repack, "txtD_PalletNoTo").Text
    Assert.Equal("", Scan(Repack, "txtD_CartonNo", "C0000095"))
    ' The carton scan updates the database at once: the carton row already names the new pallet
    ' before anything else is pressed.
    Assert.Equal(NewPallet, Sql("select pallet_no from carton where carton_no = 'C0000095'"))
    Assert.Equal({"1|C0000095"}, Rows(Repack, "lvwD_Listview"))
    ' The source list is empty because its only carton has moved to the destination list.
    Assert.Empty(Rows(Repack, "lvwS_Listview"))
    ' C0000001 is not on P0000095, so its scan is refused with a message naming the source pallet.
    Assert.Contains("Carton No does not exist in the source despatch pallet P0000095.", Scan(Repack, "txtD_CartonNo", "C0000001"))
  End Sub

  <Fact>
  Public Sub DespatchSerial_CartonMovedAndRemovedAgain_IsBackOnItsPallet()
    Dim Serial As Form = OpenDespatchJob("2", "frmDespatchSerial")
    PackDespatchPallet()
    Assert.Equal("", Scan(Serial, "txtS_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Serial, "txtS_PalletNoFrom", "P0000095"))
    ' A destination pallet is generated first; the carton scan below needs somewhere to move to.
    Assert.Equal("", Tap(Ctl(Serial, "btnD_NewPalletNo")))
    Dim NewPallet As String = Ctl(Serial, "txtD_PalletNoTo").Text
    Assert.Equal("", Scan(Serial, "txtD_CartonNo", "C0000095"))
    Assert.Equal(NewPallet, Sql("select pallet_no from carton where carton_no = 'C0000095'"))

    Dim Tabs As TabControl = CType(Ctl(Serial, "TabControl1"), TabControl)
    Dim Destination As TabPage = CType(Ctl(Serial, "tabDestination"), TabPage)
    OnUi(Sub() Tabs.SelectedTab = Destination)
    ' On the Destination tab the first menu item reads Remove. In the next test, with the Source
    ' tab shown, the same item empties the source list instead.
    Assert.Equal("Remove", CType(Serial, frmDespatchSerial).MenuItem1.Text)
    Dim Moved As ListView = CType(Ctl(Serial, "lvwD_Listview"), ListView)
    OnUi(Sub() Moved.Items(0).Selected = True)
    ' Removing the selected destination row returns the carton to P0000095, both in the carton
    ' table and in the source list.
    Assert.Equal("", Act(Sub() CType(Serial, frmDespatchSerial).MenuItem1.PerformClick()))
    Assert.Equal("P0000095", Sql("select pallet_no from carton where carton_no = 'C0000095'"))
    Assert.Equal({"1|C0000095"}, Rows(Serial, "lvwS_Listview"))
  End Sub

  <Fact>
  Public Sub DespatchSerial_SourceClearedAndTypedAgain_IsReloadedForPalletTo()
    Dim Serial As Form = OpenDespatchJob("2", "frmDespatchSerial")
    PackDespatchPallet()
    Assert.Equal("", Scan(Serial, "txtS_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Serial, "txtS_PalletNoFrom", "P0000095"))
    Dim Tabs As TabControl = CType(Ctl(Serial, "TabControl1"), TabControl)
    Dim Source As TabPage = CType(Ctl(Serial, "tabSource"), TabPage)
    OnUi(Sub() Tabs.SelectedTab = Source)
    ' With the Source tab shown, MenuItem1 clears the loaded source pallet; its messages are not
    ' checked here.
    Act(Sub() CType(Serial, frmDespatchSerial).MenuItem1.PerformClick())
    Assert.Empty(Rows(Serial, "lvwS_Listview"))
    ' The source pallet is typed without Enter, so no scan validates it at this point.
    Fill(Serial, "txtS_PalletNoFrom", "P0000095")
    ' The Pallet To button opens the pick-list popup, which is cancelled. The carton still moves
    ' to P0000401 at the end, which shows the typed source pallet was loaded again.
    Tap(Ctl(Serial, "btnD_PalletTo"))
    Dim Popup As frmPopup = WaitForm(Of frmPopup)()
    Act(Sub() Popup.btnCancel.PerformClick())
    Assert.Equal("", Scan(Serial, "txtD_PalletNoTo", "P0000401"))
    Assert.Equal("", Scan(Serial, "txtD_CartonNo", "C0000095"))
    Assert.Equal("P0000401", Sql("select pallet_no from carton where carton_no = 'C0000095'"))
  End Sub

  <Fact>
  Public Sub SOPallet_OnAnOpenLoad_IsAddedToTheLoadSummary()
    Dim SOPallet As Form = OpenDespatchJob("4", "frmDespatchSOPallet")
    Tap(Ctl(SOPallet, "btnH_LoadSummaryRefNo"))
    ' Choose returns the rows the popup listed before its selection; one of them must carry LS0001
    ' as a whole cell between separators.
    Assert.Contains(Choose(SOPallet, "LS0001"), Function(r) r.Contains("|LS0001|"))
    Assert.Equal("MAX MUSTER", Ctl(SOPallet, "txtH_Driver").Text.ToUpper())
    ' The header comes from the chosen load. An OPEN load leaves the pallet box open for input.
    Assert.Equal("OPEN", Ctl(SOPallet, "txtH_Status").Text)
    Assert.True(TakesInput(Ctl(SOPallet, "txtD_SOPalletNo")))
    Assert.Equal("", AddPallet(SOPallet, "P0000401"))
    ' This form records the pallet as SO_PALLET. The misc-menu entry at the end of this class
    ' records DESPATCH_PALLET on the same form class.
    Assert.Equal("SO_PALLET", Sql("select pallet_type from load_summary_pallet where load_summary_no = 'LS0001' and pallet_no = 'P0000401'"))
    Assert.Equal({"1|P0000401"}, Rows(SOPallet, "lvwD_Listview"))
  End Sub

  <Fact>
  Public Sub SOPallet_OfAClosedLoad_IsRefused()
    Dim SOPallet As Form = OpenDespatchJob("4", "frmDespatchSOPallet")
    ' The load is closed after the form opened and before its number is typed, so the refusal
    ' comes from the header check, not from opening the form.
    Sql("update load_summary set status = 'CLOSED' where load_summary_no = 'LS0001'")
    Fill(SOPallet, "txtH_LoadSummaryNo", "LS0001")
    ' MenuItem2 takes the typed load number; a closed load is refused and the pallet box stays
    ' closed to input.
    Assert.Contains("Load Summary already closed", Act(Sub() CType(SOPallet, frmDespatchSOPallet).MenuItem2.PerformClick()))
    Assert.False(TakesInput(Ctl(SOPallet, "txtD_SOPalletNo")))
  End Sub

  <Fact>
  Public Sub SwapSerial_RecordedOnTheSO_IsReplacedByTheNewOne()
    Dim Swap As Form = OpenJob("frmSwapRecordingSerial")
    ' SN201 is put on SO0001 so the swap has a recorded serial to replace.
    Sql("update serial set so_no = 'SO0001' where serial_no = 'SN201'")
    Assert.Equal("", Scan(Swap, "txt_Client", "TOSHI-NEU"))
    Assert.Equal("", Enter(Swap, "btn_Swap", "txt_SONo", "SO0001", "txt_ItemNo", "TN-200", "txt_OldSerialNo", "SN201", "txt_NewSerialNo", "SN202"))
    Assert.Equal("Serial SN201 replaced by SN202.", Ctl(Swap, "txt_Status").Text)
    Assert.Equal("SO0001", Sql("select so_no from serial where serial_no = 'SN202'"))
    ' The old serial loses its sales order; coalesce makes a null and an empty so_no both read as
    ' "".
    Assert.Equal("", Sql("select coalesce(so_no, '') from serial where serial_no = 'SN201'"))

    ' SN201 is no longer on SO0001 after the first swap, so swapping it again ends in an error
    ' status.
    Enter(Swap, "btn_Swap", "txt_OldSerialNo", "SN201", "txt_NewSerialNo", "SN203")
    Assert.StartsWith("Error : -1", Ctl(Swap, "txt_Status").Text)
  End Sub

  <Fact>
  Public Sub Replenish_TaskFromStorageToPickface_MovesTheQtyAndClosesTheTask()
    Dim Replenish As Form = OpenJob("frmReplenishment")
    Assert.Equal("", Scan(Replenish, "txtH_Client", "TOSHI-NEU"))
    ' Start assigns the pending task, stock_movement row 2, to the logged-in user.
    Assert.Equal("", Tap(Ctl(Replenish, "btnH_Start")))
    ' The task line names its from-location, item, quantity 30, unit EA and its pickface.
    Assert.Contains(Rows(Replenish, "lvwLFD_Listview"), Function(r) r.Contains("|B-01-01-1|TN-100|30|EA|A-01-02-1|"))
    Assert.Equal(RfUser, Sql("select assigned_to from stock_movement where row_id = 2"))

    ' The steps go in task order: from-location, item, to-location, item again, then the actual
    ' quantity, whose messages are not checked.
    Assert.Equal("", Scan(Replenish, "txtLF_LocationFrom", "B-01-01-1"))
    Assert.Equal("", Scan(Replenish, "txtLF_InputText", "TN-100"))
    Assert.Equal("", Scan(Replenish, "txtLT_LocationTo", "A-01-02-1"))
    Assert.Equal("", Scan(Replenish, "txtLT_InputText", "TN-100"))
    Scan(Replenish, "txtLT_ActualQty", "30")

    ' Worked example: 30 move from P0000011 onto the pickface. P0000011 then totals 70, that is
    ' 100 less 30, and the task is closed.
    Assert.Equal(35.0, CDbl(Sql("select sum(qty) from stock where location = 'A-01-02-1' and item_no = 'TN-100'")))
    Assert.Equal(70.0, CDbl(Sql("select sum(qty) from stock where pallet_no = 'P0000011'")))
    Assert.Equal("CLOSED", Sql("select status from stock_movement where row_id = 2"))
  End Sub

  <Fact>
  Public Sub Replenish_SerialOfTheTaskScannedAfterOneOfAnotherItem_TakesTheTask()
    Dim Replenish As Form = OpenJob("frmReplenishment")
    ' SN901 is added as a TN-100 serial on P0000011 at B-01-01-1, the source of the pending TN-100
    ' task.
    Sql("insert into serial(client, serial_no, item_no, rec_num, pallet_no, carton_no, status, warehouse, location, amh_status) values ('TOSHI-NEU', 'SN901', 'TN-100', 11, 'P0000011', '', 'IN STOCK', 'WH1', 'B-01-01-1', 'M')")
    Assert.Equal("", Scan(Replenish, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Tap(Ctl(Replenish, "btnH_Start")))
    Assert.Equal("", Scan(Replenish, "txtLF_LocationFrom", "B-01-01-1"))
    ' SN201 is of item TN-200, which has no pending task, so it is refused; the task must still be
    ' open for the next scan.
    Assert.Contains("Item No TN-200 is not in pending replenishment tasks", Scan(Replenish, "txtLF_InputText", "SN201"))
    Assert.Equal("", Scan(Replenish, "txtLF_InputText", "SN901"))
    ' Scanning the serial of the task's item takes the task, and its line appears on the to-list.
    Assert.Contains(Rows(Replenish, "lvwLTD_Listview"), Function(r) r.Contains("|TN-100|30|EA|"))
  End Sub

  <Fact>
  Public Sub TruckLoading_ScansTheLoadsPalletsUntilTheLoadIsLoaded()
    Dim Loading As Form = OpenDespatchJob("5", "frmDespatchTruckLoading")
    ' Two despatch pallets are put on LS0001, so the load is loaded once both have been scanned.
    Sql("insert into load_summary_pallet(load_summary_no, pallet_no, pallet_type, client, maker) values ('LS0001', 'P0000091', 'DESPATCH_PALLET', 'TOSHI-NEU', 'SUPER1'), ('LS0001', 'P0000092', 'DESPATCH_PALLET', 'TOSHI-NEU', 'SUPER1')")
    Assert.Equal("", Scan(Loading, "txtLoadSummaryNo", "LS0001"))
    ' The vehicle number is filled from the load header when the load is scanned.
    Assert.Equal("HH-AB-123", Ctl(Loading, "txtVehicleNo").Text)
    Assert.Equal("", Scan(Loading, "txtPalletNo", "P0000092"))
    Assert.Equal("Y", Sql("select loaded from load_summary_pallet where pallet_no = 'P0000092'"))
    Assert.Equal("", Scan(Loading, "txtLoadSummaryNo", "LS0001"))
    ' Scanning the load again refreshes the list; the third cell is the loaded flag, empty for
    ' P0000091 and Y for P0000092.
    Assert.Equal({"1|P0000091|", "2|P0000092|Y"}, Rows(Loading, "lvwPallets"))
    Assert.Contains("is already loaded", Scan(Loading, "txtPalletNo", "P0000092"))
    Assert.Contains("Pallet P0000001 is not on load LS0001!", Scan(Loading, "txtPalletNo", "P0000001"))

    Assert.Equal("", Scan(Loading, "txtPalletNo", "P0000091"))
    ' The second pallet completes the load: the count reads 2 of 2, and the load is LOADED in the
    ' database and on screen.
    Assert.Equal("2 of 2 pallets loaded", Ctl(Loading, "lblCount").Text)
    Assert.Equal("LOADED", Sql("select status from load_summary where load_summary_no = 'LS0001'"))
    Assert.Equal("LOADED", Ctl(Loading, "txtStatus").Text)
    Assert.Contains("Load Summary already loaded", Scan(Loading, "txtLoadSummaryNo", "LS0001"))
    ' A loaded load is refused on a new scan, and the pallet box no longer takes input.
    Assert.False(TakesInput(Ctl(Loading, "txtPalletNo")))
  End Sub

  <Fact>
  Public Sub CartonSerialsTOS_OfAPackedCarton_AreCheckedAgainstItsSerials()
    Dim Serials As Form = OpenDespatchJob("7", "frmDespatchCartonRecordSerialRALVIMEX_WELTAVEX", "RALVIMEX_EU")
    Assert.Equal("", Scan(Serials, "txtClient", "TOSHI-NEU"))
    ' C0000011 holds no picked or despatched serials, so it is refused.
    Assert.Contains("Carton C0000011 holds no picked or despatched serials!", Scan(Serials, "txtCartonNo", "C0000011"))
    Assert.Equal("", Scan(Serials, "txtCartonNo", "C0000040"))
    ' C0000040 is accepted with its four serials counted and none scanned yet.
    Assert.Equal("0 of 4 serials", Ctl(Serials, "lblCount").Text)
    ' Scanning another carton replaces the current one; C0000402 holds two TN-200 serials.
    Assert.Equal("", Scan(Serials, "txtCartonNo", "C0000402"))
    Assert.Equal("TN-200", Ctl(Serials, "txtItemNo").Text)
    Assert.Equal("", Scan(Serials, "txtSerialNo", "SN401"))
    Assert.Equal("1 of 2 serials", Ctl(Serials, "lblCount").Text)
    ' A repeated serial and a serial of another carton are each refused by name, and neither
    ' changes the count.
    Assert.Contains("Serial SN401 is already scanned.", Scan(Serials, "txtSerialNo", "SN401"))
    Assert.Contains("Serial SN201 is not in carton C0000402!", Scan(Serials, "txtSerialNo", "SN201"))
    Assert.Equal("", Scan(Serials, "txtSerialNo", "SN402"))
    Assert.Equal("", Tap(Ctl(Serials, "btnDone")))
    ' After Done, the carton number kept under the user's config key reads back empty.
    Assert.Equal("", OnUi(Function() CE_USER_CONFIG_ReadOne(RfUser, "frmMiscRecordSerialCarton_CARTON_NO")))
  End Sub

  <Fact>
  Public Sub DespatchPalletsSolvimex_FromTheMiscMenu_GoOnTheOpenLoadAsDespatchPallets()
    Dim MainMenu As Form = OpenJob("frmMainMenu", MenuType:="RALVIMEX_EU")
    ' The Solvimex pallet job is reached through the misc menu: Label9 on the main menu, then
    ' Label8.
    Tap(Ctl(MainMenu, "Label9"))
    Tap(Ctl(WaitForm(Function(f) f.Name = "frmMiscMenu"), "Label8"))
    Dim Pallets As Form = WaitForm(Function(f) f.Name = "frmMiscRecordDespatchPalletRALVIMEX_WELTAVEX")
    Fill(Pallets, "txtH_LoadSummaryNo", "LS0001")
    ' The cast succeeds, so this misc entry is a frmDespatchSOPallet under another Name. MenuItem2
    ' loads the open load LS0001 without a message.
    Assert.Equal("", Act(Sub() CType(Pallets, frmDespatchSOPallet).MenuItem2.PerformClick()))
    Assert.Equal("HH-AB-123", Ctl(Pallets, "txtH_VehicleNo").Text.ToUpper())
    Assert.Equal("", AddPallet(Pallets, "P0000400"))
    ' Unlike the SO pallet job, this entry records the added pallet as DESPATCH_PALLET.
    Assert.Equal("DESPATCH_PALLET", Sql("select pallet_type from load_summary_pallet where load_summary_no = 'LS0001' and pallet_no = 'P0000400'"))
    Assert.Equal({"1|P0000400"}, Rows(Pallets, "lvwD_Listview"))
  End Sub

End Class
