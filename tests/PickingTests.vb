Imports System.Linq
Imports System.Reflection

''' <summary>
''' The steps the picking and despatch tests share: open a job's form as the menus do, scan into a
''' box (Enter), and choose a row of the pick-list popup as the user does.
''' </summary>
Friend Module PickingSteps

  ''' <summary>Fresh data, the user logged in, and the job's form opened as its menu key does.</summary>
  Public Function OpenJob(FormName As String, Optional UserID As String = RfUser, Optional Password As String = RfPassword) As Form
    ConnectAsMain()
    Assert.Equal("", LogIn(UserID, Password))
    OnUi(Sub()
           g_WarehouseInfo.Warehouse = g_UserProfile.Warehouse
           AssignMenus(g_DeviceInfo.MenuType)
         End Sub)
    Dim Job As Form = OnUi(Function() OpenForm(FormName))
    Return WaitForm(Function(f) f Is Job)
  End Function

  ''' <summary>Runs a call of the form as the user's action; returns the messages it gave, each answered with OK.</summary>
  Public Function Act(Work As Action) As String
    Dim Call1 As Pending = Begin(Work)
    Dim Messages As String = ""
    Do Until Call1.Done.WaitOne(300)
      If OnUi(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm")) Then Messages &= Answer() & vbLf
    Loop
    Call1.Finish()
    Return Messages
  End Function

  ''' <summary>Scans a value into a box: the text, then the Enter key; returns the messages it gave.</summary>
  Public Function Scan(Owner As Form, Box As String, Value As String) As String
    Dim Target As Control = Ctl(Owner, Box)
    OnUi(Sub() Target.Text = Value)
    Return Act(Sub() GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {New KeyEventArgs(Keys.Enter)}))
  End Function

  ''' <summary>Lines of a list view: the texts of each row's cells, joined by "|".</summary>
  Public Function Rows(Owner As Form, ListName As String) As String()
    Dim List As ListView = CType(Ctl(Owner, ListName), ListView)
    Return OnUi(Function() List.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray())
  End Function

  ''' <summary>
  ''' In the open pick-list popup, taps the first row with a cell equal to Cell and Select; the
  ''' calling form comes back to the front. Returns the rows the popup listed.
  ''' </summary>
  Public Function Choose(Caller As Form, Cell As String) As String()
    Dim Popup As frmPopup = WaitForm(Of frmPopup)()
    Dim Listed As String() = Rows(Popup, "ListView1")
    OnUi(Sub()
           For Each r As ListViewItem In Popup.ListView1.Items
             If r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text = Cell) Then
               r.Selected = True
               Exit For
             End If
           Next
         End Sub)
    Act(Sub() Popup.btnSelect.PerformClick())
    Act(Sub() Caller.Activate())
    Return Listed
  End Function

End Module

''' <summary>Picking: by sales order (J17), pick orders (J18), ad hoc (J19), Solvimex (J20), the pick-list popup (J59) and the option dialog (J60).</summary>
Public Class PickingTests

  <Fact>
  Public Sub PickBySO_ItemQtyFromMatchingPallet_BooksItOnThePackPallet()
    Dim Picking As Form = OpenJob("frmPicking")
    OnUi(Sub() CType(Ctl(Picking, "rbH_PickBySO"), RadioButton).Checked = True)
    Assert.Equal("", Scan(Picking, "txtH_Client", "TOSHI-NEU"))
    Assert.Equal("", Scan(Picking, "txtH_SONo", "SO0001"))
    Assert.Contains(Rows(Picking, "lvwD_Listview"), Function(r) r.Contains("|TN-100|20|0|20|"))

    Tap(Ctl(Picking, "btnTQ_NewPallet"))
    Dim PackPallet As String = Ctl(Picking, "cboTQ_PackPalletNo").Text
    Assert.NotEqual("", PackPallet)
    Scan(Picking, "txtTQ_ItemNo", "TN-100")
    Assert.Contains(Choose(Picking, "P0000001"), Function(r) r.Contains("|A-01-01-1|P0000001|"))
    Assert.Equal("", Scan(Picking, "txtTQ_Location", "A-01-01-1"))
    Assert.Equal("", Scan(Picking, "txtTQ_PalletNo", "P0000001"))
    Scan(Picking, "txtTQ_Qty", "4")

    Assert.Equal(4.0, CDbl(Sql("select sum(qty) from despatch_detail where so_no = @p0 and pallet_no = @p1 and item_no = 'TN-100'", "SO0001", PackPallet)))
    Assert.Equal(4.0, CDbl(Sql("select qty_picked from so_detail where so_no = @p0 and line_no = 1", "SO0001")))
    Assert.Equal(20.0, CDbl(Sql("select sum(qty) from stock where pallet_no = 'P0000001'")))
  End Sub

End Class
