Imports System.Drawing
Imports System.Linq

''' <summary>
''' The parts many screens share: button captions, the location and parameter pick lists, the carton
''' modes of the queries and stock count, and the menu type chosen in Setup.
''' </summary>
Public Class SharedTests
  Inherits PickingSteps

  <Fact>
  Public Sub Setup_ButtonsOfTwentyPixels_ShowTheirCaption()
    Dim F As Form = OpenJob("frmSetup")
    Dim Apply As Control = Ctl(F, "btnSQLApply")
    ' The pixel window checked below is sized for this 20-pixel height, so the height is asserted
    ' first and a taller button fails here rather than in the pixel count.
    Assert.Equal(20, OnUi(Function() Apply.Height))
    Dim Inked As Integer = OnUi(Function()
                                  Using Face As New Bitmap(Apply.Width, Apply.Height)
                                    Apply.DrawToBitmap(Face, New Rectangle(Point.Empty, Face.Size))
                                    ' The caption is found by counting dark pixels (brightness
                                    ' under 0.4) in the middle of the bitmap. The ranges skip 8
                                    ' columns at each side and 7 rows at top and bottom, which
                                    ' keeps the border out. At a height of 20, Range(7, 6) covers
                                    ' rows 7 to 12 only.
                                    Return (From x In Enumerable.Range(8, Face.Width - 16) From y In Enumerable.Range(7, Face.Height - 14)
                                            Where Face.GetPixel(x, y).GetBrightness() < 0.4).Count()
                                  End Using
                                End Function)
    ' More than ten dark pixels in that band count as a drawn caption.
    Assert.True(Inked > 10, "the caption of btnSQLApply is not drawn")
  End Sub

  <Fact>
  Public Sub Setup_MenuTypeRalvimexEU_IsStoredAsTheMenusReadIt()
    Dim F As Form = OpenJob("frmSetup")
    Dim MenuType As ComboBox = CType(Ctl(F, "cboMenuType"), ComboBox)
    ' Choosing entry 2 has to do two things: store the menu type in the settings database and
    ' rebuild g_Menus. The test reads back both, taking element 1 of CE_SYSTEM_CONFIG_ReadOne as
    ' ConnectAsMain does.
    Act(Sub() MenuType.SelectedIndex = 2)
    Assert.Equal("RALVIMEX_EU", OnUi(Function() CE_SYSTEM_CONFIG_ReadOne("MENU_TYPE")(1)))
    Assert.Equal("frmRelocatePalletRALVIMEX_WELTAVEX", OnUi(Function() g_Menus(6, 7, 2)))
  End Sub

  <Fact>
  Public Sub QueryLocation_LocationPickList_ListsEveryLocationOfTheWarehouse()
    Dim F As Form = OpenJob("frmQueryLocation")
    Fill(F, "txtWarehouse", "WH1")
    Press(F, "btnLocation")
    ' The pick list's length must equal the row count of the location table for WH1, so no
    ' location may be missing and none may be added. Choosing B-01-02-1 must then fill both the
    ' location and its zone.
    Assert.Equal(CLng(Sql("select count(*) from location where warehouse = 'WH1'")), Choose(F, "B-01-02-1").Length)
    Assert.Equal("B-01-02-1", Text(F, "txtLocation"))
    Assert.Equal("B", Text(F, "txtZone"))
  End Sub

  <Fact>
  Public Sub MapSKU_CountryPickList_ListsTheCountriesAndFillsTheOneChosen()
    Dim F As Form = OpenJob("frmMapProductBarcode")
    Scan(F, "txtG_Client", "ACME")
    Scan(F, "txtG_ItemNo", "AC-200")
    Press(F, "btnG_CountryOrigin")
    ' The country list for this item must hold exactly two entries, and the chosen code lands in
    ' the country box.
    Assert.Equal(2, Choose(F, "CN").Length)
    Assert.Equal("CN", Text(F, "txtG_CountryOrigin"))
  End Sub

  <Fact>
  Public Sub QueryPallet_CartonDetailsOfAClientWithoutCustomisation_ShowItsItemAndQty()
    Dim F As Form = OpenJob("frmQueryPallet")
    Scan(F, "txtClient", "TOSHI-NEU")
    Scan(F, "txtPalletNo", "P0000001")
    ShowTab(F, "tpgPalletCartons")
    PickRow(F, "ListView_PC", 0)
    Press(F, "btnSelect_PC")
    ' Each expected detail row pairs a caption with its value, separated by '|'.
    Dim Details As String() = Rows(F, "Listview_CD")
    Assert.Contains("Item No|TN-100", Details)
    Assert.Contains("Qty|12", Details)
  End Sub

  ''' <summary>Stock take ST0003 of TOSHI-NEU opened, and its recording started in B-01-02-1 (pallet P0000012, carton C0000020).</summary>
  Private Function StartStockTake() As Form
    ConnectAsMain("RALVIMEX_EU")
    Assert.Equal("", LogIn("SUPER1", "SUPER1"))
    ' No main menu is opened on this path, so the warehouse is copied from the profile by hand,
    ' the same step OpenMainMenu takes.
    OnUi(Sub() g_WarehouseInfo.Warehouse = g_UserProfile.Warehouse)
    ' The stock take row is inserted straight into the database as OPEN with blind count off,
    ' before the recording form is opened.
    Sql("insert into stockcount (client, stockcount_no, warehouse, count_type, status, blind_count_flag, count_no) values ('TOSHI-NEU', 'ST0003', 'WH1', 'STOCKTAKE', 'OPEN', 'N', 1)")
    Dim F As Form = Open("frmStockCountQtyRecording")
    Scan(F, "txtN_Client", "TOSHI-NEU")
    Press(F, "btnN_Go")
    Scan(F, "txtH_Location", "B-01-02-1")
    Assert.Equal("", Press(F, "btnH_StartRecording"))
    Return F
  End Function

  <Fact>
  Public Sub StockTakeRecording_GradePickList_ListsTheGradesOfTheClient()
    Dim F As Form = StartStockTake()
    Press(F, "btnTQ_Grade")
    ' Every grade row of the client must appear in the pick list, and choosing B fills the grade
    ' box.
    Assert.Equal(CLng(Sql("select count(*) from client_grade where client = 'TOSHI-NEU'")), Choose(F, "B").Length)
    Assert.Equal("B", Text(F, "txtTQ_Grade"))
  End Sub

  <Fact>
  Public Sub StockTakeRecording_CartonWhoseSerialsAreNotInStock_TakesTheSerialsCountedInIt()
    Dim F As Form = StartStockTake()
    ' Setting amh_status to 'D' on every serial of the carton builds the case under test. The
    ' expected carton quantity of 2 must then come from the serials counted in it.
    Sql("update serial set amh_status = 'D' where carton_no = 'C0000020'")
    Assert.Equal("", Scan(F, "cboT_CartonNo", "C0000020"))
    Dim Cartons As ComboBox = CType(Ctl(F, "cboT_CartonNo"), ComboBox)
    Act(Sub() Cartons.SelectedIndex = 0)
    Assert.Equal("2", Text(F, "txtT_CartonQty"))
  End Sub

  <Fact>
  Public Sub Setup_DebugApplyWithTheBoxLeftEmpty_KeepsTheSavedPassword()
    Dim F As Form = OpenJob("frmSetup")
    Fill(F, "txtDebugUserPassword", "PWD1")
    Press(F, "btnDebugApply")
    Fill(F, "txtDebugForm", "frmPicking")
    ' The second apply has only the form name filled. The password saved by the first apply must
    ' survive and is read back from the settings database.
    Press(F, "btnDebugApply")
    Assert.Equal("PWD1", OnUi(Function() CE_SYSTEM_CONFIG_ReadOne("DEBUG_USER_PWD")(1)))
  End Sub

  <Fact>
  Public Sub QueryLocation_FindOfATextWithABracket_SaysItIsNoPattern()
    Dim F As Form = OpenJob("frmQueryLocation")
    Fill(F, "txtWarehouse", "WH1")
    Press(F, "btnLocation")
    Dim Popup As frmPopup = WaitForm(Of frmPopup)()
    Fill(Popup, "txtToFind", "B-01[")
    ' The find text ends in an unclosed bracket, and pressing Find must report that as a message.
    Assert.Contains("not a valid search pattern", Press(Popup, "btnFind"))
  End Sub

End Class
