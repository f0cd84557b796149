''' <summary>The relocation jobs (Relocate menu) and their pick-by-location / pick-by-item dialogs.</summary>
Public Class RelocateTests
  Inherits PickingSteps

  <Fact>
  Public Sub Relocate1_Location_MovesEveryPalletOfTheSourceLocation()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocate1")
    ' The three scan results are joined into one string, so the assertion passes only when every
    ' scan returns an empty string, meaning none of the three fields raised a message.
    Assert.Equal("", Scan(F, "txtL_Client", "TOSHI-NEU") & Scan(F, "txtL_SourceLocation", "A-01-01-1") & Scan(F, "txtL_DestinationLocation", "A-02-01-1"))
    ' The relocation works on the whole source location, so both the pallet row and its stock line
    ' (rec_num 1) must end up at A-02-01-1.
    Assert.Contains("have been relocated to destination location A-02-01-1", Press(F, "btnL_RelocateLocation"))
    Assert.Equal("A-02-01-1", Sql("select location from pallet where pallet_no = @p0", "P0000001"))
    Assert.Equal("A-02-01-1", Sql("select location from stock where rec_num = 1"))
  End Sub

  ''' <summary>Relocate1 with client TOSHI-NEU, from A-01-01-1 to A-02-01-1, on the tab named.</summary>
  Private Function Relocate1Tab(Page As String) As Form
    ' Shared setup for the carton, serial and pallet tabs: it logs in, opens Relocate1 and fills
    ' client, source and destination before switching tabs, so each caller works with A-01-01-1 as
    ' source and A-02-01-1 as destination.
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocate1")
    Assert.Equal("", Scan(F, "txtL_Client", "TOSHI-NEU") & Scan(F, "txtL_SourceLocation", "A-01-01-1") & Scan(F, "txtL_DestinationLocation", "A-02-01-1"))
    ShowTab(F, Page)
    Return F
  End Function

  <Fact>
  Public Sub Relocate1_Carton_DestItemsInFront_MovesTheCartonOntoANewPallet()
    Dim F As Form = Relocate1Tab("tabCarton")
    Fill(F, "txtC_SourcePalletNo", "P0000001")
    Press(F, "btnC_SourceGetPalletCartons")
    PickRow(F, "lvwC_Source", 0)
    ' Row text is pipe-separated with the row number first, so field 1 of the first row is the
    ' carton number that is checked after the move.
    Dim Carton As String = Rows(F, "lvwC_Source")(0).Split("|"c)(1)
    Tick(F, "rbC_Destination")
    Dim Source As Control = Ctl(F, "pnlC_Source"), Dest As Control = Ctl(F, "pnlC_Destination")
    ' In WinForms a lower child index means nearer the front of the z-order, so this checks that
    ' ticking the destination option brings the destination panel in front of the source panel.
    Assert.True(OnUi(Function() Dest.Parent.Controls.GetChildIndex(Dest) < Dest.Parent.Controls.GetChildIndex(Source)))
    Press(F, "btnC_DestinationNewPalletNo")
    Dim NewPallet As String = Text(F, "txtC_DestinationPalletNo")
    Tick(F, "rbC_Source")
    ' Ticking the source option must reverse the order again, otherwise the move button on the
    ' source panel would sit behind the destination panel.
    Assert.True(OnUi(Function() Source.Parent.Controls.GetChildIndex(Source) < Source.Parent.Controls.GetChildIndex(Dest)))
    Assert.Equal("", Press(F, "btnC_SourceMoveToDestination"))
    ' The carton must now belong to the generated pallet, and that pallet must take the
    ' destination location from the setup.
    Assert.Equal(NewPallet, Sql("select pallet_no from carton where carton_no = @p0", Carton))
    Assert.Equal("A-02-01-1", Sql("select location from pallet where pallet_no = @p0", NewPallet))
  End Sub

  <Fact>
  Public Sub Relocate1_Serial_ScannedOntoANewPallet_IsMoved()
    Dim F As Form = Relocate1Tab("tabSerial")
    Press(F, "btnS_DestinationNewPalletNo")
    Dim NewPallet As String = Text(F, "txtS_DestinationPalletNo")
    ' An empty result from the serial scan is the success case; the serial is then expected on the
    ' new pallet at A-02-01-1.
    Assert.Equal("", Scan(F, "txtS_DestinationSerialNo", "SN001"))
    Assert.Equal(NewPallet, Sql("select pallet_no from serial where serial_no = @p0", "SN001"))
    Assert.Equal("A-02-01-1", Sql("select location from pallet where pallet_no = @p0", NewPallet))
  End Sub

  <Fact>
  Public Sub Relocate1_Pallet_GradeTickedAndUntickedAgain_KeepsTheGrade()
    Dim F As Form = Relocate1Tab("tabPallet")
    Tick(F, "chkP_Grade")
    Fill(F, "txtP_Grade", "B")
    Dim Regrade As CheckBox = CType(Ctl(F, "chkP_Grade"), CheckBox)
    ' The box is cleared directly rather than through Tick, and grade B stays typed in the text
    ' box, so the test shows that an unticked box makes the typed grade be ignored.
    Act(Sub() Regrade.Checked = False)
    Fill(F, "txtP_DestinationPalletNo", "P0000001")
    Assert.Equal("", Press(F, "btnP_DestinationAddPallet"))
    Assert.Equal("A-02-01-1", Sql("select location from pallet where pallet_no = @p0", "P0000001"))
    ' The stock line keeps grade A because the regrade box was off when the pallet was added.
    Assert.Equal("A", Sql("select grade from stock where rec_num = 1"))
  End Sub

  <Fact>
  Public Sub RelocatePallet_ScanPalletAndLocation_MovesThePallet()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocatePallet")
    Scan(F, "txtClient", "ACME")
    Scan(F, "txtPalletNo", "P0000003")
    ' Scanning the pallet fills its current location, A-02-01-1, before any destination is given.
    Assert.Equal("A-02-01-1", Text(F, "txtCurrentLocation"))
    Assert.Equal("", Scan(F, "txtNewLocation", "PP01"))
    Assert.Equal("PP01", Sql("select location from pallet where pallet_no = @p0", "P0000003"))
    ' After a successful move the pallet box is emptied, ready for the next scan.
    Assert.Equal("", Text(F, "txtPalletNo"))
  End Sub

  <Fact>
  Public Sub RelocatePallet_InvalidOrBlockedDestination_IsRefusedAndNothingMoves()
    StartAs(RfUser, RfPassword)
    ' The location is put on HOLD before the form opens, so the status is already in place when
    ' the destination is checked.
    Sql("update location set status = 'HOLD' where location = 'A-01-02-1'")
    Dim F As Form = Open("frmRelocatePallet")
    Scan(F, "txtClient", "ACME")
    Scan(F, "txtPalletNo", "P0000003")
    Assert.Contains("NOWHERE is an invalid location in the WH1 warehouse!", Scan(F, "txtNewLocation", "NOWHERE"))
    Assert.Contains("A-01-02-1 is a HOLD location and cannot be used.", Scan(F, "txtNewLocation", "A-01-02-1"))
    ' Neither refusal moves anything, so the pallet stays at its original A-02-01-1.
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
    ' A non-empty value shows that pressing New generated a destination pallet number.
    Assert.NotEqual("", NewPallet)
    ShowTab(F, "tpgSourceItems")
    PickRow(F, "lvwI_Source", 0)
    Fill(F, "txtS_QtyToMove", "40")
    Assert.Equal("", Press(F, "btnS_MoveToDest"))
    ' Moving 40 out of a line of 100 leaves 60 on rec_num 4 on the source pallet.
    Assert.Equal(60.0, CDbl(Sql("select qty from stock where rec_num = 4")))
    ' The new pallet holds the other 40 for AC-100, so 60 + 40 still gives the original 100.
    Assert.Equal(40.0, CDbl(Sql("select sum(qty) from stock where pallet_no = @p0 and item_no = 'AC-100'", NewPallet)))
  End Sub

  <Fact>
  Public Sub RelocateQty_NewCartonAfterARefresh_TakesTheQty()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocateQty")
    Scan(F, "txtM_Client", "ACME")
    Scan(F, "txtM_SourceNo", "P0000003")
    ' With the carton option ticked, New generates a carton number instead of a pallet number.
    Tick(F, "rbM_DestToCarton")
    Press(F, "btnM_DestNew")
    Dim NewCarton As String = Text(F, "txtM_DestNo")
    ' The refresh comes between creating the carton and moving qty, so the test checks that a
    ' refresh does not lose the new destination carton.
    Assert.Equal("", Press(F, "btnM_Refresh"))
    ShowTab(F, "tpgSourceItems")
    PickRow(F, "lvwI_Source", 0)
    Fill(F, "txtS_QtyToMove", "40")
    Assert.Equal("", Press(F, "btnS_MoveToDest"))
    Assert.Equal(40.0, CDbl(Sql("select sum(qty) from stock where carton_no = @p0", NewCarton)))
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
    ' 101 is one more than the 100 on the line, so the move is refused and the message states the
    ' limit.
    Assert.Contains("Qty to move must be equal or less than 100!", Press(F, "btnS_MoveToDest"))
    ' After the refusal rec_num 4 still holds its full 100.
    Assert.Equal(100.0, CDbl(Sql("select qty from stock where rec_num = 4")))
  End Sub

  <Fact>
  Public Sub RelocateQty_UnknownSourcePalletEnteredAgain_IsRefusedAgain()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocateQty")
    Scan(F, "txtM_Client", "ACME")
    Assert.Contains("Pallet P9999999 does not exist!", Scan(F, "txtM_SourceNo", "P9999999"))
    ' The same unknown pallet is scanned a second time and must bring the same message, so the
    ' first refusal leaves nothing behind that lets the second scan through.
    Assert.Contains("Pallet P9999999 does not exist!", Scan(F, "txtM_SourceNo", "P9999999"))
  End Sub

  <Fact>
  Public Sub Relocate2_BeginPickPalletEnd_DropsTheMobilePalletAtTheDestination()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocate2")
    ' Beginning a relocation assigns the operator a mobile location, which is read back from
    ' relocate_mobile.
    Assert.Equal("", Press(F, "btnSt_BeginRelocate"))
    Assert.Equal("MOB01", Sql("select mobile_location from relocate_mobile where operator = @p0", RfUser))
    ShowTab(F, "tabAddPallet")
    Scan(F, "txtAP_SourceLocation", "A-02-01-1")
    Scan(F, "txtAP_SourcePalletNo", "P0000003")
    Assert.Equal("", Press(F, "btnAP_PickPallet"))
    ' Picking moves the pallet's stock onto the mobile location MOB01 until the relocation ends.
    Assert.Equal("MOB01", Sql("select location from stock where rec_num = 4"))
    ShowTab(F, "tabStopRelocate")
    Scan(F, "txtSp_DestLocation", "A-02-01-1")
    Assert.Equal("", Press(F, "btnSp_EndRelocate"))
    ' Ending with a destination moves the stock off MOB01 onto that location.
    Assert.Equal("A-02-01-1", Sql("select location from stock where rec_num = 4"))
    ' A second round: the destination typed without Enter is checked and used.
    Sql("update stock set qty_booked = 30 where rec_num = 11")
    Press(F, "btnSt_BeginRelocate")
    ShowTab(F, "tabAddPallet")
    Scan(F, "txtAP_SourceLocation", "B-01-01-1")
    Scan(F, "txtAP_SourcePalletNo", "P0000011")
    Assert.Equal("", Press(F, "btnAP_PickPallet"))
    ShowTab(F, "tabPickedItems")
    ' The row shows 70, 30 and 100 for TN-100, which matches the 100 on the line minus the 30
    ' booked above.
    Assert.StartsWith("1|11|TN-100|70|30|100|EA|A|", Rows(F, "lvwPI_Listview")(0))
    ShowTab(F, "tabStopRelocate")
    Fill(F, "txtSp_DestLocation", "PP01")
    Assert.Equal("", Press(F, "btnSp_EndRelocate"))
    Assert.Equal("PP01", Sql("select location from stock where rec_num = 11"))
  End Sub

  <Fact>
  Public Sub Relocate2_SerialScannedAsAGS1BarcodeWithItsCheckDigit_IsListed()
    ' All steps run inside WithGS1, so the scanned serial below is read as a GS1 barcode.
    WithGS1(Sub()
              StartAs(RfUser, RfPassword)
              ' Check-digit checking with MOD10 is turned on for the client, so the scanned serial
              ' must carry a valid check digit.
              Sql("update client set serial_checkdigit_flag = 'Y', serial_checkdigit_type = 'MOD10' where client = 'TOSHI-NEU'")
              ' The serial is renamed to 1234 so that it matches the value encoded in the barcode.
              Sql("update serial set serial_no = '1234' where serial_no = 'SN001'")
              Dim F As Form = Open("frmRelocate2")
              Assert.Equal("", Press(F, "btnSt_BeginRelocate"))
              ShowTab(F, "tabAddSerial")
              Scan(F, "txtAS_SourceLocation", "RCV01")
              Scan(F, "txtAS_SourcePalletNo", "P0000002")
              ' AI 21 holds serial 1234 and its check digit 8.
              Assert.Equal("", Scan(F, "txtAS_SerialNo", "]C12112348"))
              Assert.Equal({"1|1234|TN-200"}, Rows(F, "lvwAS_ListView"))
            End Sub)
  End Sub

  <Fact>
  Public Sub RelocateQtySolvimex_WithGradeChange_MovesThePalletAndRegradesIt()
    ' This test logs in as SUPER1 with a third argument, which gives access to the
    ' RALVIMEX_WELTAVEX forms.
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Dim F As Form = Open("frmRelocateQtyRALVIMEX_WELTAVEX")
    Scan(F, "txtClient", "TOSHI-NEU")
    Scan(F, "txtPalletNo", "P0000001")
    Dim Regrade As CheckBox = CType(Ctl(F, "chkGrade"), CheckBox)
    ' The grade box is set directly, then the new grade B and the destination are filled before
    ' Relocate is pressed.
    Act(Sub() Regrade.Checked = True)
    Fill(F, "txtGrade", "B")
    Fill(F, "txtNewLocation", "A-02-01-1")
    Assert.Equal("", Press(F, "btnRelocate"))
    Assert.Equal("A-02-01-1", Sql("select location from pallet where pallet_no = @p0", "P0000001"))
    Assert.Equal("B", Sql("select grade from stock where rec_num = 1"))
    ' Keys 6-3 and 6-5 reach their own forms.
    Assert.IsType(Of frmRelocateQty)(Open("frmRelocateQty"))
    ' Opening the same form again must return the instance already open, F, not a new one.
    Assert.Same(F, Open("frmRelocateQtyRALVIMEX_WELTAVEX"))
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
    ' Scanning the serial fills in its item, TN-200.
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
    ' The outer carton must be created before inner cartons are scanned into it.
    Press(F, "btnO_CreateOuterCarton")
    Scan(F, "txtI_InnerCartonNo", "C0000003")
    Assert.Equal(Outer, Sql("select outer_carton_no from carton where carton_no = @p0", "C0000003"))
    ' Packing the inner carton also moves its serial onto the outer carton number.
    Assert.Equal(Outer, Sql("select carton_no from serial where serial_no = @p0", "SN001"))
    ShowTab(F, "tabUnpack")
    Assert.Equal("", Scan(F, "txtU_UnpackCartonNo", "C0000003"))
    Assert.Equal("", Sql("select outer_carton_no from carton where carton_no = @p0", "C0000003"))
    ' Unpacking clears the outer link and returns the serial to C0000003, undoing both changes
    ' above.
    Assert.Equal("C0000003", Sql("select carton_no from serial where serial_no = @p0", "SN001"))
    ShowTab(F, "tabOuter")
    Press(F, "btnO_Details")
    ' The details button opens a popup that is found by its type; it is closed with Cancel so it
    ' does not stay open after the test.
    Dim Popup As frmPopup = WaitForm(Of frmPopup)()
    Assert.StartsWith("1|TN-200|", Rows(Popup, "ListView1")(0))
    Act(Sub() Popup.btnCancel.PerformClick())
  End Sub

  <Fact>
  Public Sub SelectByLocation_FromRelocateQty_HandsThePalletBack()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmRelocateQty")
    Scan(F, "txtM_Client", "ACME")
    Press(F, "btnM_SourceFindByLocation")
    ' The lookup dialog is found by its type name and filled in place of the parent form.
    Dim Dialog As Form = WaitForm(Function(w) w.GetType().Name = "frmSelectByLocation")
    Assert.Equal("", Scan(Dialog, "txtLocation", "A-02-01-1"))
    Press(Dialog, "btnSelect")
    ' Control goes back to the relocate form, where the pallet picked in the dialog has been
    ' written into the source box.
    BackTo(F)
    Assert.Equal("P0000003", Text(F, "txtM_SourceNo"))
  End Sub

  <Fact>
  Public Sub SelectByItem_FromRelocatePallet_HandsThePalletHoldingTheItemBack()
    StartAs(RfUser, RfPassword)
    ' P0000012 is moved onto A-01-01-1, yet it does not appear among the three expected rows
    ' below.
    Sql("update pallet set location = 'A-01-01-1' where pallet_no = 'P0000012'")
    Dim F As Form = Open("frmRelocatePallet")
    Scan(F, "txtClient", "TOSHI-NEU")
    Press(F, "btnFindByItem")
    Dim Dialog As Form = WaitForm(Function(w) w.GetType().Name = "frmSelectByItem")
    Assert.Equal("", Scan(Dialog, "txtItemNo", "TN-100"))
    ' The rows appear in location order: A-01-01-1, A-01-02-1, then B-01-01-1.
    Assert.Equal({"1|P0000001|A-01-01-1", "2|P0000013|A-01-02-1", "3|P0000011|B-01-01-1"}, Rows(Dialog, "lvwList"))
    ' Row index 2 is the third row, P0000011 at B-01-01-1.
    PickRow(Dialog, "lvwList", 2)
    Press(Dialog, "btnSelect")
    BackTo(F)
    Assert.Equal("P0000011", Text(F, "txtPalletNo"))
    ' Handing the pallet back also fills its current location on the relocate form.
    Assert.Equal("B-01-01-1", Text(F, "txtCurrentLocation"))
  End Sub

  <Fact>
  Public Sub Relocate2_AfterSwitchingToAWarehouseWithoutAMobileLocation_IsRefused()
    ConnectAsMain()
    ' WH2 is created with no locations at all, so it has no location in a MOBILE zone.
    Sql("insert into warehouse (warehouse, warehouse_name, checkdigit_flag, autozone_flag, promptpalletmerge_flag) values ('WH2', 'Second Warehouse', 'N', 'N', 'N')")
    ' SUPER1 is given access to WH2 so that the user defaults screen can offer it.
    Sql("insert into user_warehouse (userid, warehouse) values ('SUPER1', 'WH2')")
    Assert.Equal("", LogIn("SUPER1", "SUPER1"))
    OpenMainMenu()
    Dim F As Form = Open("frmUserDefaults")
    BackTo(F)
    Dim Warehouses As ComboBox = CType(Ctl(F, "cboWarehouse"), ComboBox)
    Act(Sub() Warehouses.SelectedItem = "WH2")
    ' Saving makes WH2 the user's current warehouse before Relocate2 is opened.
    Press(F, "btnSave")
    ' Opening Relocate2 is refused because the current warehouse has no location in a zone of type
    ' MOBILE.
    Assert.Contains("""Second Warehouse"" warehouse have at least one location in a zone of zone type ""MOBILE""", Act(Sub() OpenForm("frmRelocate2")))
  End Sub

End Class
