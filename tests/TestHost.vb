Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: one UI thread (the program's forms and message boxes live there, as on the
''' device), the SQL Server stand-in with a fresh database, and the start of the program behind the
''' licence check. A test acts as the user: it posts the program's calls to the UI thread and answers
''' the modal message boxes from this side, reading their text.
''' </summary>
Public Module TestHost

  Private m_Sync As Form
  Private m_Server As SqlServer.TdsServer
  Private m_Answering As Boolean

  ''' <summary>The folder of the program (WMSRF3.exe, WMSCE.SDF, Sounds).</summary>
  Public ReadOnly Property AppDir As String
    Get
      Return Path.GetDirectoryName(GetType(TestHost).Assembly.Location)
    End Get
  End Property

  Private Sub StartUi()
    If m_Sync IsNot Nothing Then Exit Sub
    Dim Ready As New ManualResetEvent(False)
    Dim UiThread As New Thread(Sub()
                                 m_Sync = New Form
                                 Dim Handle As IntPtr = m_Sync.Handle
                                 Ready.Set()
                                 Application.Run()
                               End Sub)
    UiThread.SetApartmentState(ApartmentState.STA)
    UiThread.IsBackground = True
    UiThread.Start()
    Ready.WaitOne()
  End Sub

  ''' <summary>Runs a call on the UI thread and waits for it.</summary>
  Public Function OnUi(Of T)(Work As Func(Of T)) As T
    StartUi()
    If Not m_Sync.InvokeRequired Then Return Work()
    Dim Running As IAsyncResult = m_Sync.BeginInvoke(Work)
    If Not Running.AsyncWaitHandle.WaitOne(30000) Then
      ' The call waits for an answer the test did not give: answer it, so the next test starts clean.
      If m_Answering Then Throw New TimeoutException("the program's window does not answer")
      Dim Unanswered As String = ""
      m_Answering = True
      Try
        Do Until Running.AsyncWaitHandle.WaitOne(500)
          Unanswered &= Answer() & "; "
        Loop
      Finally
        m_Answering = False
      End Try
      Throw New TimeoutException("the program's call waited for an answer: " & Unanswered)
    End If
    Return CType(m_Sync.EndInvoke(Running), T)
  End Function

  Public Sub OnUi(Work As Action)
    OnUi(Function()
           Work()
           Return True
         End Function)
  End Sub

  ''' <summary>Runs Work with GS1-128 processing on and the "]C1" prefix, then puts both back as they were.</summary>
  Public Sub WithGS1(Work As Action)
    Dim OldEnabled As Boolean = clsGS1_128.ProcessingEnabled
    Dim OldPrefix As String = clsGS1_128.GS1Prefix
    Try
      clsGS1_128.ProcessingEnabled = True
      clsGS1_128.GS1Prefix = "]C1"
      Work()
    Finally
      clsGS1_128.ProcessingEnabled = OldEnabled
      clsGS1_128.GS1Prefix = OldPrefix
    End Try
  End Sub

  ''' <summary>A call of the program's that runs on the UI thread while the test goes on.</summary>
  Public Class Pending
    Public ReadOnly Done As New ManualResetEvent(False)
    Public Failure As Exception

    ''' <summary>Waits until the call has ended, and rethrows what it threw.</summary>
    Public Sub Finish(Optional TimeoutMs As Integer = 30000)
      Assert.True(Done.WaitOne(TimeoutMs), "the program's call did not end")
      If Failure IsNot Nothing Then Throw New Exception("the program's call failed", Failure)
    End Sub
  End Class

  ''' <summary>Starts a call that shows a modal window on the UI thread and returns at once.</summary>
  Public Function Begin(Work As Action) As Pending
    StartUi()
    Dim Result As New Pending
    m_Sync.BeginInvoke(New Action(Sub()
                                    Try
                                      Work()
                                    Catch ex As Exception
                                      Result.Failure = ex
                                    End Try
                                    Result.Done.Set()
                                  End Sub))
    Return Result
  End Function

  ''' <summary>Waits for an open form that fits, the newest first.</summary>
  Public Function WaitForm(Fits As Func(Of Form, Boolean), Optional TimeoutMs As Integer = 20000) As Form
    Dim Until As Date = Now.AddMilliseconds(TimeoutMs)
    Do
      Dim Found As Form = OnUi(Function()
                                 For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                   Dim f As Form = Application.OpenForms(i)
                                   If f.Visible AndAlso Fits(f) Then Return f
                                 Next
                                 Return Nothing
                               End Function)
      If Found IsNot Nothing Then Return Found
      If Now > Until Then Throw New TimeoutException("no such window opened")
      Thread.Sleep(50)
    Loop
  End Function

  Public Function WaitForm(Of T As Form)(Optional TimeoutMs As Integer = 20000) As T
    Return CType(WaitForm(Function(f) TypeOf f Is T, TimeoutMs), T)
  End Function

  ''' <summary>Waits for the next message box, presses the button named and returns its title and text.</summary>
  Public Function Answer(Optional Button As String = "OK", Optional TimeoutMs As Integer = 20000) As String
    Dim Box As Form = WaitForm(Function(f) f.GetType().Name = "MessageBoxForm", TimeoutMs)
    Return OnUi(Function()
                  Dim Text As String = CStr(Box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box))
                  Dim Buttons As Button() = CType(Box.GetType().GetField("buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box), Button())
                  Dim Pressed As Boolean = False
                  For Each b As Button In Buttons
                    If b IsNot Nothing AndAlso b.Text.Replace("&", "") = Button Then
                      b.PerformClick()
                      Pressed = True
                      Exit For
                    End If
                  Next
                  Assert.True(Pressed, "no button " & Button & " on: " & Text)
                  Return Box.Text & ": " & Text
                End Function)
  End Function

  ''' <summary>Fresh stand-in database and settings pointing at it.</summary>
  Public Sub StartServer()
    If m_Server IsNot Nothing Then m_Server.Stop()
    Dim ServerDir As String = Path.GetDirectoryName(GetType(SqlServer.TdsServer).Assembly.Location)
    m_Server = New SqlServer.TdsServer(0, Path.Combine(ServerDir, "schema.sql"), Path.Combine(ServerDir, "seed.sql"), Path.Combine(ServerDir, "procs"))
    m_Server.Start()
    File.Copy(Path.Combine(AppDir, "WMSCE.SDF.new"), Path.Combine(AppDir, "WMSCE.SDF"), True)
    OnUi(Sub()
           g_AppPath = GetAppPath()
           g_CEDB = New SQLCEDatabase
           g_CEDB.DBDirName = g_AppPath
           g_CEDB.DBFileName = "WMSCE.SDF"
           g_CEDB.Connect()
           CE_SYSTEM_CONFIG_UpdateValue("DB_TCP_PORT", CStr(m_Server.Port))
           g_CEDB.Disconnect()
         End Sub)
  End Sub


  ''' <summary>The first value a query of the stand-in's data gives; @p0, @p1 … are the values.</summary>
  Public Function Sql(Query As String, ParamArray Values As Object()) As Object
    Using Connection As New SqlClient.SqlConnection("Data Source=127.0.0.1," & m_Server.Port & ";Initial Catalog=WMS;User ID=sa;Password=x")
      Connection.Open()
      Dim Command As New SqlClient.SqlCommand(Query, Connection)
      For i As Integer = 0 To Values.Length - 1
        Command.Parameters.AddWithValue("@p" & i, Values(i))
      Next
      Return Command.ExecuteScalar()
    End Using
  End Function

  ''' <summary>The seeded RF user of the stand-in (seed.sql).</summary>
  Public Const RfUser As String = "RFUSER1"
  Public Const RfPassword As String = "RF1"

  ''' <summary>
  ''' What Main does once the licence check is behind it: fresh data, the settings database, the
  ''' server connection, the site information, units of measure, grades and the menu type.
  ''' </summary>
  Public Sub ConnectAsMain(Optional MenuType As String = "STANDARD")
    StartServer()
    OnUi(Sub()
           For Each f As Form In New ArrayList(g_OpenedForms)
             f.Dispose()
           Next
           g_OpenedForms.Clear()
           ' The shared pick list too: under Mono a main menu left in its modal loop keeps it disabled.
           g_frmPopup.Dispose()
           g_UserProfile = New clsUserProfile
           g_CEDB.Connect()
           CE_SYSTEM_CONFIG_UpdateValue("MENU_TYPE", MenuType)
           g_SQLDB = New SQL2KDatabase
           g_SQLDB.SQLServer = CE_SYSTEM_CONFIG_ReadOne("DB_SERVER")(1)
           g_SQLDB.SQLDatabase = CE_SYSTEM_CONFIG_ReadOne("DB_DATABASE")(1)
           g_SQLDB.SQLUserID = CE_SYSTEM_CONFIG_ReadOne("DB_USER_ID")(1)
           g_SQLDB.SQLTCPPort = CE_SYSTEM_CONFIG_ReadOne("DB_TCP_PORT")(1)
           g_SQLDB.SQLConnectTimeout = CE_SYSTEM_CONFIG_ReadOne("DB_CONNECT_TIMEOUT")(1)
           g_SQLDB.Connect()
           g_SiteInfo.ReadSiteInfo()
           clsUOM.Refresh()
           clsGradeList.GetGradeList()
           g_DeviceInfo.MenuType = CE_SYSTEM_CONFIG_ReadOne("MENU_TYPE")(1)
           If g_DeviceInfo.MenuType = "" Then g_DeviceInfo.MenuType = "CARTON"
         End Sub)
  End Sub

  ''' <summary>A control of a form, by its name.</summary>
  Public Function Ctl(Owner As Form, Name As String) As Control
    Return OnUi(Function() Owner.Controls.Find(Name, True)(0))
  End Function

  ''' <summary>Types into the boxes named, then presses the button named; returns the messages it gave, answered with OK.</summary>
  Public Function Enter(Owner As Form, Button As String, ParamArray NameValues As String()) As String
    OnUi(Sub()
           For i As Integer = 0 To NameValues.Length - 2 Step 2
             Owner.Controls.Find(NameValues(i), True)(0).Text = NameValues(i + 1)
           Next
         End Sub)
    Return Tap(Ctl(Owner, Button))
  End Function

  ''' <summary>Taps a control as the user does; returns the messages it gave, each answered with OK.</summary>
  Public Function Tap(Target As Control) As String
    Dim Click As Pending = Begin(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {EventArgs.Empty}))
    Dim Messages As String = ""
    Do Until Click.Done.WaitOne(300)
      If OnUi(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm")) Then Messages &= Answer() & vbLf
    Loop
    Click.Finish()
    Return Messages
  End Function

  ''' <summary>Logs in through frmLogin; returns the messages it gave ("" for a login without one).</summary>
  Public Function LogIn(UserID As String, Password As String) As String
    Dim LoginForm As frmLogin = OnUi(Function() New frmLogin)
    Dim Shown As Pending = Begin(Sub() LoginForm.ShowDialog())
    WaitForm(Of frmLogin)()
    Dim Messages As String = Enter(LoginForm, "btnLogin", "txtUserID", UserID, "txtUserPassword", Password)
    If Messages <> "" Then OnUi(AddressOf LoginForm.Close)
    Shown.Finish()
    Return Messages
  End Function

  ''' <summary>After the login, as Main: the user defaults where the user has a choice, the menus, and the main menu on the screen.</summary>
  Public Function OpenMainMenu() As Form
    OnUi(Sub() g_WarehouseInfo.Warehouse = g_UserProfile.Warehouse)
    If OnUi(Function() g_UserProfile.ReceiptStationAllowedList.Count > 1 Or g_UserProfile.DespatchStationAllowedList.Count > 1 Or g_UserProfile.Warehouse = "") Then
      Dim Defaults As frmUserDefaults = OnUi(Function() New frmUserDefaults With {.CalledFromInit = True})
      Dim Shown As Pending = Begin(Sub() Defaults.ShowDialog())
      WaitForm(Of frmUserDefaults)()
      ' Without a window manager the dialog is never activated, so the test activates it.
      OnUi(Sub() GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Defaults, New Object() {EventArgs.Empty}))
      Tap(Ctl(Defaults, "btnSave"))
      Shown.Finish()
    End If
    OnUi(Sub() AssignMenus(g_DeviceInfo.MenuType))
    Dim Menu As Form = OnUi(Function() OpenForm("frmMainMenu", True))
    Begin(Sub() Menu.ShowDialog())
    Return WaitForm(Function(f) f Is Menu)
  End Function

End Module
