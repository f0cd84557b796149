Imports System.Linq

''' <summary>The start: Main up to the licence check, the login, the user defaults and the menus.</summary>
Public Class StartTests

  <Fact>
  Public Sub Start_EndsAtTheLicenceRefusal()
    StartServer()
    ' Main runs on the UI thread through Begin and stops at each modal message. Each Answer
    ' therefore presses OK on the next box in turn: the not-activated notice, then the refusal,
    ' then the closing notice. Main.Finish comes last, so any exception from Main surfaces there.
    Dim Main As Pending = Begin(AddressOf modInit.Main)
    Assert.Contains("has not been activated for the WMS database", Answer())
    Dim Setup As frmSetup = WaitForm(Of frmSetup)()
    Assert.Equal("tabActivation", OnUi(Function() Setup.TabControl1.SelectedTab.Name))
    Dim Click As Pending = Begin(AddressOf Setup.btnActivate.PerformClick)
    Dim Refusal As String = Answer()
    Click.Finish()
    ' Line breaks are flattened so the pattern can demand a non-zero error number, optionally
    ' negative, followed by " : " and some text.
    Assert.Matches("cannot be activated .*Error -?[1-9][0-9]* : \S", Refusal.Replace(vbCrLf, " "))
    OnUi(AddressOf Setup.Close)
    Assert.Contains("Device has not been activated for the WMS database.", Answer())
    Main.Finish()
  End Sub

  <Fact>
  Public Sub Login_WithSeededUser_FillsTheProfile()
    ConnectAsMain()
    Assert.Equal("", LogIn(RfUser, RfPassword))
    Assert.Equal(RfUser, g_UserProfile.UserID)
    Assert.NotEqual("", g_UserProfile.UserName)
    Assert.True(g_UserProfile.ClientAllowedList.Count > 0)
    Assert.True(g_UserProfile.WarehouseAllowedList.Count > 0)
  End Sub

  <Fact>
  Public Sub Login_WrongPasswordOrNoUser_SaysSoAndLogsNobodyIn()
    ConnectAsMain()
    Assert.Contains("Invalid User ID/Password combination.", LogIn(RfUser, "WRONG"))
    Assert.Contains("User ID must be specified.", LogIn("", RfPassword))
    ' After both failed attempts the fresh profile made by ConnectAsMain must still have no user
    ' ID.
    Assert.True(g_UserProfile.UserID = "", "nobody is logged in")
  End Sub

  ''' <summary>
  ''' The two rows run the same check with the STANDARD menu type and with an empty one.
  ''' ConnectAsMain turns the empty type into CARTON, and key 7 must open a different form for each.
  ''' </summary>
  <Theory>
  <InlineData("STANDARD", RfUser, RfPassword, "frmStockCount")>
  <InlineData("", "SUPER1", "SUPER1", "frmStockCountMenu")>
  Public Sub Menus_AfterTheUserDefaults_CaptionTheKeysOfEachTemplateAndOpenTheirForms(MenuType As String, User As String, Password As String, Key7Opens As String)
    ConnectAsMain(MenuType)
    Assert.Equal("", LogIn(User, Password))
    Dim MainMenu As Form = OpenMainMenu()
    Assert.NotEqual("", g_UserProfile.ReceiptStation)
    Assert.Equal("7" & vbNewLine & "Stock Count", Ctl(MainMenu, "Label7").Text)
    Assert.Equal("8" & vbNewLine & "Query", Ctl(MainMenu, "Label8").Text)
    Tap(Ctl(MainMenu, "Label7"))
    WaitForm(Function(f) f.Name = Key7Opens)
  End Sub

  <Fact>
  Public Sub Menus_KeyOfATaskTheUserMayNotDo_OpensNothing()
    ConnectAsMain()
    ' Taking task T away from the user before login must blank key 6's caption, and tapping it
    ' must open no relocation menu.
    Sql("delete from user_task where userid = @p0 and task_id = 'T'", RfUser)
    Assert.Equal("", LogIn(RfUser, RfPassword))
    Dim MainMenu As Form = OpenMainMenu()
    Assert.Equal("", Ctl(MainMenu, "Label6").Text)
    Tap(Ctl(MainMenu, "Label6"))
    Assert.False(OnUi(Function() g_OpenedForms.Cast(Of Form).Any(Function(f) f.Name = "frmRelocateMenu")), "the relocation menu opened")
  End Sub

  <Fact>
  Public Sub Menus_RelocationOfASolvimexUser_OpensTheRepackForm()
    ConnectAsMain("RALVIMEX_EU")
    Assert.Equal("", LogIn("SUPER1", "SUPER1"))
    ' Key 6 is tapped twice, once on the main menu and then on the relocation menu that opens. The
    ' second tap must open the repack form.
    Tap(Ctl(OpenMainMenu(), "Label6"))
    Tap(Ctl(WaitForm(Function(f) f.Name = "frmRelocateMenu"), "Label6"))
    WaitForm(Function(f) f.Name = "frmRelocateRepackCartonRALVIMEX_WELTAVEX")
  End Sub

End Class
