Imports System.Linq

''' <summary>Stock count: counting the lines of a cycle count, recording a stock take, the stock add/delete screens.</summary>
Public Class StockCountTests
  Inherits PickingSteps

  ''' <summary>An open stock take of client ACME (the seed has a cycle count of TOSHI-NEU only).</summary>
  Private Sub OpenStockTake()
    ' This stock take gets count_no 2. Lines recorded for it are later checked to carry that
    ' number.
    Sql("insert into stockcount (client, stockcount_no, warehouse, count_type, status, blind_count_flag, count_no) values ('ACME', 'ST0001', 'WH1', 'STOCKTAKE', 'OPEN', 'N', 2)")
  End Sub

  ''' <summary>An open stock take of client TOSHI-NEU with one expected line.</summary>
  Private Sub OpenToshiStockTake()
    Sql("insert into stockcount (client, stockcount_no, warehouse, count_type, status, blind_count_flag, count_no) values ('TOSHI-NEU', 'ST0002', 'WH1', 'STOCKTAKE', 'OPEN', 'N', 1)")
    ' The single expected line is for TN-200 on pallet P0000012 at B-01-02-1, with system qty 2,
    ' nothing counted yet and status PENDING.
    Sql("insert into stockcount_trx (client, stockcount_no, warehouse, location, pallet_no, item_no, uom, grade, rec_num, system_qty, count_qty, count_no, status) values ('TOSHI-NEU', 'ST0002', 'WH1', 'B-01-02-1', 'P0000012', 'TN-200', 'EA', 'A', 12, 2, 0, 0, 'PENDING')")
  End Sub

  ''' <summary>Where the stock take recorded a serial: location, carton and pallet of each of its rows.</summary>
  Private Function Recorded(SerialNo As String) As String
    ' One "location carton pallet" text is joined per stockcount_serial row, separated by ';'.
    ' Coalesce turns no rows into "", so "" means the serial is not recorded, and two rows would
    ' show up as two texts.
    Return CStr(Sql("select coalesce(group_concat(location || ' ' || carton_no || ' ' || pallet_no, ';'), '') from stockcount_serial where serial_no = @p0", SerialNo))
  End Function

  <Fact>
  Public Sub StockCount_RecordAStockTake_PostsQtysCartonsAndSerialsUntilStopped()
    StartAs(RfUser, RfPassword)
    OpenToshiStockTake()
    Dim F As Form = Open("frmStockCount")
    ' The stock take option is ticked before the client is scanned, so that Go leads to the
    ' quantity tab; the check is by the tab's name.
    Tick(F, "rbN_StockTake")
    Assert.Equal("", Scan(F, "txtN_Client", "TOSHI-NEU"))
    Assert.Equal("", Press(F, "btnN_Go"))
    Assert.Equal("tabTrxQty", OnUi(Function() CType(Ctl(F, "TabControl1"), TabControl).SelectedTab.Name))
    Assert.Equal("", Scan(F, "txtTQ_Location", "B-01-02-1"))
    Assert.Equal("P0000012", Text(F, "cboTQ_PalletNo"))
    Scan(F, "txtTQ_ItemNo", "TN-100")
    Assert.Equal("", Scan(F, "txtTQ_Qty", "3"))
    Dim RecordNo As Object = Sql("select record_no from stockcount_trx where stockcount_no = 'ST0002' and item_no = 'TN-100' and count_qty = 3")
    Assert.Equal({"1|TN-100|3|EA|A|" & New String("|"c, 23) & CStr(RecordNo)}, Rows(F, "lvwTQ_Listview"))
    PickRow(F, "lvwTQ_Listview", 0)
    ' Removal asks for confirmation. Once it is answered Yes, the line must be gone both from
    ' stockcount_trx and from the list.
    Assert.Contains("remove transaction line 1", Press(F, "btnTQ_Remove", "Yes"))
    Assert.Equal(0L, CLng(Sql("select count(*) from stockcount_trx where record_no = @p0", RecordNo)))
    Assert.Empty(Rows(F, "lvwTQ_Listview"))

    ' The two scan results are concatenated so that one assertion requires neither scan to raise a
    ' message. Scanning carton C0000003 records its serial SN001, and SN201 is recorded with its
    ' own carton and pallet.
    Assert.Equal("", Scan(F, "cboT_CartonNo", "C0000003") & Scan(F, "cboT_SerialNo", "SN201"))
    Assert.Equal("B-01-02-1 C0000003 P0000002", Recorded("SN001"))
    Assert.Equal("B-01-02-1 C0000020 P0000012", Recorded("SN201"))
    Assert.Equal("1 1", Text(F, "txtT_CartonCount") & " " & Text(F, "txtT_SerialCount"))
    Fill(F, "cboT_CartonNo", "C0000003")
    Assert.Equal("", Press(F, "btnT_Remove"))
    ' Removing the carton must take its recorded serial out again.
    Assert.Equal("", Recorded("SN001"))

    Assert.Contains("Stop recording stock count ST0002?", Press(F, "btnN_Stop", "Yes"))
    ' Stopping, answered Yes, must leave the stock count CLOSED.
    Assert.Equal("CLOSED", Sql("select status from stockcount where stockcount_no = 'ST0002'"))
  End Sub

  <Fact>
  Public Sub StockCount_CountALine_RecordsTheCountedQty()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmStockCount")
    Assert.Equal("", Scan(F, "txtN_Client", "TOSHI-NEU"))
    Assert.Equal("SC0001", Text(F, "txtN_StockCountNo"))
    ShowTab(F, "tabDetail")
    Dim Lines As ListView = CType(Ctl(F, "lvwD_Listview"), ListView)
    ' The row whose first column reads "1" is searched for instead of being taken at index 0.
    Dim Row As Integer = OnUi(Function() Lines.Items.Cast(Of ListViewItem).ToList().FindIndex(Function(r) r.Text = "1"))
    Assert.True(Row >= 0, "line 1 is not listed")
    PickRow(F, "lvwD_Listview", Row)
    Assert.Equal("", Press(F, "btnD_Select"))
    Assert.Equal("P0000011", Text(F, "txtTC_PalletNo"))
    Fill(F, "txtTC_CountQty", "98")
    Assert.Equal("", Press(F, "btnTC_Update"))
    ' The update must write the typed qty to record 1 and set its count_no to 1.
    Assert.Equal(98.0, CDbl(Sql("select count_qty from stockcount_trx where record_no = 1")))
    Assert.Equal(1L, CLng(Sql("select count_no from stockcount_trx where record_no = 1")))
  End Sub

  <Fact>
  Public Sub StockCount_BlindCountOfASerialItem_TakesTheSystemQty()
    StartAs(RfUser, RfPassword)
    ' The count is made blind and TN-100 serial-tracked, so the system qty must show as "***". The
    ' typed count of 100 must still be saved to record 1.
    Sql("update stockcount set blind_count_flag = 'Y' where stockcount_no = 'SC0001'")
    Sql("update product set serial_no_flag = 'T' where item_no = 'TN-100'")
    Dim F As Form = Open("frmStockCount")
    Scan(F, "txtN_Client", "TOSHI-NEU")
    ShowTab(F, "tabDetail")
    PickRow(F, "lvwD_Listview", 0)
    Assert.Equal("", Press(F, "btnD_Select"))
    Assert.Equal("1 ***", Text(F, "txtTC_RecordNo") & " " & Text(F, "txtTC_SystemQty"))
    Fill(F, "txtTC_CountQty", "100")
    Assert.Equal("", Press(F, "btnTC_Update"))
    Assert.Equal(100.0, CDbl(Sql("select count_qty from stockcount_trx where record_no = 1")))
  End Sub

  <Fact>
  Public Sub StockCount_DetailMore_ListsTheLinesAfterThePageShown()
    StartAs(RfUser, RfPassword)
    ' The recursive query yields the numbers 101 to 700 and inserts 600 copies of record 2 under
    ' those record numbers. That gives the detail list more lines than one page.
    Sql("with recursive n(i) as (select 101 union all select i + 1 from n where i < 700) insert into stockcount_trx select i, client, stockcount_no, warehouse, location, pallet_no, item_no, uom, grade, batch_no, lot_no, expiry_date, mfg_date, item_size, item_color, item_class, rec_num, system_qty, count_qty, count_no, status, remark, owner, maker from n, stockcount_trx where record_no = 2")
    Dim F As Form = Open("frmStockCount")
    Scan(F, "txtN_Client", "TOSHI-NEU")
    ShowTab(F, "tabDetail")
    ' The first column of the last row shown is a line number. After More, the list must start
    ' with the next one: if the page ended at n, the first row is n+1.
    Dim Last As String = Rows(F, "lvwD_Listview").Last().Split("|"c)(0)
    Press(F, "btnD_More")
    Assert.StartsWith(CStr(CInt(Last) + 1) & "|", String.Join(vbLf, Rows(F, "lvwD_Listview")))
  End Sub

  <Fact>
  Public Sub StockCount_CountASerialWithHistory_RecordsItOnce()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmStockCount")
    Scan(F, "txtN_Client", "TOSHI-NEU")
    Scan(F, "txtTQ_Location", "B-01-02-1")
    ShowTab(F, "tabTrxSerial")
    Scan(F, "txtTS_SerialNo", "SN201")
    Press(F, "btnTS_Update")
    ' A single text from Recorded means SN201 has exactly one stockcount_serial row, despite any
    ' history it already has.
    Assert.Equal("B-01-02-1 C0000020 P0000012", Recorded("SN201"))
  End Sub

  <Fact>
  Public Sub StockCount_ClientWithoutAnOpenCount_IsToldSo()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmStockCount")
    Assert.Contains("There is currently no active", Scan(F, "txtN_Client", "ACME"))
    ' A client without an open count must get the message, and no count number may be filled.
    Assert.Equal("", Text(F, "txtN_StockCountNo"))
  End Sub

  <Fact>
  Public Sub StockTakeRecording_ItemQtyInALocation_AddsACountLine()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    OpenStockTake()
    Dim F As Form = Open("frmStockCountQtyRecording")
    Assert.Equal("", Scan(F, "txtN_Client", "ACME"))
    Assert.Equal("ST0001", Text(F, "txtN_StockTakeNo"))
    Press(F, "btnN_Go")
    Assert.Equal("", Scan(F, "txtH_Location", "PP01"))
    Assert.Equal("", Press(F, "btnH_StartRecording"))
    Scan(F, "txtTQ_ItemNo", "AC-100")
    ' UOM is filled in only when the item scan left the box empty.
    If Text(F, "txtTQ_UOM") = "" Then Fill(F, "txtTQ_UOM", "EA")
    Assert.Equal("", Scan(F, "txtTQ_Qty", "25"))
    ' The line must read back as 25.0 counted under count_no 2, the number OpenStockTake gave
    ' ST0001.
    Assert.Equal("25.0 2", Sql("select count_qty || ' ' || count_no from stockcount_trx where stockcount_no = 'ST0001' and item_no = 'AC-100' and location = 'PP01'"))
  End Sub

  <Fact>
  Public Sub StockTakeRecording_OwnerOfALine_IsNotRecordedForTheNextItem()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    OpenStockTake()
    ' The owner flag on AC-100 brings the owner box into play. AC-200, scanned next, must be saved
    ' with an empty owner, which gives the trailing space. The inner query orders by item so the
    ' joined text comes out in a fixed order.
    Sql("update product set owner_flag = 'Y' where item_no = 'AC-100'")
    Dim F As Form = Open("frmStockCountQtyRecording")
    Scan(F, "txtN_Client", "ACME")
    Press(F, "btnN_Go")
    Scan(F, "txtH_Location", "PP01")
    Assert.Equal("", Press(F, "btnH_StartRecording"))
    Scan(F, "txtTQ_ItemNo", "AC-100")
    Fill(F, "txtA2_Owner", "OWN1")
    Assert.Equal("", Scan(F, "txtTQ_Qty", "25"))
    Scan(F, "txtTQ_ItemNo", "AC-200")
    Assert.Equal("", Scan(F, "txtTQ_Qty", "5"))
    Assert.Equal("AC-100 OWN1;AC-200 ", Sql("select group_concat(item_no || ' ' || owner, ';') from (select item_no, owner from stockcount_trx where stockcount_no = 'ST0001' order by item_no)"))
  End Sub

  <Fact>
  Public Sub StockTakeRecording_ListPages_ShowWhatIsRecorded()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    OpenToshiStockTake()
    Dim F As Form = Open("frmStockCountQtyRecording")
    Scan(F, "txtN_Client", "TOSHI-NEU")
    Press(F, "btnN_Go")
    Scan(F, "txtH_Location", "B-01-02-1")
    Assert.Equal("", Press(F, "btnH_StartRecording"))
    Assert.Equal("", Scan(F, "cboT_CartonNo", "C0000003") & Scan(F, "cboT_SerialNo", "SN201"))
    ShowTab(F, "tabSerialList")
    ' The serial list numbers its rows from 1: both serials of carton C0000003, then SN201. The
    ' carton list holds C0000003 with the value 2, and the pallet list holds both pallets.
    Assert.Equal({"1|SN001|C0000003|P0000002", "2|SN002|C0000003|P0000002", "3|SN201|C0000020|P0000012"}, Rows(F, "lvwS_Listview"))
    PickRow(F, "lvwS_Listview", 2)
    Assert.Equal("C0000020 P0000012", Text(F, "txtS_CartonNo") & " " & Text(F, "txtS_PalletNo"))
    Assert.Equal({"1|C0000003|2"}, Rows(F, "lvwC_Listview"))
    Assert.Equal({"1|P0000002", "2|P0000012"}, Rows(F, "lvwP_Listview"))
  End Sub

  ''' <summary>A Solvimex stock add/delete screen recording location RCV01 of the TOSHI-NEU stock take.</summary>
  Private Function RecordRcv01(FormName As String) As Form
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    OpenToshiStockTake()
    Dim F As Form = Open(FormName)
    ' Both scans are concatenated so that one assertion requires neither to raise a message.
    Assert.Equal("", Scan(F, "txtH_Client", "TOSHI-NEU") & Scan(F, "txtH_Location", "RCV01"))
    Assert.Equal("", Press(F, "btnH_StartRecording"))
    Return F
  End Function

  ''' <summary>
  ''' Each of the three screens must record both serials of carton C0000003 under RCV01 in ST0002
  ''' and show one pallet.
  ''' </summary>
  <Theory>
  <InlineData("frmStockAdjustmentRALVIMEX_WELTAVEX")>
  <InlineData("frmStockDeleteRALVIMEX_WELTAVEX")>
  <InlineData("frmStockAddDeleteRALVIMEX_WELTAVEX")>
  Public Sub StockAddDeleteSolvimex_ScanACarton_RecordsItsSerialsInTheStockTake(FormName As String)
    Dim F As Form = RecordRcv01(FormName)
    Assert.Equal(FormName, F.Name)
    Assert.Equal("", Scan(F, "cboT_CartonNo", "C0000003"))
    Assert.Equal(2L, CLng(Sql("select count(*) from stockcount_serial where stockcount_no = 'ST0002' and location = 'RCV01' and carton_no = 'C0000003' and serial_no in ('SN001', 'SN002')")))
    Assert.Equal("1", Text(F, "txtH_PalletCount"))
  End Sub

  <Fact>
  Public Sub StockAddDeleteSolvimex_AddSerials_GoIntoTheCartonShownUpToItsLimit()
    Dim F As Form = RecordRcv01("frmStockAddDeleteRALVIMEX_WELTAVEX")
    ShowTab(F, "tabAddSerials")
    Fill(F, "txtA_CartonNo", "C0000003")
    Press(F, "btnA_ItemNo")
    Choose(F, "TN-200")
    ' Choosing TN-200 shows a carton limit of 4. The loop fills exactly four serials, the existing
    ' SN201 and three new ones, so a fifth scan must be refused.
    Assert.Equal("4", Text(F, "txtA_CartonLimit"))
    Fill(F, "txtA_Grade", "A")
    For Each SerialNo As String In {"SN201", "SNNEW01", "SNNEW02", "SNNEW03"}
      Assert.Equal("", Scan(F, "txtA_SerialNo", SerialNo))
    Next
    ' SN201 is now recorded under RCV01 in carton C0000003, not in its own carton.
    Assert.Equal("RCV01 C0000003 P0000002", Recorded("SN201"))
    Assert.Equal("RCV01 C0000003 P0000002", Recorded("SNNEW01"))
    ' A new serial takes the item chosen and the grade typed.
    Assert.Equal("TN-200 A", Sql("select item_no || ' ' || grade from stockcount_serial where serial_no = 'SNNEW01'"))
    Assert.Contains("already holds 4 serials", Scan(F, "txtA_SerialNo", "SNNEW04"))
    Assert.Equal("1", Text(F, "txtH_PalletCount"))
  End Sub

  <Fact>
  Public Sub StockAddDeleteSolvimex_ClientWithoutAStockTake_IsToldSo()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Dim F As Form = Open("frmStockAddDeleteRALVIMEX_WELTAVEX")
    ' Both the client scan and the start press must refuse, and no serial may reach
    ' stockcount_serial.
    Assert.Contains("There is no open stock take for client ACME.", Scan(F, "txtH_Client", "ACME"))
    Assert.Contains("no open stock take", Press(F, "btnH_StartRecording"))
    Assert.Equal(0L, CLng(Sql("select count(*) from stockcount_serial")))
  End Sub

End Class
