Imports System.Linq
Imports System.Reflection

''' <summary>
''' Steps the relocation, stock count and utility tests share: the start behind the licence check
''' with a login, a form opened as the menus open it, a scan (text and Enter) and any call whose
''' message boxes are answered in turn.
''' </summary>
Public MustInherit Class MiscSteps

  ''' <summary>The start, the login and the main menu, as Main leads to it.</summary>
  Protected Shared Function StartAs(UserID As String, Password As String, Optional MenuType As String = "STANDARD") As Form
    ' This path goes through LogIn and OpenMainMenu, so menu keys can be pressed on the returned
    ' form. PickingSteps.OpenJob instead assigns the menus itself and opens the job form directly.
    ConnectAsMain(MenuType)
    Assert.Equal("", LogIn(UserID, Password))
    Return OpenMainMenu()
  End Function

  ''' <summary>A form opened by its menu name, as the menu keys open it.</summary>
  Protected Shared Function Open(FormName As String) As Form
    Dim Opened As Form = Nothing
    ' OpenForm runs inside Act, so message boxes raised while opening are answered. Opened is
    ' captured by the lambda, and WaitForm waits for that exact instance, which may be an error
    ' form rather than the one asked for.
    Act(Sub() Opened = OpenForm(FormName))
    Return WaitForm(Function(f) f Is Opened)
  End Function

  ''' <summary>Runs a call of the program's on its thread; each message box it shows gets the next button named, then OK. Returns their texts.</summary>
  Protected Shared Function Act(Work As Action, ParamArray Buttons As String()) As String
    ' Begin runs the work off the test thread, while this loop watches for dialogs.
    Dim Running As Pending = Begin(Work)
    Dim Messages As String = ""
    Dim Answered As Integer = 0
    ' The loop polls every 200 ms until the work signals Done. Each time a MessageBoxForm is open,
    ' it is answered with the next named button, and "OK" once the names run out. Example: Buttons
    ' {"OK", "Yes"} answers the first box OK, the second Yes, and any later ones OK.
    Do Until Running.Done.WaitOne(200)
      If OnUi(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm")) Then
        ' Each answered box adds its text and a line feed, so several messages come back in the
        ' order shown.
        Messages &= Answer(If(Answered < Buttons.Length, Buttons(Answered), "OK")) & vbLf
        Answered += 1
      End If
    Loop
    ' Finish is called only after Done is set, so the work has ended before the messages are
    ' returned.
    Running.Finish()
    Return Messages
  End Function

  ''' <summary>Types a value into a box and presses Enter, as a scan does; returns the messages (answered OK or as named).</summary>
  Protected Shared Function Scan(Owner As Form, Box As String, Value As String, ParamArray Buttons As String()) As String
    Dim Target As Control = Ctl(Owner, Box)
    ' The text is set on the UI thread before the key is raised, so the handler reads the scanned
    ' value.
    OnUi(Sub() Target.Text = Value)
    ' The protected OnKeyUp is invoked through reflection with Enter, which raises the form's
    ' KeyUp handlers as a scanner's Enter would. It runs inside Act, so any message boxes are
    ' answered as named.
    Return Act(Sub() GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {New KeyEventArgs(Keys.Enter)}), Buttons)
  End Function

  ''' <summary>Taps a button; each message box gets the next button named, then OK.</summary>
  Protected Shared Function Press(Owner As Form, Button As String, ParamArray Buttons As String()) As String
    Dim Target As Control = Ctl(Owner, Button)
    ' Invoking OnClick through reflection works on any Control, not only on a Button. This is how
    ' menu keys such as LabelA are pressed.
    Return Act(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {EventArgs.Empty}), Buttons)
  End Function

  ''' <summary>The calling form comes to the front again, as when a dialog it opened hides (its Activated event).</summary>
  Protected Shared Sub BackTo(Owner As Form)
    ' OnActivated is raised through reflection inside Act, so the form's Activated code runs and
    ' its message boxes are answered.
    Act(Sub() GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Owner, New Object() {EventArgs.Empty}))
  End Sub

  ''' <summary>Types a value into a box without pressing Enter.</summary>
  Protected Shared Sub Fill(Owner As Form, Box As String, Value As String)
    Dim Target As Control = Ctl(Owner, Box)
    ' Unlike Scan, no key is raised, so the form's Enter handling does not run; later steps see
    ' the value unvalidated.
    OnUi(Sub() Target.Text = Value)
  End Sub

  ''' <summary>The text of a control.</summary>
  Protected Shared Function Text(Owner As Form, Name As String) As String
    Dim Found As Control = Ctl(Owner, Name)
    Return OnUi(Function() Found.Text)
  End Function

  ''' <summary>A page of a form's tab control chosen as the user taps its tab.</summary>
  Protected Shared Sub ShowTab(Owner As Form, Page As String)
    Dim Tabs As TabControl = CType(Ctl(Owner, "TabControl1"), TabControl)
    ' The page is looked up by its key (the page Name) and set inside Act, so messages raised by
    ' the tab change are answered.
    Act(Sub() Tabs.SelectedTab = Tabs.TabPages(Page))
  End Sub

  ''' <summary>Selects a row of a list as the user taps it.</summary>
  Protected Shared Sub PickRow(Owner As Form, List As String, Row As Integer)
    Dim Found As ListView = CType(Ctl(Owner, List), ListView)
    OnUi(Sub()
           ' The selection is cleared first so that only the row asked for is selected, even where
           ' several rows could be. Row is zero-based.
           Found.SelectedIndices.Clear()
           Found.Items(Row).Selected = True
         End Sub)
  End Sub

End Class

''' <summary>Setup, user defaults, about, the error screen and the misc utilities.</summary>
Public Class MiscTests
  Inherits MiscSteps

  ''' <summary>A value of the device's settings (ce_system_config).</summary>
  Private Function Setting(Key As String) As String
    ' The value is the element at index 1 of what CE_SYSTEM_CONFIG_ReadOne returns for the key,
    ' read on the UI thread.
    Return OnUi(Function() CE_SYSTEM_CONFIG_ReadOne(Key)(1))
  End Function

  <Fact>
  Public Sub Setup_FromMainMenuKeyA_TestsTheConnectionAndKeepsGS1Settings()
    Dim MainMenu As Form = StartAs(RfUser, RfPassword)
    ' The GS1 prefix and FNC1 code are shared, so they are saved here and restored in Finally,
    ' keeping later tests on the previous values.
    Dim OldPrefix As String = clsGS1_128.GS1Prefix
    Dim OldFNC1 As String = clsGS1_128.FNC1Code
    Try
      Press(MainMenu, "LabelA")
      Dim F As Form = WaitForm(Function(w) w.GetType().Name = "frmSetup")
      ' The connection test's message must match "Connection to … passed", whatever the server
      ' name is.
      Assert.Matches("Connection to .+ passed", Press(F, "btnSQLTestConnection"))
      Fill(F, "txtGS1Prefix", "]C1")
      Fill(F, "txtGS1FNC1Char", "#")
      Press(F, "btnGS1Apply")
      Assert.Equal("]C1", Setting("GS1_128_PREFIX"))
      Assert.Equal("#", Setting("GS1_128_FNC1_CODE"))
      ' Apply writes both settings to the device's config, and it also updates the shared FNC1
      ' code the program reads.
      Assert.Equal("#", clsGS1_128.FNC1Code)
    Finally
      clsGS1_128.GS1Prefix = OldPrefix
      clsGS1_128.FNC1Code = OldFNC1
    End Try
  End Sub

  <Fact>
  Public Sub UserDefaults_ChooseAnotherReceiptStation_IsUsedAndKept()
    StartAs("SUPER1", "SUPER1")
    Dim F As Form = Open("frmUserDefaults")
    ' Activated is raised before the combo is read, as when the form comes to the front.
    BackTo(F)
    Dim Stations As ComboBox = CType(Ctl(F, "cboReceiptStation"), ComboBox)
    ' The asserted count of two receipt stations is what this user's data lists.
    Assert.Equal(2, OnUi(Function() Stations.Items.Count))
    Act(Sub() Stations.SelectedItem = "RCV2")
    Press(F, "btnSave")
    Assert.Equal("RCV2", g_UserProfile.ReceiptStation)
    ' Save updates both the in-memory profile and the user's stored last-accessed station.
    Assert.Equal("RCV2", OnUi(Function() CE_USER_CONFIG_ReadOne("SUPER1", "LAST_ACCESSED_RECEIPT_STATION")))
  End Sub

  <Fact>
  Public Sub About_FromMainMenuKeyB_ShowsVersionAndDatabase()
    Dim MainMenu As Form = StartAs(RfUser, RfPassword)
    Press(MainMenu, "LabelB")
    Dim F As Form = WaitForm(Function(w) w.GetType().Name = "frmAbout")
    Dim Info As String = Text(F, "lblAppInfo")
    Assert.StartsWith("Version ", Info)
    ' The about text must show the connected database and server as well as a version line.
    Assert.Contains(g_SQLDB.SQLDatabase, Info)
    Assert.Contains(g_SQLDB.SQLServer, Info)
  End Sub

  <Theory>
  <InlineData("frmStockAdjustment")>
  <InlineData("frmStockDelete")>
  <InlineData("frmStockAddDelete")>
  Public Sub ErrorScreen_MenuFormThatDoesNotExist_IsNamed(FormName As String)
    ' The three form names are asked for under the RALVIMEX_EU menu, and each opens the error form
    ' instead.
    StartAs("TESTUSER1", "TEST1", "RALVIMEX_EU")
    Dim F As Form = Open(FormName)
    ' Open waits for the form OpenForm returned, which here is the error form, named in its
    ' message.
    Assert.Equal("frmError", F.Name)
    Assert.Equal("Form " & FormName & " does not exist!", Text(F, "txtErrorMsg"))
  End Sub

  <Fact>
  Public Sub ReverseTrx_UndoPalletCheckIn_ReopensThePallet()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Dim F As Form = Open("frmReverseTrx")
    Scan(F, "txtClient", "TOSHI-NEU")
    Scan(F, "txtReceiptNo", "R0000001")
    ' The confirmation is answered Yes; the returned messages include its question.
    Assert.Contains("Reverse Pallet No P0000002?", Scan(F, "txtTrxNo", "P0000002", "Yes"))
    Assert.Equal("DATA ENTRY", Sql("select pl_status from pallet where pallet_no = 'P0000002'"))
    Assert.Contains("Check-in of pallet P0000002 undone.", Text(F, "txtStatusMessage"))
    ' P0000003 cannot be reversed the same way, and the reply carries "Error : -1".
    Assert.Contains("Error : -1", Scan(F, "txtTrxNo", "P0000003", "Yes"))
  End Sub

  <Fact>
  Public Sub Labels_LocationLabel_IsQueuedForPrinting()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmLabel")
    Fill(F, "txtCopies", "2")
    ' The messages of the label scan and the print are joined, so both must be empty.
    Assert.Equal("", Scan(F, "txtLabelNo", "A-01-01-1") & Press(F, "btnPrint"))
    ' Two copies give one print-queue row with qty 2, with the warehouse and the location as its
    ' parameters.
    Assert.Equal(2L, CLng(Sql("select qty from print_queue where report_name = 'SYSRPT - RF LOCATION LABEL' and param1 = 'WH1' and param2 = 'A-01-01-1'")))
  End Sub

  <Fact>
  Public Sub MapSKU_NewBarcodeForAnItem_IsStored()
    StartAs(RfUser, RfPassword)
    Dim F As Form = Open("frmMapProductBarcode")
    Scan(F, "txtG_Client", "TOSHI-NEU")
    Scan(F, "txtG_ItemNo", "TN-200")
    ' Mapping a new barcode stores it for the item shown, with its unit and LUOM quantity of 4.
    Assert.Equal("", Map(F, "CTN", "4", "4900000002999"))
    Assert.Equal("TN-200", Sql("select item_no from product_barcode where client = 'TOSHI-NEU' and barcode_no = '4900000002999'"))
    Assert.Equal(4.0, CDbl(Sql("select luom_qty from product_barcode where barcode_no = '4900000002999'")))
    Press(F, "btnB_Refresh")
    ' Refresh lists the item's existing barcode and the new one, in that order.
    Assert.Equal({"4900000002001", "4900000002999"}, Barcodes(F))
    Press(F, "btnG_Clear")
    Scan(F, "txtG_ItemNo", "TN-200")
    ' Clear followed by a new item scan lists the same barcodes, so the list is reloaded from the
    ' database and not kept from before.
    Assert.Equal({"4900000002001", "4900000002999"}, Barcodes(F))
    ' Mapping the existing barcode 4900000002001 again, with CTN, changes its unit.
    Assert.Equal("", Map(F, "CTN", "4", "4900000002001"))
    Assert.Equal("CTN", Sql("select uom from product_barcode where barcode_no = '4900000002001'"))
  End Sub

  ''' <summary>Maps a SKU/Barcode to the item shown; returns the messages it gave.</summary>
  Private Function Map(F As Form, Uom As String, LuomQty As String, SkuNo As String) As String
    ' The three boxes are filled without Enter, so only the Map button acts on them.
    Fill(F, "txtG_SKUUom", Uom)
    Fill(F, "txtG_LuomQty", LuomQty)
    Fill(F, "txtG_SKUNo", SkuNo)
    Return Press(F, "btnG_Map")
  End Function

  ''' <summary>The SKU/Barcodes Map SKU lists for the item.</summary>
  Private Function Barcodes(F As Form) As String()
    Dim List As ListView = CType(Ctl(F, "ListView_B"), ListView)
    ' Only each row's first cell is returned, which is the barcode.
    Return OnUi(Function() List.Items.Cast(Of ListViewItem).Select(Function(r) r.Text).ToArray())
  End Function

  <Fact>
  Public Sub SwapRecordedSerial_SwapSoftKey_ReplacesTheSerial()
    StartAs(RfUser, RfPassword)
    Sql("UPDATE serial SET so_no = 'SO0001' WHERE serial_no = 'SN001'")
    Dim F As Form = Open("frmSwapRecordingSerial")
    Fill(F, "txt_Client", "TOSHI-NEU")
    Fill(F, "txt_SONo", "SO0001")
    Fill(F, "txt_ItemNo", "TN-200")
    Fill(F, "txt_OldSerialNo", "SN001")
    Fill(F, "txt_NewSerialNo", "SN009")
    ' The soft key MenuItem2 performs the same swap as btn_Swap, with every box typed rather than
    ' scanned.
    Act(Sub() CType(F, frmSwapRecordingSerial).MenuItem2.PerformClick())
    Assert.Equal("Serial SN001 replaced by SN009.", Text(F, "txt_Status"))
    Assert.Equal("SO0001", Sql("select so_no from serial where serial_no = 'SN009'"))
  End Sub

  <Fact>
  Public Sub Checkdigit_GoodAndBadNumber_AreToldApart()
    StartAs("SUPER1", "SUPER1", "RALVIMEX_EU")
    Dim F As Form = Open("frmCheckdigit")
    Scan(F, "txtClient", "ACME")
    Scan(F, "txtNumber", "4006381333931")
    ' Only the first line of the result label is compared; CR and LF both split it.
    Assert.Equal("Checkdigit OK.", Text(F, "lblResult").Split(CChar(vbCr), CChar(vbLf))(0))
    ' The two numbers differ only in their last digit. The good one comes back with its last digit
    ' dropped, and the bad one clears the result box.
    Assert.Equal("400638133393", Text(F, "txtResultNo"))
    Scan(F, "txtNumber", "4006381333932")
    Assert.Contains("4006381333932 Checkdigit Error!", Text(F, "lblResult"))
    Assert.Equal("", Text(F, "txtResultNo"))
  End Sub

  <Fact>
  Public Sub GS1Scanner_ReadsTheFieldsOfAGS1Barcode()
    StartAs(RfUser, RfPassword)
    Dim OldPrefix As String = clsGS1_128.GS1Prefix
    Dim OldFNC1 As String = clsGS1_128.FNC1Code
    Try
      clsGS1_128.GS1Prefix = "]C1"
      ' The prefix and FNC1 are set for this test and restored in Finally. With FNC1 "=", the scan
      ' reads the prefix ]C1, then AI 01 with the 14 digits 04900000001001, then the separator
      ' "=", then AI 21 with the serial SN123.
      clsGS1_128.FNC1Code = "="
      Dim F As Form = Open("frmGS1Scanner")
      Scan(F, "txtScan", "]C10104900000001001=21SN123")
      Assert.Equal("GS1-128 barcode", Text(F, "lblIsGS1"))
      Assert.Equal("04900000001001", Text(F, "txtGTIN01"))
      Assert.Equal("SN123", Text(F, "txtSerialNo"))
      ' A plain pallet number is not GS1, and the fields of the last scan are cleared.
      Scan(F, "txtScan", "P0000001")
      Assert.Equal("Not a GS1-128 barcode", Text(F, "lblIsGS1"))
      Assert.Equal("", Text(F, "txtGTIN01"))
    Finally
      clsGS1_128.GS1Prefix = OldPrefix
      clsGS1_128.FNC1Code = OldFNC1
    End Try
  End Sub

  <Fact>
  Public Sub TestScreen_QtyScan_IsCheckedForANumber()
    StartAs("TESTUSER1", "TEST1")
    Dim F As Form = Open("frmTest")
    Scan(F, "txt_Client", "ACME")
    Assert.Equal("", Scan(F, "txt_Qty", "12"))
    Assert.Equal("12", Text(F, "txt_Qty"))
    ' A non-numeric quantity is refused with its value quoted, and the box is emptied.
    Assert.Contains("""1X2"" does not contain a valid numeric value!", Scan(F, "txt_Qty", "1X2"))
    Assert.Equal("", Text(F, "txt_Qty"))
  End Sub

  <Fact>
  Public Sub TestScreen_DateAndSelectByLocationButtons_Answer()
    StartAs("TESTUSER1", "TEST1")
    Dim F As Form = Open("frmTest")
    Dim Day As New Date(2024, 3, 1)
    ' The date is written and compared in the current culture's format on both sides, so the test
    ' holds in any culture.
    Fill(F, "txt_DateTextBox", Day.ToString("d"))
    Assert.Equal("", Press(F, "Button1"))
    Assert.Equal(Day.ToString, Text(F, "TextBox1"))
    Press(F, "Button2")
    Dim Picker As Form = WaitForm(Function(w) w.GetType().Name = "frmSelectByLocation")
    ' Button2 opens the location picker with this caption, and the picker is cancelled so that no
    ' choice is made.
    Assert.Equal("Pallets by Location", OnUi(Function() Picker.Text))
    Press(Picker, "btnCancel")
  End Sub

  <Fact>
  Public Sub Signature_BeginAndEnd_TogglesCapture()
    StartAs("TESTUSER1", "TEST1", "RALVIMEX_EU")
    Dim F As Form = Open("frmSignature")
    ' Pressing btnSign starts capture, and the caption changes to End.
    Press(F, "btnSign")
    Assert.Equal("End", Text(F, "btnSign"))
    Dim Pad As Control = Ctl(F, "picSignature")
    Act(Sub()
          ' The protected mouse handlers are invoked through reflection on the picture box,
          ' drawing one stroke from (10, 10) to (60, 40) with the left button held.
          Dim Raise As Action(Of String, MouseEventArgs) = Sub(Name, Args) GetType(Control).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Pad, New Object() {Args})
          Raise("OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
          Raise("OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 60, 40, 0))
          Raise("OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 60, 40, 0))
        End Sub)
    ' A second press ends capture, and the caption returns to Begin.
    Press(F, "btnSign")
    Assert.Equal("Begin", Text(F, "btnSign"))
    Assert.Equal("", Press(F, "btnLoad"))
    ' After Load, the pad holds an image of the asserted size.
    Assert.Equal(New Drawing.Size(212, 221), OnUi(Function() CType(Pad, PictureBox).Image.Size))
  End Sub

End Class
