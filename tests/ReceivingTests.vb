Imports System.Linq
Imports System.Reflection

''' <summary>
''' The receiving jobs (Receiving menu 1, 2, 7-9, Misc 7) and putaway (main menu 2), each opened as
''' the menus open it, fed from the seeded receipts and checked against the data they write.
''' </summary>
Public Class ReceivingTests
  Inherits JobSteps

  ''' <summary>
  ''' Every receiving and putaway job is opened the same way: connect, log in as the RF user, then
  ''' open the form as the menu would.
  ''' </summary>
  Private Function OpenReceiving(Name As String) As Form
    ConnectAsMain("")
    Assert.Equal("", LogIn(RfUser, RfPassword))
    Return OpenJob(Name)
  End Function

  <Fact>
  Public Sub Receiving_QtyOntoANewPallet_StoresTheStockAndChecksThePalletIn()
    Dim Receiving As Form = OpenReceiving("frmReceiving")
    Assert.Equal("", Scan(Receiving, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Receiving, "txtH_ReceiptNo", "R0000001"))
    Assert.Equal("DATA ENTRY", Ctl(Receiving, "txtH_Status").Text)
    Assert.Equal("", Tap(Ctl(Receiving, "btnTQ_NewPallet")))
    Dim PalletNo As String = Ctl(Receiving, "cboTQ_PalletNo").Text
    ' P1001 is the pallet number the new-pallet button hands out on the seeded data; later tests
    ' expect the same first number.
    Assert.Equal("P1001", PalletNo)
    Assert.Equal("", Scan(Receiving, "txtTQ_ItemNo", "TN-100"))
    Assert.Equal("", Press(Ctl(Receiving, "btnTQ_Add"), "txtTQ_Qty", "5", "txtTQ_UOM", "EA", "txtTQ_Grade", "A"))
    ' Adding 5 EA must write stock rows for this pallet, item and receipt whose quantities sum to
    ' 5.
    Assert.Equal(5.0, CDbl(Sql("SELECT sum(qty) FROM stock WHERE pallet_no = @p0 AND item_no = 'TN-100' AND receipt_no = 'R0000001'", PalletNo)))
    Press(Ctl(Receiving, "btnTQ_ClosePallet"))
    Assert.Equal("CHECK IN", Sql("SELECT pl_status FROM pallet WHERE pallet_no = @p0", PalletNo))
    ' Closing the pallet moves it to CHECK IN and empties the pallet box, so the next item needs a
    ' new pallet.
    Assert.Equal("", Ctl(Receiving, "cboTQ_PalletNo").Text)
  End Sub

  <Fact>
  Public Sub Receiving_ItemWithItsCheckDigitInFront_IsTakenWhereTheProductFlagSaysSo()
    ' Flag T on products makes the item box accept a check digit in front; the serial flag is
    ' turned off so only the product rule applies.
    Dim Receiving As Form = OpenStandardReceipt("R0000001", "UPDATE client SET product_checkdigit_flag = 'T', serial_checkdigit_flag = 'N', serial_checkdigit_type = 'MOD10' WHERE client = 'TOSHI-NEU'")
    ' The numeric item 12345 is inserted so a MOD10 digit can be computed for it.
    Sql("INSERT INTO product (client, item_no, item_description, status, serial_no_flag, lowest_uom, default_grade) VALUES ('TOSHI-NEU', '12345', 'Widget 12345', 'ACTIVE', 'N', 'EA', 'A')")
    Assert.Equal("", Tap(Ctl(Receiving, "btnTQ_NewPallet")))
    ' 7 is the MOD10 check digit of 12345.
    Assert.DoesNotContain("Checkdigit Error", Scan(Receiving, "txtTQ_ItemNo", "712345"))
    Assert.Equal("12345", Ctl(Receiving, "txtTQ_ItemNo").Text)
  End Sub

  <Fact>
  Public Sub Receiving_SerialScannedAsAGS1Barcode_IsCheckedAndListedWithoutItsPrefixes()
    WithGS1(Sub()
              Dim Receiving As Form = OpenStandardReceipt("R0000001")
              Assert.Equal("", Tap(Ctl(Receiving, "btnTQ_NewPallet")))
              Assert.Equal("", Scan(Receiving, "txtTQ_ItemNo", "TN-200"))
              ' Start Scan needs the unit and grade typed first; only then does the serial box
              ' take scans.
              Assert.Equal("", Press(Ctl(Receiving, "btnTS_StartScan"), "txtTQ_UOM", "EA", "txtTQ_Grade", "A"))
              ' TN-200's serials are 5 characters long; AI 21 holds the serial.
              Assert.Equal("", Scan(Receiving, "txtTS_SerialNo", "]C121SN777"))
              ' The serial list shows the bare serial, without the symbology and AI prefixes.
              Assert.Equal("SN777", Cell(Receiving, "lvwTS_Listview", 0, 0))
            End Sub)
  End Sub

  <Fact>
  Public Sub Receiving_ClosedOrUnknownReceipt_IsRefused()
    Dim Receiving As Form = OpenReceiving("frmReceiving")
    Assert.Equal("", Scan(Receiving, "txtH_Client", "ACME"))
    ' A closed receipt must leave the Add button disabled as well as give the message.
    Assert.Contains("Receipt already closed.", Scan(Receiving, "txtH_ReceiptNo", "R0000002"))
    Dim Add As Control = Ctl(Receiving, "btnTQ_Add")
    ' Enabled is read on the UI thread like every other control state in these tests.
    Assert.False(OnUi(Function() Add.Enabled))
    Assert.Contains("No such Receipt.", Scan(Receiving, "txtH_ReceiptNo", "R9999999"))
  End Sub

  <Fact>
  Public Sub Receiving_AsnLineSelectedOnTheDetails_IsTheLineSelectTakes()
    Dim Receiving As Form = OpenStandardReceipt("R0000003")
    Assert.Equal("", ShowTab(Receiving, 1))
    Dim Lines As ListView = CType(Ctl(Receiving, "lvwD_Listview"), ListView)
    ' The second ASN line is selected so the test can tell it was not the first line that got
    ' taken.
    OnUi(Sub() Lines.Items(1).Selected = True)
    Assert.Equal("", Tap(Ctl(Receiving, "btnD_Select")))
    ' Item and ASN quantity are joined into one string so a mismatch shows both values at once.
    Assert.Equal("TN-200|4", Ctl(Receiving, "txtTQ_ItemNo").Text & "|" & Ctl(Receiving, "txtTQ_ASNQty").Text)
  End Sub

  <Fact>
  Public Sub Receiving_ItemFromThePickListOnTheCartonPage_FillsTheItem()
    ' This update has no WHERE, so every client gets the customisation code before TOSHI-NEU is
    ' scanned.
    Dim Receiving As Form = OpenStandardReceipt("R0000001", "UPDATE client SET customisation_code = 'BELDAVIK'")
    Assert.Equal("", ShowTab(Receiving, 2))
    Tap(Ctl(Receiving, "btnTHB_ItemNo"))
    Choose(Receiving, "TN-200")
    ' The item chosen from the pick list must fill its description, lowest unit and default grade
    ' as well.
    Assert.Equal("TN-200|Scanner 200|EA|A", String.Join("|", New String() {"txtTHB_ItemNo", "txtTHB_ItemDescription", "txtTHB_UOM", "txtTHB_Grade"}.Select(Function(n) Ctl(Receiving, n).Text)))
  End Sub

  <Fact>
  Public Sub Receiving_PpqCartonPage_StartsAbortsViewsAndClosesItsPallet()
    Dim Receiving As Form = OpenStandardReceipt("R0000001", "UPDATE client SET default_trx_method = 'PPQCTN'")
    Assert.Equal("", ShowTab(Receiving, 2))
    ' Posting before a pallet exists, and later starting a scan before an item is given, must each
    ' be refused with its message.
    Assert.Contains("Pallet No must be specified.", Tap(Ctl(Receiving, "btnTPC_PostTrx")))
    Assert.Equal("", Tap(Ctl(Receiving, "btnTPC_NewPallet")))
    Assert.Equal("P1001", Ctl(Receiving, "cboTPC_PalletNo").Text)
    Assert.Contains("Item No must be specified.", Tap(Ctl(Receiving, "btnTPC_StartScan")))
    Tap(Ctl(Receiving, "btnTPC_ItemNo"))
    Choose(Receiving, "TN-100")
    Tap(Ctl(Receiving, "btnTPC_PPQPacking"))
    Choose(Receiving, "PPQ12")
    ' Choosing packing PPQ12 sets the per-pallet quantity to 12.
    Assert.Equal("12", Ctl(Receiving, "txtTPC_PPQQty").Text)
    Assert.Equal("", Tap(Ctl(Receiving, "btnTPC_StartScan")))
    ' While a scan runs, Abort is enabled; aborting must enable Start again.
    Assert.True(OnUi(Function() Ctl(Receiving, "btnTPC_AbortScan").Enabled))
    Assert.Equal("", Tap(Ctl(Receiving, "btnTPC_AbortScan")))
    Assert.True(OnUi(Function() Ctl(Receiving, "btnTPC_StartScan").Enabled))
    ' The pallet gets its stock on the quantity page, which shares it.
    Assert.Equal("", ShowTab(Receiving, 12))
    Assert.Equal("", Scan(Receiving, "txtTQ_ItemNo", "TN-100"))
    Assert.Equal("", Press(Ctl(Receiving, "btnTQ_Add"), "txtTQ_Qty", "12", "txtTQ_UOM", "EA", "txtTQ_Grade", "A"))
    Assert.Equal("", ShowTab(Receiving, 15))
    Tap(Ctl(Receiving, "btnTPC_ViewPallet"))
    ' The view-pallet pick list must list TN-100; choosing it closes the popup before the pallet
    ' is closed.
    Assert.Contains("TN-100", Choose(Receiving, "TN-100"))
    Press(Ctl(Receiving, "btnTPC_ClosePallet"))
    ' Closing the pallet from the carton page sets the same CHECK IN status as the quantity page.
    Assert.Equal("CHECK IN", Sql("SELECT pl_status FROM pallet WHERE pallet_no = 'P1001'"))
    Assert.Equal("", Ctl(Receiving, "cboTPC_PalletNo").Text)
  End Sub

  <Fact>
  Public Sub ReceivingPallet_ConfirmingEveryLine_ChecksThePalletIn()
    Dim Confirm As Form = OpenReceiving("frmReceivingPallet")
    Assert.Equal("", Scan(Confirm, "txtT_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Confirm, "txtT_PalletNo", "P0000004"))
    Assert.Equal(2, Rows(Confirm, "lvwD_Listview"))
    Assert.Equal("R0000004", Ctl(Confirm, "txtH_ReceiptNo").Text)
    Assert.Equal("TN-100", Ctl(Confirm, "txtT_ItemNo").Text)
    ' 20 is refused because the confirmed quantity has to equal the receipt line's 24.
    Assert.Contains("must be the same as the RECEIPT_DETAIL qty", Scan(Confirm, "txtT_Qty", "20"))
    Assert.Equal("", Scan(Confirm, "txtT_Qty", "24"))
    ' Once a line is confirmed, the next line's item comes up without another scan.
    Assert.Equal("TN-200", Ctl(Confirm, "txtT_ItemNo").Text)
    Assert.Equal("", Scan(Confirm, "txtT_Qty", "4"))
    ' Both lines confirmed: 24 + 4 = 28 on receipt R0000004.
    Assert.Equal(28.0, CDbl(Sql("SELECT sum(qty_confirmed) FROM receipt_detail WHERE receipt_no = 'R0000004'")))
    Press(Ctl(Confirm, "btnT_Checkin"))
    Assert.Equal("CHECK IN", Sql("SELECT pl_status FROM pallet WHERE pallet_no = 'P0000004'"))
  End Sub

  ''' <summary>
  ''' Choosing the pallet from the pick list, then switching to the items tab and back, must still
  ''' leave the first line ready to confirm.
  ''' </summary>
  <Fact>
  Public Sub ReceivingPallet_PalletFromThePickListAfterTheItemsTab_ConfirmsEachLine()
    Dim Confirm As Form = OpenReceiving("frmReceivingPallet")
    Assert.Equal("", Scan(Confirm, "txtT_Client", "TOSHI-NEU"))
    Tap(Ctl(Confirm, "btnT_PalletNo"))
    Assert.Contains("P0000004", Choose(Confirm, "P0000004"))
    Assert.Equal(2, Rows(Confirm, "lvwD_Listview"))
    Assert.Equal("", ShowTab(Confirm, 1))
    Assert.Equal("", ShowTab(Confirm, 0))
    Assert.Equal("", Scan(Confirm, "txtT_Qty", "24"))
    Assert.Equal("TN-200", Ctl(Confirm, "txtT_ItemNo").Text)
    Assert.Equal("", Scan(Confirm, "txtT_Qty", "4"))
    Assert.Equal(28.0, CDbl(Sql("SELECT sum(qty_confirmed) FROM receipt_detail WHERE receipt_no = 'R0000004'")))
  End Sub

  <Fact>
  Public Sub ReceivingCarton_SerialCartonOfTheAsn_GoesOntoThePalletWithItsSerials()
    Dim Receiving As Form = OpenCartonReceipt()
    Dim PalletNo As String = Ctl(Receiving, "cboT_PalletNo").Text
    Assert.Equal("", Scan(Receiving, "txtT_ItemNo", "TN-200"))
    ' Leaving the item box validates the item and loads its ASN quantity, which a scan alone does
    ' not.
    Assert.Equal("", LeaveBox(Receiving, "txtT_ItemNo"))
    Assert.Equal("4", Ctl(Receiving, "txtT_ASNQtyReq").Text)
    Scan(Receiving, "txtT_CartonNo", "C0000011")
    ' Scanning an ASN carton puts the carton on the current pallet, writes its 4 units as stock
    ' and marks its 4 serials with status M.
    Assert.Equal(PalletNo, Sql("SELECT pallet_no FROM carton WHERE carton_no = 'C0000011'"))
    Assert.Equal(4.0, CDbl(Sql("SELECT sum(qty) FROM stock WHERE pallet_no = @p0 AND carton_no = 'C0000011'", PalletNo)))
    Assert.Equal(4L, CLng(Sql("SELECT count(*) FROM serial WHERE pallet_no = @p0 AND carton_no = 'C0000011' AND amh_status = 'M'", PalletNo)))
  End Sub

  <Fact>
  Public Sub ReceivingCarton_ItemWithoutSerials_IsRefused()
    Dim Receiving As Form = OpenCartonReceipt()
    Assert.Equal("", Scan(Receiving, "txtT_ItemNo", "TN-100"))
    Assert.Equal("", LeaveBox(Receiving, "txtT_ItemNo"))
    ' TN-100 has no serials, so its carton is refused and writes no stock.
    Assert.Contains("Item No TN-100 is not defined as a Serial No product.", Scan(Receiving, "txtT_CartonNo", "C0000010"))
    Assert.Equal(0L, CLng(Sql("SELECT count(*) FROM stock WHERE carton_no = 'C0000010'")))
  End Sub

  <Fact>
  Public Sub RecordSerialCarton_FromTheSerialsTab_CapturesTheSerialsAndReceivesTheCarton()
    Dim Receiving As Form = OpenCartonReceipt()
    Dim PalletNo As String = Ctl(Receiving, "cboT_PalletNo").Text
    ' Page 5 opens the serial recording job as a separate form instead of showing a page.
    Assert.Equal("", ShowTab(Receiving, 5))
    Dim Serials As Form = WaitForm(Function(f) f.Name = "frmMiscRecordSerialCartonRALVIMEX_WELTAVEX")
    Assert.Equal("", Scan(Serials, "txtCartonNo", "C0000011"))
    Assert.Equal("TN-200", Ctl(Serials, "txtItemNo").Text)
    For Each SerialNo As String In New String() {"SN101", "SN102", "SN103", "SN104"}
      Assert.Equal("", Scan(Serials, "txtSerialNo", SerialNo))
    Next
    ' Four distinct serials of C0000011 reach the carton's ASN count of 4.
    Assert.Equal("4 of 4 serials", Ctl(Serials, "lblCount").Text)
    Assert.Equal("", Tap(Ctl(Serials, "btnDone")))
    ' With no window manager, closing the serial form does not reactivate the receiving form;
    ' BackTo does it so the form can pick up the captured serials.
    Assert.Equal("", BackTo(Receiving))
    Assert.Equal(PalletNo, Sql("SELECT pallet_no FROM carton WHERE carton_no = 'C0000011'"))
    Assert.Equal(4L, CLng(Sql("SELECT count(*) FROM serial WHERE pallet_no = @p0 AND amh_status = 'M'", PalletNo)))
  End Sub

  <Fact>
  Public Sub RecordSerialCarton_SerialOfAnotherCartonOrTwice_IsRefused()
    ConnectAsMain("")
    Assert.Equal("", LogIn(RfUser, RfPassword))
    Dim Serials As Form = OpenJob("frmMiscRecordSerialCartonRALVIMEX_WELTAVEX")
    Assert.Equal("", Scan(Serials, "txtClient", "TOSHI-NEU"))
    ' Checks run from widest to narrowest: the carton must be on an ASN, the serial must be on an
    ' ASN, and that ASN line must belong to the scanned carton.
    Assert.Contains("Carton C0000099 is not on any ASN!", Scan(Serials, "txtCartonNo", "C0000099"))
    Assert.Equal("", Scan(Serials, "txtCartonNo", "C0000011"))
    Assert.Contains("Serial SN001 is not on any ASN!", Scan(Serials, "txtSerialNo", "SN001"))
    ' SN121 is added to the ASN under another carton so the serial is known but not on C0000011's
    ' ASN.
    Sql("INSERT INTO serial_asn(client, receipt_no, carton_no, serial_no, item_no) VALUES ('TOSHI-NEU', 'R0000003', 'C0000012', 'SN121', 'TN-200')")
    Assert.Contains("Serial SN121 is not on the ASN of carton C0000011!", Scan(Serials, "txtSerialNo", "SN121"))
    Assert.Equal("", Scan(Serials, "txtSerialNo", "SN101"))
    ' A repeated serial is refused and not counted again, so the count stays at 1.
    Assert.Contains("Serial SN101 is already scanned.", Scan(Serials, "txtSerialNo", "SN101"))
    Assert.Equal("1 of 4 serials", Ctl(Serials, "lblCount").Text)
    ' Done refuses to finish while fewer serials were scanned than the carton's ASN holds.
    Assert.Contains("Serials missing: 1 of 4 serials scanned for carton C0000011.", Tap(Ctl(Serials, "btnDone")))
  End Sub

  <Fact>
  Public Sub ReceivingReturns_DespatchedCarton_ComesBackIntoStockAndClosesTheReceipt()
    Dim Returns As Form = OpenCartonReceipt("frmReceivingReturnsRALVIMEX_WELTAVEX", "R0000005")
    Dim PalletNo As String = Ctl(Returns, "cboT_PalletNo").Text
    Assert.Equal("", Scan(Returns, "txtT_ItemNo", "TN-200"))
    Assert.Equal("", LeaveBox(Returns, "txtT_ItemNo"))
    ' The returned carton is found by its despatch carton number; its 4 serials come back on the
    ' new pallet with status M, and the message asks to close the pallet.
    Assert.Contains("ASN completed! Please Close Pallet.", Scan(Returns, "txtT_CartonNo", "C0000040"))
    Assert.Equal(4L, CLng(Sql("SELECT count(*) FROM serial WHERE carton_no_despatch = 'C0000040' AND amh_status = 'M' AND pallet_no = @p0", PalletNo)))
    ' Closing the last pallet of the return checks it in and closes the receipt as well.
    Assert.Contains("have been checked in. Receipt closed.", Press(Ctl(Returns, "btnT_ClosePallet")))
    Assert.Equal("CHECK IN", Sql("SELECT pl_status FROM pallet WHERE pallet_no = @p0", PalletNo))
    Assert.Equal("CLOSED", Sql("SELECT status FROM receipt_master WHERE receipt_no = 'R0000005'"))
  End Sub

  <Fact>
  Public Sub ReceivingReturns_ReturnedSerialsOfANewCarton_CountOnTheAsn()
    Dim Returns As Form = OpenCartonReceipt("frmReceivingReturnsRALVIMEX_WELTAVEX", "R0000005")
    Assert.Equal("", Scan(Returns, "txtT_ItemNo", "TN-200"))
    Assert.Equal("", LeaveBox(Returns, "txtT_ItemNo"))
    Assert.Equal("", Press(Ctl(Returns, "btnT_Serials")))
    ' A new carton number is created for the serials, each serial being scanned into the serial
    ' box.
    Assert.Equal("", Press(Ctl(Returns, "btnS_NewCartonNo")))
    For Each SerialNo As String In New String() {"SN203", "SN204"}
      Assert.Equal("", Scan(Returns, "cboS_SerialNo", SerialNo))
    Next
    Assert.Equal("", Press(Ctl(Returns, "btnS_AddCarton")))
    ' Two returned serials raise the ASN's received quantity to 2.
    Assert.Equal(2.0, CDbl(Sql("SELECT qty_received FROM receipt_asn WHERE receipt_no = 'R0000005'")))
  End Sub

  <Fact>
  Public Sub ReceivingReturns_CloseRcpt_ClosesTheReceipt()
    Dim Returns As Form = OpenReceiving("frmReceivingReturnsRALVIMEX_WELTAVEX")
    Assert.Equal("", Scan(Returns, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Press(Ctl(Returns, "btnH_Get"), "txtH_ReceiptNo", "R0000005"))
    Assert.Equal("", Press(Ctl(Returns, "btnH_CloseReceipt")))
    Assert.Equal("CLOSED", Sql("SELECT status FROM receipt_master WHERE receipt_no = 'R0000005'"))
    ' Closing the receipt also clears the receipt box.
    Assert.Equal("", Ctl(Returns, "txtH_ReceiptNo").Text)
  End Sub

  <Fact>
  Public Sub ReceivingReturns_ReceiptOfAnotherType_IsRefused()
    Dim Returns As Form = OpenReceiving("frmReceivingReturnsRALVIMEX_WELTAVEX")
    Assert.Equal("", Scan(Returns, "txtH_Client", "TOSHI-NEU"))
    ' R0000003 is not a RETURNS receipt, so the returns job refuses to load it.
    Assert.Contains("can only be used to check in receipts with type RETURNS", Press(Ctl(Returns, "btnH_Get"), "txtH_ReceiptNo", "R0000003"))
  End Sub

  <Fact>
  Public Sub ReceivingRepack_InnerCartonIntoANewOuterCarton_ReceivesTheOuterCarton()
    Dim Repack As Form = OpenCartonReceipt("frmReceivingRALVIMEX_ELRONIX")
    Dim PalletNo As String = Ctl(Repack, "cboT_PalletNo").Text
    Assert.Equal("", Scan(Repack, "txtT_ItemNo", "TN-200"))
    Assert.Equal("", LeaveBox(Repack, "txtT_ItemNo"))
    ' The grade must be typed before the outer carton is created; OC1001 is the first outer carton
    ' number on the seeded data.
    Assert.Equal("", Press(Ctl(Repack, "btnT_CreateOuterCarton"), "txtT_Grade", "A"))
    Dim OuterCartonNo As String = Ctl(Repack, "txtR_OuterCartonNo").Text
    Assert.Equal("OC1001", OuterCartonNo)
    ' The inner carton's 4 units reach the required 4, so the form reports the requirement
    ' reached.
    Assert.Contains("Qty required reached (4).", Scan(Repack, "txtR_InnerCartonNo", "C0000011"))
    Assert.Equal("4", Ctl(Repack, "txtR_OuterCartonQty").Text)
    Press(Ctl(Repack, "btnR_CloseOuterCarton"))
    ' Closing the outer carton links the inner carton to it and moves stock and serials under the
    ' outer carton number.
    Assert.Equal(OuterCartonNo, Sql("SELECT outer_carton_no FROM carton WHERE carton_no = 'C0000011'"))
    Assert.Equal(4.0, CDbl(Sql("SELECT sum(qty) FROM stock WHERE pallet_no = @p0 AND carton_no = @p1", PalletNo, OuterCartonNo)))
    Assert.Equal(4L, CLng(Sql("SELECT count(*) FROM serial WHERE carton_no = @p0 AND amh_status = 'M'", OuterCartonNo)))
    ' Scanning the repacked inner carton again is refused, naming its outer carton.
    Assert.Contains("has already been repacked into Outer Carton OC1001", Scan(Repack, "txtT_CartonNo", "C0000011"))
    ' The pallet opened by OpenCartonReceipt is still open, so closing the receipt is refused and
    ' the status stays DATA ENTRY.
    Assert.Contains("pending pallets that have not been Closed", Press(Ctl(Repack, "btnH_CloseReceipt")))
    Assert.Equal("DATA ENTRY", Sql("SELECT status FROM receipt_master WHERE receipt_no = 'R0000003'"))
  End Sub

  <Fact>
  Public Sub PutawaySolvimex_FromThePutawayMenu_PutsThePalletAway()
    ConnectAsMain("")
    Assert.Equal("", LogIn(RfUser, RfPassword))
    Dim MainMenu As Form = OpenMainMenu()
    ' The menus are walked by tapping their labels, so the putaway job is reached as a user
    ' reaches it.
    Assert.Equal("", Tap(Ctl(MainMenu, "Label2")))
    Dim PutawayMenu As Form = WaitForm(Function(f) f.Name = "frmPutawayMenu")
    Assert.Equal("", Tap(Ctl(PutawayMenu, "Label7")))
    Dim Putaway As Form = WaitForm(Function(f) f.Name = "frmPutawayRALVIMEX_WELTAVEX")
    Assert.Equal("", Scan(Putaway, "txtPalletNo", "P0000002"))
    Assert.Equal("", Scan(Putaway, "txtLocation", "A-02-01-1"))
    ' Location and status are read in one query with the SQL string concatenation operator.
    Assert.Equal("A-02-01-1|PUTAWAY", Sql("SELECT location || '|' || pl_status FROM pallet WHERE pallet_no = 'P0000002'"))
  End Sub

  ''' <summary>Standard receiving (frmReceiving) of a TOSHI-NEU receipt; Arrange (SQL) runs before the client is scanned.</summary>
  Private Function OpenStandardReceipt(ReceiptNo As String, Optional Arrange As String = "") As Form
    ' Arrange runs after the form opens but before the client is scanned, so client settings take
    ' effect when the client is loaded.
    Dim Receiving As Form = OpenReceiving("frmReceiving")
    If Arrange <> "" Then Sql(Arrange)
    Assert.Equal("", Scan(Receiving, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Receiving, "txtH_ReceiptNo", ReceiptNo))
    Return Receiving
  End Function

  ''' <summary>In the open pick list, chooses the row holding the cell given and goes back to the caller, leaving no popup behind; returns the cells listed.</summary>
  Private Shared Function Choose(Caller As Form, Cell As String) As String
    ' The popup's rows are copied once so the search, the failure text and the selection all see
    ' the same rows.
    Dim Popup As frmPopup = WaitForm(Of frmPopup)()
    Dim Listed As ListViewItem() = OnUi(Function() Popup.ListView1.Items.Cast(Of ListViewItem).ToArray())
    Dim Cells As String = OnUi(Function() String.Join("|", Listed.SelectMany(Function(r) r.SubItems.Cast(Of ListViewItem.ListViewSubItem)).Select(Function(c) c.Text)))
    Dim Row As ListViewItem = OnUi(Function() Listed.FirstOrDefault(Function(r) r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(c) c.Text = Cell)))
    ' A missing cell fails with every listed cell in the message.
    Assert.True(Row IsNot Nothing, "no " & Cell & " in " & Cells)
    OnUi(Sub() Row.Selected = True)
    Act(Sub() Popup.btnSelect.PerformClick())
    ' BackTo reactivates the caller, since closing the popup does not do it here.
    BackTo(Caller)
    Return Cells
  End Function

  ''' <summary>A Solvimex carton receiving (ASN receipt R0000003 unless named) on the Trx tab, with a new pallet.</summary>
  Private Function OpenCartonReceipt(Optional Name As String = "frmReceivingRALVIMEX_WELTAVEX", Optional ReceiptNo As String = "R0000003") As Form
    ' Opens the carton job, loads the receipt with Get, moves to page 2 and creates a pallet; a
    ' blank pallet box fails here before any test step.
    Dim Receiving As Form = OpenReceiving(Name)
    Assert.Equal("", Scan(Receiving, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Press(Ctl(Receiving, "btnH_Get"), "txtH_ReceiptNo", ReceiptNo))
    Assert.Equal("", ShowTab(Receiving, 2))
    Assert.Equal("", Press(Ctl(Receiving, "btnT_NewPallet")))
    Assert.NotEqual("", Ctl(Receiving, "cboT_PalletNo").Text)
    Return Receiving
  End Function

  <Fact>
  Public Sub Putaway_ToAFreeRackInsteadOfTheSuggestion_MovesThePallet()
    Dim Putaway As Form = OpenReceiving("frmPutaway")
    Assert.Equal("", Scan(Putaway, "txtPalletNo", "P0000002"))
    ' A free rack other than the suggested one is accepted, and the pallet's stock (rec_num 3)
    ' follows it.
    Assert.Equal("A-01-02-1", Ctl(Putaway, "txtSuggestedLocation").Text)
    Assert.Equal("", Scan(Putaway, "txtLocation", "A-02-01-1"))
    Assert.Equal("A-02-01-1|PUTAWAY", Sql("SELECT location || '|' || pl_status FROM pallet WHERE pallet_no = 'P0000002'"))
    Assert.Equal("A-02-01-1", Sql("SELECT location FROM stock WHERE rec_num = 3"))
    ' A finished putaway clears the pallet box for the next pallet.
    Assert.Equal("", Ctl(Putaway, "txtPalletNo").Text)
  End Sub

  <Fact>
  Public Sub Putaway_IntoTheOccupiedPickface_MergesOntoThePalletThere()
    Dim Putaway As Form = OpenReceiving("frmPutaway")
    Assert.Equal("", Scan(Putaway, "txtPalletNo", "P0000002"))
    ' The suggested pickface already holds P0000013, so putting P0000002 there merges its stock
    ' into that pallet.
    Assert.Contains("Pallet Merged!: Pallet P0000002 merged into pallet P0000013", Scan(Putaway, "txtLocation", "A-01-02-1"))
    Assert.Equal("P0000013", Sql("SELECT pallet_no FROM stock WHERE rec_num = 3"))
  End Sub

  <Fact>
  Public Sub Putaway_UnverifiedPalletOrUnknownLocation_MovesNothing()
    Dim Putaway As Form = OpenReceiving("frmPutaway")
    ' Pressing Putaway with typed boxes but no scanned pallet is refused; the pallet must be
    ' scanned first.
    Assert.Contains("Please click Find Location", Enter(Putaway, "btnPutaway", "txtPalletNo", "P0000002", "txtLocation", "A-01-02-1"))
    Assert.Equal("", Scan(Putaway, "txtPalletNo", "P0000002"))
    Assert.Contains("ZZ-99 is an invalid location.", Scan(Putaway, "txtLocation", "ZZ-99"))
    ' After the invalid location the pallet is still at RCV01.
    Assert.Equal("RCV01", Sql("SELECT location FROM pallet WHERE pallet_no = 'P0000002'"))
  End Sub

  <Fact>
  Public Sub Receiving_SkuOfAnItemOffTheAsn_IsRefusedWhereOnlyExcessIsAllowed()
    Dim Receiving As Form = OpenReceiving("frmReceiving")
    ' Excess is allowed but unlisted items are not, so removing TN-100 from the ASN leaves it an
    ' open quantity of 0.
    Sql("UPDATE client SET default_trx_method = 'SKU', receipt_allow_excess_receipt_flag = 'Y', receipt_allow_unlisted_item_flag = 'N' WHERE client = 'TOSHI-NEU'")
    Sql("DELETE FROM receipt_asn WHERE receipt_no = 'R0000003' AND item_no = 'TN-100'")
    Assert.Equal("", Scan(Receiving, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Receiving, "txtH_ReceiptNo", "R0000003"))
    Assert.Equal("", ShowTab(Receiving, 2))
    Assert.Equal("", Tap(Ctl(Receiving, "btnTSK_NewPallet")))
    Assert.Equal("", Tap(Ctl(Receiving, "btnTSK_StartScan")))
    Assert.Equal("", Scan(Receiving, "txtTSK_SkuNo", "4900000001001"))
    ' The refusal happens at posting, after the SKU scan was accepted, and no stock is written.
    Assert.Contains("has an ASN open qty of 0", Tap(Ctl(Receiving, "btnTSK_PostTrx")))
    Assert.Equal(0L, CLng(Sql("SELECT count(*) FROM stock WHERE receipt_no = 'R0000003' AND item_no = 'TN-100'")))
  End Sub

  <Fact>
  Public Sub ReceivingCarton_ClosingAnEmptyPallet_LeavesItOpenOnTheScreen()
    Dim Receiving As Form = OpenCartonReceipt()
    Dim PalletNo As String = Ctl(Receiving, "cboT_PalletNo").Text
    ' A new pallet with nothing on it cannot be closed, and the pallet box keeps its number.
    Assert.Contains("Pallet " & PalletNo & " is not an open pallet", Press(Ctl(Receiving, "btnT_ClosePallet")))
    Assert.Equal(PalletNo, Ctl(Receiving, "cboT_PalletNo").Text)
  End Sub

  <Fact>
  Public Sub ReceivingReturns_UnknownReceiptAfterALoadedOne_IsRefused()
    Dim Returns As Form = OpenReceiving("frmReceivingReturnsRALVIMEX_WELTAVEX")
    Assert.Equal("", Scan(Returns, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Press(Ctl(Returns, "btnH_Get"), "txtH_ReceiptNo", "R0000005"))
    ' A failed Get after a loaded receipt still gives its own message.
    Assert.Contains("Invalid Receipt No.", Press(Ctl(Returns, "btnH_Get"), "txtH_ReceiptNo", "R9999999"))
  End Sub

  <Fact>
  Public Sub ReceivingReturns_ItemNotOnTheAsn_IsRefusedEachTimeItIsLeft()
    Dim Returns As Form = OpenCartonReceipt("frmReceivingReturnsRALVIMEX_WELTAVEX", "R0000005")
    Assert.Contains("Invalid Item No!", Scan(Returns, "txtT_ItemNo", "TN-100"))
    ' The same refusal comes on both the scan and the leave, so leaving cannot slip the item
    ' through.
    Assert.Contains("Invalid Item No!", LeaveBox(Returns, "txtT_ItemNo"))
  End Sub

  <Fact>
  Public Sub ReceivingRepack_FindPutawayLocation_ShowsTheItemsPickFace()
    Dim Repack As Form = OpenCartonReceipt("frmReceivingRALVIMEX_ELRONIX")
    Assert.Equal("", Scan(Repack, "txtT_ItemNo", "TN-100"))
    Assert.Equal("", LeaveBox(Repack, "txtT_ItemNo"))
    Assert.Equal("", Press(Ctl(Repack, "btnT_FindPutawayLocation")))
    ' The putaway location found for TN-100 is the pickface A-01-02-1.
    Assert.Equal("A-01-02-1", Ctl(Repack, "txtT_Location").Text)
  End Sub

End Class

''' <summary>The user's steps the receiving and query tests share.</summary>
Public MustInherit Class JobSteps

  ''' <summary>Opens a job's form as the menus do (OpenForm) and waits until it is on the screen.</summary>
  Protected Shared Function OpenJob(Name As String) As Form
    ' The form is opened through Begin, so the wait for it can run while OpenForm is still in
    ' progress; Finish is called only once the form is seen.
    Dim Opening As Pending = Begin(Sub() OpenForm(Name))
    Dim Job As Form = WaitForm(Function(f) f.Name = Name)
    Opening.Finish()
    Return Job
  End Function

  ''' <summary>Scans a value into a box (text, then Enter); returns the messages it gave.</summary>
  Protected Shared Function Scan(Owner As Form, Box As String, Value As String) As String
    Dim Target As Control = Ctl(Owner, Box)
    ' The text is set on the UI thread first, then the Enter key is raised inside Act so any
    ' message boxes are collected.
    OnUi(Sub() Target.Text = Value)
    ' OnKeyUp is protected, so it is called by reflection; this raises the box's KeyUp handlers as
    ' a scanner's Enter would.
    Return Act(Sub() GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {New KeyEventArgs(Keys.Enter)}))
  End Function

  ''' <summary>Leaves a box for the next one: it validates what was typed; returns the messages it gave.</summary>
  Protected Shared Function LeaveBox(Owner As Form, Box As String) As String
    Dim Target As Control = Ctl(Owner, Box)
    ' Calling OnValidating raises the box's Validating handlers; whether they set Cancel is not
    ' read.
    Return Act(Sub() GetType(Control).GetMethod("OnValidating", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {New System.ComponentModel.CancelEventArgs()}))
  End Function

  ''' <summary>
  ''' The user is back on a form after a window over it closed; the form becomes active again (without a window
  ''' manager under Xvfb nothing else tells it). Returns the messages it gave.
  ''' </summary>
  Protected Shared Function BackTo(Owner As Form) As String
    ' OnActivated is raised by reflection so the form's Activated handlers run as if it had
    ' regained focus.
    Return Act(Sub() GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Owner, New Object() {EventArgs.Empty}))
  End Function

  ''' <summary>Shows a page of the form's tab control (TabControl1) as the user taps its tab; returns the messages it gave.</summary>
  Protected Shared Function ShowTab(Owner As Form, Index As Integer) As String
    Dim Tabs As TabControl = CType(Ctl(Owner, "TabControl1"), TabControl)
    ' Setting SelectedIndex inside Act runs the tab-change handlers and collects their messages.
    Return Act(Sub() Tabs.SelectedIndex = Index)
  End Function

  ''' <summary>Types into the boxes named, then taps the control; returns the messages it gave.</summary>
  Protected Shared Function Press(Target As Control, ParamArray NameValues As String()) As String
    Dim Owner As Form = OnUi(Function() Target.FindForm())
    OnUi(Sub()
           ' Values come in name/value pairs; the loop stops at Length − 2, so a trailing name
           ' without a value is ignored.
           For i As Integer = 0 To NameValues.Length - 2 Step 2
             ' The first control of that name anywhere on the form is used; an unknown name
             ' throws.
             Owner.Controls.Find(NameValues(i), True)(0).Text = NameValues(i + 1)
           Next
         End Sub)
    ' OnClick is called by reflection, so the control's Click handlers run.
    Return Act(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {EventArgs.Empty}))
  End Function

  ''' <summary>
  ''' Runs a user action on the UI thread; every message box it shows is answered as the user goes
  ''' on (OK, or Yes where it asks). Returns the boxes' titles and texts, one a line.
  ''' </summary>
  Protected Shared Function Act(Work As Action) As String
    ' The work runs via Begin while this thread polls every 300 ms, answering message boxes until
    ' it is done or 60 seconds pass.
    Dim Running As Pending = Begin(Work)
    Dim Messages As String = ""
    Dim Until As Date = Now.AddSeconds(60)
    Do Until Running.Done.WaitOne(300)
      ' On timeout, the names and titles of the visible forms are listed to show what blocked the
      ' action.
      If Now > Until Then Throw New TimeoutException("the action did not end; open: " & OnUi(Function() String.Join(", ", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name & " """ & f.Text & """"))))
      ' Message boxes are found by their internal type name, as the library's box form is not
      ' public.
      Dim Box As Form = OnUi(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm"))
      If Box IsNot Nothing Then
        Messages &= OnUi(Function()
                           ' The box's private button array and text field are read by reflection;
                           ' OK is pressed if present, otherwise Yes.
                           Dim Buttons As Button() = CType(Box.GetType().GetField("buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box), Button())
                           Dim Pressed As Button = Buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = "OK")
                           If Pressed Is Nothing Then Pressed = Buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = "Yes")
                           Dim Said As String = Box.Text & ": " & CStr(Box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box))
                           Pressed.PerformClick()
                           ' Each answered box adds a "title: text" line, so an empty result means
                           ' no box was shown.
                           Return Said
                         End Function) & vbLf
      End If
    Loop
    Running.Finish()
    Return Messages
  End Function

  ''' <summary>The number of rows of a list.</summary>
  Protected Shared Function Rows(Owner As Form, List As String) As Integer
    Return OnUi(Function() CType(Owner.Controls.Find(List, True)(0), ListView).Items.Count)
  End Function

  ''' <summary>The text of one cell of a list (column 0 is the row's own text).</summary>
  Protected Shared Function Cell(Owner As Form, List As String, Row As Integer, Column As Integer) As String
    ' Column 0 is the item's own text and later columns are its subitems; row and column are
    ' zero-based.
    Return OnUi(Function() CType(Owner.Controls.Find(List, True)(0), ListView).Items(Row).SubItems(Column).Text)
  End Function

End Class
