''' <summary>
''' The query jobs (Query menu 1-7): pallet, carton, serial, location, product, SKU and the
''' whole/loose calculator, each opened as the menu opens it and fed from the seeded stock.
''' </summary>
Public Class QueryTests
  Inherits JobSteps

  Private Function OpenQuery(Name As String, Optional Client As String = "TOSHI-NEU") As Form
    ConnectAsMain()
    Assert.Equal("", LogIn(RfUser, RfPassword))
    Dim Query As Form = OpenJob(Name)
    If Client <> "" Then Assert.Equal("", Scan(Query, "txtClient", Client))
    Return Query
  End Function

  ''' <summary>
  ''' The pallet's header boxes are filled from the scan alone; the row count of ListView_PI and its
  ''' first row's cells 1 and 3 come from the seeded stock of P0000001.
  ''' </summary>
  <Fact>
  Public Sub QueryPallet_ShowsWhereItIsAndWhatItHolds()
    Dim Query As Form = OpenQuery("frmQueryPallet")
    Assert.Equal("", Scan(Query, "txtPalletNo", "P0000001"))
    Assert.Equal("WH1", Ctl(Query, "txtWarehouse").Text)
    Assert.Equal("A-01-01-1", Ctl(Query, "txtLocation").Text)
    Assert.Equal(2, Rows(Query, "ListView_PI"))
    Assert.Equal("TN-100", Cell(Query, "ListView_PI", 0, 1))
    Assert.Equal("12", Cell(Query, "ListView_PI", 0, 3))
  End Sub

  <Fact>
  Public Sub QueryPallet_CartonDetails_ShowTheCartonEachTimeItIsChosen()
    Dim Query As Form = OpenQuery("frmQueryPallet")
    ' The batch is written before the pallet is scanned, so the carton details must read it from
    ' the stock table and not from a copy held earlier.
    Sql("UPDATE stock SET batch_no = 'B0701' WHERE carton_no = 'C0000002'")
    ' The same pallet is scanned and the same carton chosen twice, so a second selection must
    ' still fill the details list rather than show it empty or stale.
    For Each Round As Integer In {1, 2}
      Assert.Equal("", Scan(Query, "txtPalletNo", "P0000001"))
      ShowTab(Query, 2)
      OnUi(Sub()
             ' Each row is set, not only the match: rows other than C0000002 are deselected, so
             ' exactly that carton is chosen whatever the previous round left selected.
             For Each Row As ListViewItem In CType(Query.Controls.Find("ListView_PC", True)(0), ListView).Items
               Row.Selected = Row.SubItems(1).Text = "C0000002"
             Next
           End Sub)
      Assert.Equal("", Press(Ctl(Query, "btnSelect_PC")))
      Assert.Equal("TN-100", Detail(Query, "Item No", "Listview_CD"))
      Assert.Equal("B0701", Detail(Query, "Batch No", "Listview_CD"))
    Next
  End Sub

  <Fact>
  Public Sub QueryPallet_UnknownOrBlankPallet_SaysSoAndShowsNothing()
    Dim Query As Form = OpenQuery("frmQueryPallet")
    ' An unknown pallet must come back with a message and also clear the location and item list,
    ' which the next two asserts check.
    Assert.Contains("Pallet P9999999 does not exist!", Scan(Query, "txtPalletNo", "P9999999"))
    Assert.Equal("", Ctl(Query, "txtLocation").Text)
    Assert.Equal(0, Rows(Query, "ListView_PI"))
    ' The blank case goes through the Query button instead of a scan, with the pallet box emptied
    ' first.
    Assert.Contains("Pallet No must be specified!", Enter(Query, "btnQuery", "txtPalletNo", ""))
  End Sub

  <Fact>
  Public Sub QueryCarton_OfACartonSerialClient_ShowsItsPalletAndSerials()
    ConnectAsMain()
    ' The carton method is changed after connecting but before logging in, which OpenQuery would
    ' do in one step, so the job is opened by hand here.
    Sql("UPDATE client SET carton_method = 'CS' WHERE client = @p0", "TOSHI-NEU")
    Assert.Equal("", LogIn(RfUser, RfPassword))
    Dim Query As Form = OpenJob("frmQueryCarton")
    Assert.Equal("", Scan(Query, "txtClient", "TOSHI-NEU"))
    Assert.Equal("", Enter(Query, "btnQuery", "txtCartonNo", "C0000003"))
    Assert.Equal("P0000002", Ctl(Query, "txtPalletNo").Text)
    Assert.Equal("RCV01", Ctl(Query, "txtLocation").Text)
    Assert.Equal("TN-200", Cell(Query, "ListView_CI", 0, 1))
    Assert.Equal(2, Rows(Query, "ListView_CS"))
    ' Row 1 is the second serial of carton C0000003, so the carton holds at least SN001 and SN002.
    Assert.Equal("SN002", Cell(Query, "ListView_CS", 1, 1))
  End Sub

  <Fact>
  Public Sub QueryCarton_PickListOfACartonSerialClient_ListsItsSerialCartons()
    Dim Query As Form = OpenQuery("frmQueryCarton")
    ' The pick list button's messages are not checked; the test only needs the popup it leaves
    ' open.
    Press(Ctl(Query, "btnCartonNo"))
    Dim Popup As frmPopup = WaitForm(Of frmPopup)()
    ' C0000001 and C0000002 hold stock lines but no serials.
    Assert.Equal("C0000003", Cell(Popup, "ListView1", 0, 1))
    ' Cancelling closes the popup so no window stays open over the query.
    Act(Sub() Popup.btnCancel.PerformClick())
  End Sub

  <Fact>
  Public Sub QuerySerial_ShowsTheItemAndWhereTheSerialIs()
    Dim Query As Form = OpenQuery("frmQuerySerial")
    Assert.Equal("", Enter(Query, "btnQuery", "txtSerialNo", "SN001"))
    Assert.Equal("TN-200", Ctl(Query, "txtItemNo").Text)
    Assert.Equal("Scanner 200", Ctl(Query, "txtItemDescription").Text)
    Assert.Equal("RCV01", Ctl(Query, "txtLocation").Text)
    Assert.Equal("P0000002", Ctl(Query, "txtPalletNo").Text)
    Assert.Equal("C0000003", Ctl(Query, "txtCartonNo").Text)
    ' After a successful query the blank serial is still refused, so the check does not depend on
    ' the form being empty.
    Assert.Contains("Serial No must be specified!", Enter(Query, "btnQuery", "txtSerialNo", ""))
  End Sub

  <Fact>
  Public Sub QuerySerial_ScannedAsAGS1BarcodeWithItsCheckDigit_ShowsTheSerial()
    WithGS1(Sub()
              ConnectAsMain()
              ' The check digit flag and type are set on the client before the job opens, and the
              ' serial is renamed to digits so a MOD10 digit can be computed for it.
              Sql("UPDATE client SET serial_checkdigit_flag = 'Y', serial_checkdigit_type = 'MOD10' WHERE client = @p0", "TOSHI-NEU")
              Sql("UPDATE serial SET serial_no = '1234' WHERE serial_no = 'SN001'")
              Assert.Equal("", LogIn(RfUser, RfPassword))
              Dim Query As Form = OpenJob("frmQuerySerial")
              Assert.Equal("", Scan(Query, "txtClient", "TOSHI-NEU"))
              ' AI 21 holds serial 1234 and its check digit 8.
              Assert.Equal("", Scan(Query, "txtSerialNo", "]C12112348"))
              Assert.Equal("1234", Ctl(Query, "txtSerialNo").Text)
              Assert.Equal("P0000002", Ctl(Query, "txtPalletNo").Text)
            End Sub)
  End Sub

  <Fact>
  Public Sub QueryLocation_ListsItsPalletsAndItemQuantities()
    ' The location query takes no client, so the client scan is skipped by passing "".
    Dim Query As Form = OpenQuery("frmQueryLocation", "")
    ' Marking the location multi-SKU is what makes the mixed-items attribute read "2 SKUs".
    Sql("UPDATE location SET multi_sku = 'Y' WHERE location = 'A-01-01-1'")
    Assert.Equal("", Enter(Query, "btnQuery", "txtWarehouse", "WH1", "txtLocation", "A-01-01-1"))
    Assert.Equal("A", Ctl(Query, "txtZone").Text)
    Assert.Equal("2 SKUs", Detail(Query, "Allow Mixed Items?", "ListView_LD"))
    Assert.Equal(1, Rows(Query, "ListView_PL"))
    Assert.Equal("P0000001", Cell(Query, "ListView_PL", 0, 1))
    Assert.Equal("TN-100", Cell(Query, "ListView_PI", 0, 2))
    Assert.Equal("24", Cell(Query, "ListView_PI", 0, 4))
    ' Selecting the only pallet row on the UI thread is what the details button acts on.
    OnUi(Sub() CType(Query.Controls.Find("ListView_PL", True)(0), ListView).Items(0).Selected = True)
    Assert.Equal("", Press(Ctl(Query, "btnPalletDetails")))
    ' The details button opens the pallet query as its own form, already filled for P0000001.
    Dim Pallet As Form = WaitForm(Of frmQueryPallet)()
    Assert.Equal("P0000001", Ctl(Pallet, "txtPalletNo").Text)
    Assert.Equal(2, Rows(Pallet, "ListView_PI"))
    Assert.Equal(2, Rows(Pallet, "ListView_PC"))
    ' The blank-location check runs on the location query after the pallet form was opened over
    ' it.
    Assert.Contains("Location must be specified!", Enter(Query, "btnQuery", "txtLocation", ""))
  End Sub

  <Fact>
  Public Sub QueryProduct_ListsItsAttributesUnitsAndBarcodes()
    Dim Query As Form = OpenQuery("frmQueryProduct")
    Assert.Equal("", Scan(Query, "txtItemNo", "TN-100"))
    Assert.Equal("Widget 100", Detail(Query, "Description"))
    Assert.Equal("EA", Detail(Query, "Lowest UOM"))
    ' The carton unit is 12 of the lowest unit EA, so both sides read 12 EA.
    Assert.Equal("12 EA = 12 EA", Detail(Query, "UOM CTN"))
    Assert.Equal("12 CTN", Detail(Query, "Barcode 4900000001002"))
    Assert.Contains("Item TN-999 does not exist!", Scan(Query, "txtItemNo", "TN-999"))
  End Sub

  <Fact>
  Public Sub QuerySku_ShowsTheItemAndQuantityBehindABarcode()
    Dim Query As Form = OpenQuery("frmQuerySKU")
    Assert.Equal("", Scan(Query, "txtSkuNo", "4900000001002"))
    Assert.Equal("TN-100", Detail(Query, "Item No"))
    ' Barcode 4900000001002 stands for one carton of TN-100, shown as 12 in the lowest unit.
    Assert.Equal("12", Detail(Query, "LUOM Qty"))
    Assert.Contains("SKU 4900000009999 does not exist!", Scan(Query, "txtSkuNo", "4900000009999"))
  End Sub

  <Fact>
  Public Sub QueryWholeLoose_SplitsAQuantityIntoCartonsAndEaches()
    Dim Query As Form = OpenQuery("frmQueryWholeLoose")
    ' With 12 EA to a CTN, 30 EA splits into 30 \ 12 = 2 whole cartons and 30 − 24 = 6 loose
    ' eaches, and the lowest-unit total stays 30.
    Assert.Equal("", Enter(Query, "btnCalculate", "txtItemNo", "TN-100", "txtInQty", "30", "txtInUOM", "EA"))
    Assert.Equal("CTN", Ctl(Query, "txtWholeUOM").Text)
    Assert.Equal("2", Ctl(Query, "txtWholeQty").Text)
    Assert.Equal("EA", Ctl(Query, "txtLooseUOM").Text)
    Assert.Equal("6", Ctl(Query, "txtLooseQty").Text)
    Assert.Equal("30", Ctl(Query, "txtLuomQty").Text)
  End Sub

  ''' <summary>The value of the attribute row named in a query's details list.</summary>
  Private Function Detail(Query As Form, Attr As String, Optional List As String = "lvwDetails") As String
    ' The attribute is matched against the row's own text (column 0) and the value comes from
    ' column 1; the list is read on the UI thread.
    Return OnUi(Function()
                  For Each Row As ListViewItem In CType(Query.Controls.Find(List, True)(0), ListView).Items
                    If Row.Text = Attr Then Return Row.SubItems(1).Text
                  Next
                  ' A missing attribute returns a readable marker instead of throwing, so a failed
                  ' assert shows which row was absent.
                  Return "(no row " & Attr & ")"
                End Function)
  End Function

End Class
