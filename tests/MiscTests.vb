Imports System.Linq
Imports System.Reflection

''' <summary>
''' Steps the relocation, stock count and utility tests share: the start behind the licence check
''' with a login, a form opened as the menus open it, a scan (text and Enter) and any call whose
''' message boxes are answered in turn.
''' </summary>
Friend Module MiscSteps

  ''' <summary>The start, the login and the main menu, as Main leads to it.</summary>
  Public Sub StartAs(UserID As String, Password As String, Optional MenuType As String = "STANDARD")
    ConnectAsMain(MenuType)
    Assert.Equal("", LogIn(UserID, Password))
    OpenMainMenu()
  End Sub

  ''' <summary>A form opened by its menu name, as the menu keys open it.</summary>
  Public Function Open(FormName As String) As Form
    Dim Opened As Form = OnUi(Function() OpenForm(FormName))
    Return WaitForm(Function(f) f Is Opened)
  End Function

  ''' <summary>Runs a call of the program's on its thread; each message box it shows gets the next button named, then OK. Returns their texts.</summary>
  Public Function Act(Work As Action, ParamArray Buttons As String()) As String
    Dim Call1 As Pending = Begin(Work)
    Dim Messages As String = ""
    Dim Answered As Integer = 0
    Do Until Call1.Done.WaitOne(200)
      If OnUi(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm")) Then
        Messages &= Answer(If(Answered < Buttons.Length, Buttons(Answered), "OK")) & vbLf
        Answered += 1
      End If
    Loop
    Call1.Finish()
    Return Messages
  End Function

  ''' <summary>Types a value into a box and presses Enter, as a scan does; returns the messages (answered OK or as named).</summary>
  Public Function Scan(Owner As Form, Box As String, Value As String, ParamArray Buttons As String()) As String
    Dim Target As Control = Ctl(Owner, Box)
    OnUi(Sub() Target.Text = Value)
    Return Act(Sub() GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {New KeyEventArgs(Keys.Enter)}), Buttons)
  End Function

  ''' <summary>Taps a button; each message box gets the next button named, then OK.</summary>
  Public Function Press(Owner As Form, Button As String, ParamArray Buttons As String()) As String
    Dim Target As Control = Ctl(Owner, Button)
    Return Act(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {EventArgs.Empty}), Buttons)
  End Function

  ''' <summary>The calling form comes to the front again, as when a dialog it opened hides (its Activated event).</summary>
  Public Sub BackTo(Owner As Form)
    Act(Sub() GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Owner, New Object() {EventArgs.Empty}))
  End Sub

  ''' <summary>The text of a control.</summary>
  Public Function Text(Owner As Form, Name As String) As String
    Dim Found As Control = Ctl(Owner, Name)
    Return OnUi(Function() Found.Text)
  End Function

  ''' <summary>A page of a form's tab control chosen as the user taps its tab.</summary>
  Public Sub ShowTab(Owner As Form, Page As String)
    Dim Tabs As TabControl = CType(Ctl(Owner, "TabControl1"), TabControl)
    Act(Sub() Tabs.SelectedTab = Tabs.TabPages(Page))
  End Sub

  ''' <summary>Selects a row of a list as the user taps it.</summary>
  Public Sub PickRow(Owner As Form, List As String, Row As Integer)
    Dim Found As ListView = CType(Ctl(Owner, List), ListView)
    OnUi(Sub()
           Found.SelectedIndices.Clear()
           Found.Items(Row).Selected = True
         End Sub)
  End Sub

End Module

''' <summary>Setup, user defaults, about, the error screen and the misc utilities.</summary>
Public Class MiscTests

End Class
