''' <summary>The relocation jobs (Relocate menu) and their pick-by-location / pick-by-item dialogs.</summary>
Public Class RelocateTests
  Inherits MiscSteps

  <Fact>
  Public Sub Relocate1_Location_MovesEveryPalletOfTheSourceLocation()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocate1")
    Assert.Equal("", Scan(F, "txtL_Client", "TOSHI-NEU") & Scan(F, "txtL_SourceLocation", "A-01-01-1") & Scan(F, "txtL_DestinationLocation", "A-02-01-1"))
    Assert.Contains("have been relocated to destination location A-02-01-1", Press(F, "btnL_RelocateLocation"))
    Assert.Equal("A-02-01-1", Sql("select location from pallet where pallet_no = @p0", "P0000001"))
    Assert.Equal("A-02-01-1", Sql("select location from stock where rec_num = 1"))
  End Sub

  <Fact>
  Public Sub RelocatePallet_ScanPalletAndLocation_MovesThePallet()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocatePallet")
    Scan(F, "txtClient", "ACME")
    Scan(F, "txtPalletNo", "P0000003")
    Assert.Equal("A-02-01-1", Text(F, "txtCurrentLocation"))
    Assert.Equal("", Scan(F, "txtNewLocation", "PP01"))
    Assert.Equal("PP01", Sql("select location from pallet where pallet_no = @p0", "P0000003"))
    Assert.Equal("", Text(F, "txtPalletNo"))
  End Sub

  <Fact>
  Public Sub RelocatePallet_InvalidOrBlockedDestination_IsRefusedAndNothingMoves()
    StartAs(RfUser, RfPassword)
    Sql("update location set status = 'HOLD' where location = 'A-01-02-1'")
    Dim F As Form = Open("frmRelocatePallet")
    Scan(F, "txtClient", "ACME")
    Scan(F, "txtPalletNo", "P0000003")
    Assert.Contains("NOWHERE is an invalid location in the WH1 warehouse!", Scan(F, "txtNewLocation", "NOWHERE"))
    Assert.Contains("A-01-02-1 is a HOLD location and cannot be used.", Scan(F, "txtNewLocation", "A-01-02-1"))
    Assert.Equal("A-02-01-1", Sql("select location from pallet where pallet_no = @p0", "P0000003"))
  End Sub

  <Fact>
  Public Sub RelocateQty_PartOfAPalletLine_GoesToANewPallet()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocateQty")
    Scan(F, "txtM_Client", "ACME")
    Scan(F, "txtM_SourceNo", "P0000003")
    Press(F, "btnM_DestNew")
    Dim NewPallet As String = Text(F, "txtM_DestNo")
    Assert.NotEqual("", NewPallet)
    ShowTab(F, "tpgSourceItems")
    PickRow(F, "lvwI_Source", 0)
    Fill(F, "txtS_QtyToMove", "40")
    Assert.Equal("", Press(F, "btnS_MoveToDest"))
    Assert.Equal(60.0, CDbl(Sql("select qty from stock where rec_num = 4")))
    Assert.Equal(40.0, CDbl(Sql("select sum(qty) from stock where pallet_no = @p0 and item_no = 'AC-100'", NewPallet)))
  End Sub

  <Fact>
  Public Sub RelocateQty_MoreThanThePalletHolds_IsRefused()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocateQty")
    Scan(F, "txtM_Client", "ACME")
    Scan(F, "txtM_SourceNo", "P0000003")
    Press(F, "btnM_DestNew")
    ShowTab(F, "tpgSourceItems")
    PickRow(F, "lvwI_Source", 0)
    Fill(F, "txtS_QtyToMove", "101")
    Assert.Contains("Qty to move must be equal or less than 100!", Press(F, "btnS_MoveToDest"))
    Assert.Equal(100.0, CDbl(Sql("select qty from stock where rec_num = 4")))
  End Sub

  <Fact>
  Public Sub Relocate2_BeginPickPalletEnd_DropsTheMobilePalletAtTheDestination()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocate2")
    Assert.Equal("", Press(F, "btnSt_BeginRelocate"))
    Assert.Equal("MOB01", Sql("select mobile_location from relocate_mobile where operator = @p0", RfUser))
    ShowTab(F, "tabAddPallet")
    Scan(F, "txtAP_SourceLocation", "A-02-01-1")
    Scan(F, "txtAP_SourcePalletNo", "P0000003")
    Assert.Equal("", Press(F, "btnAP_PickPallet"))
    Assert.Equal("MOB01", Sql("select location from stock where rec_num = 4"))
    ShowTab(F, "tabStopRelocate")
    Scan(F, "txtSp_DestLocation", "A-02-01-1")
    Assert.Equal("", Press(F, "btnSp_EndRelocate"))
    Assert.Equal("A-02-01-1", Sql("select location from stock where rec_num = 4"))
  End Sub

  <Fact>
  Public Sub RelocateQtySolvimex_WithGradeChange_MovesThePalletAndRegradesIt()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Dim F As Form = Open("frmRelocateQtyRALVIMEX_WELTAVEX")
    Scan(F, "txtClient", "TOSHI-NEU")
    Scan(F, "txtPalletNo", "P0000001")
    Dim Regrade As CheckBox = CType(Ctl(F, "chkGrade"), CheckBox)
    Act(Sub() Regrade.Checked = True)
    Fill(F, "txtGrade", "B")
    Fill(F, "txtNewLocation", "A-02-01-1")
    Assert.Equal("", Press(F, "btnRelocate"))
    Assert.Equal("A-02-01-1", Sql("select location from pallet where pallet_no = @p0", "P0000001"))
    Assert.Equal("B", Sql("select grade from stock where rec_num = 1"))
  End Sub

  <Fact>
  Public Sub RelocateCartonSolvimex_MovesTheCartonOntoAnotherPallet()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Dim F As Form = Open("frmRelocateCartonRALVIMEX_WELTAVEX")
    Assert.Equal("", Scan(F, "txtClient", "TOSHI-NEU") & Scan(F, "txtCartonNo", "C0000001"))
    Assert.Equal("P0000001", Text(F, "txtCurrentPalletNo"))
    Assert.Equal("", Scan(F, "txtDestPalletNo", "P0000002"))
    Assert.Equal("P0000002", Sql("select pallet_no from carton where carton_no = @p0", "C0000001"))
    Assert.Equal("RCV01", Sql("select location from stock where rec_num = 1"))
  End Sub

  <Fact>
  Public Sub RelocateSerialSolvimex_MovesTheSerialOntoAnotherPallet()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Dim F As Form = Open("frmRelocateSerialRALVIMEX_WELTAVEX")
    Assert.Equal("", Scan(F, "txtClient", "TOSHI-NEU") & Scan(F, "txtSerialNo", "SN001"))
    Assert.Equal("TN-200", Text(F, "txtItemNo"))
    Assert.Equal("", Scan(F, "txtDestPalletNo", "P0000001"))
    Assert.Equal("P0000001", Sql("select pallet_no from serial where serial_no = @p0", "SN001"))
  End Sub

  <Fact>
  Public Sub RepackCartonSolvimex_InnerCartonsIntoANewOuterCarton()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Dim F As Form = Open("frmRelocateRepackCartonRALVIMEX_WELTAVEX")
    Scan(F, "txtO_Client", "TOSHI-NEU")
    Scan(F, "txtO_Location", "RCV01")
    Scan(F, "txtO_PalletNo", "P0000002")
    Scan(F, "txtO_ItemNo", "TN-200")
    Scan(F, "txtO_Grade", "A")
    Press(F, "btnO_NewOuterCartonNo")
    Dim Outer As String = Text(F, "txtO_OuterCartonNo")
    Assert.NotEqual("", Outer)
    Press(F, "btnO_CreateOuterCarton")
    Scan(F, "txtI_InnerCartonNo", "C0000003")
    Assert.Equal(Outer, Sql("select outer_carton_no from carton where carton_no = @p0", "C0000003"))
  End Sub

  <Fact>
  Public Sub SelectByLocation_FromRelocateQty_HandsThePalletBack()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocateQty")
    Scan(F, "txtM_Client", "ACME")
    Press(F, "btnM_SourceFindByLocation")
    Dim Dialog As Form = WaitForm(Function(w) w.GetType().Name = "frmSelectByLocation")
    Assert.Equal("", Scan(Dialog, "txtLocation", "A-02-01-1"))
    Press(Dialog, "btnSelect")
    BackTo(F)
    Assert.Equal("P0000003", Text(F, "txtM_SourceNo"))
  End Sub

  <Fact>
  Public Sub SelectByItem_FromRelocatePallet_HandsThePalletHoldingTheItemBack()
    StartAs(RfUser, RfPassword)
    Sql("insert into item_pickarea (client, item_no, warehouse, location, grade, max_qty, pick_unit) values ('TOSHI-NEU', 'TN-100', 'WH1', 'A-01-01-1', 'A', 240, 'EA')")
    Dim F As Form = Open("frmRelocatePallet")
    Scan(F, "txtClient", "TOSHI-NEU")
    Press(F, "btnFindByItem")
    Dim Dialog As Form = WaitForm(Function(w) w.GetType().Name = "frmSelectByItem")
    Assert.Equal("", Scan(Dialog, "txtItemNo", "TN-100"))
    Press(Dialog, "btnSelect")
    BackTo(F)
    Assert.Equal("P0000001", Text(F, "txtPalletNo"))
    Assert.Equal("A-01-01-1", Text(F, "txtCurrentLocation"))
  End Sub

End Class
