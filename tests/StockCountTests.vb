Imports System.Linq

''' <summary>Stock count: counting the lines of a cycle count, recording a stock take, the stock add/delete screens.</summary>
Public Class StockCountTests
  Inherits MiscSteps

  ''' <summary>An open stock take of client ACME (the seed has a cycle count of TOSHI-NEU only).</summary>
  Private Sub OpenStockTake()
    Sql("insert into stockcount (client, stockcount_no, warehouse, count_type, status, blind_count_flag, count_no) values ('ACME', 'ST0001', 'WH1', 'STOCKTAKE', 'OPEN', 'N', 1)")
  End Sub

  <Fact>
  Public Sub StockCount_CountALine_RecordsTheCountedQty()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmStockCount")
    Assert.Equal("", Scan(F, "txtN_Client", "TOSHI-NEU"))
    Assert.Equal("SC0001", Text(F, "txtN_StockCountNo"))
    ShowTab(F, "tabDetail")
    Dim Lines As ListView = CType(Ctl(F, "lvwD_Listview"), ListView)
    Dim Row As Integer = OnUi(Function() Lines.Items.Cast(Of ListViewItem).ToList().FindIndex(Function(r) r.Text = "1"))
    Assert.True(Row >= 0, "line 1 is not listed")
    PickRow(F, "lvwD_Listview", Row)
    Assert.Equal("", Press(F, "btnD_Select"))
    Assert.Equal("P0000011", Text(F, "txtTC_PalletNo"))
    Fill(F, "txtTC_CountQty", "98")
    Assert.Equal("", Press(F, "btnTC_Update"))
    Assert.Equal(98.0, CDbl(Sql("select count_qty from stockcount_trx where record_no = 1")))
    Assert.Equal(1L, CLng(Sql("select count_no from stockcount_trx where record_no = 1")))
  End Sub

  <Fact>
  Public Sub StockCount_ClientWithoutAnOpenCount_IsToldSo()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmStockCount")
    Assert.Contains("There is currently no active", Scan(F, "txtN_Client", "ACME"))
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
    If Text(F, "txtTQ_UOM") = "" Then Fill(F, "txtTQ_UOM", "EA")
    Assert.Equal("", Scan(F, "txtTQ_Qty", "25"))
    Assert.Equal(25.0, CDbl(Sql("select count_qty from stockcount_trx where stockcount_no = 'ST0001' and item_no = 'AC-100' and location = 'PP01'")))
  End Sub

  <Theory>
  <InlineData("frmStockAdjustmentRALVIMEX_WELTAVEX")>
  <InlineData("frmStockDeleteRALVIMEX_WELTAVEX")>
  <InlineData("frmStockAddDeleteRALVIMEX_WELTAVEX")>
  Public Sub StockAddDeleteSolvimex_ScanACarton_RecordsItsSerialsInTheStockTake(FormName As String)
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Sql("insert into stockcount (client, stockcount_no, warehouse, count_type, status, blind_count_flag, count_no) values ('TOSHI-NEU', 'ST0002', 'WH1', 'STOCKTAKE', 'OPEN', 'N', 1)")
    Dim F As Form = Open(FormName)
    Assert.Equal(FormName, F.Name)
    Assert.Equal("", Scan(F, "txtH_Client", "TOSHI-NEU") & Scan(F, "txtH_Location", "RCV01"))
    Assert.Equal("", Press(F, "btnH_StartRecording"))
    Assert.Equal("", Scan(F, "cboT_CartonNo", "C0000003"))
    Assert.Equal(2L, CLng(Sql("select count(*) from stockcount_serial where stockcount_no = 'ST0002' and location = 'RCV01' and carton_no = 'C0000003' and serial_no in ('SN001', 'SN002')")))
  End Sub

  <Fact>
  Public Sub StockAddDeleteSolvimex_ClientWithoutAStockTake_IsToldSo()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Dim F As Form = Open("frmStockAddDeleteRALVIMEX_WELTAVEX")
    Assert.Contains("There is no open stock take for client ACME.", Scan(F, "txtH_Client", "ACME"))
    Assert.Contains("no open stock take", Press(F, "btnH_StartRecording"))
    Assert.Equal(0L, CLng(Sql("select count(*) from stockcount_serial")))
  End Sub

End Class
