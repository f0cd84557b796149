Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' Shared screen helpers: message boxes, the wait cursor, focus, form size and menus, list-view
''' columns, client validation, data-identifier scans and the field-label captions (ML_*).
''' </summary>
Module modUI

  ' Colours of fields that need attention
  Public ReadOnly WMS_Red As Color = Color.FromArgb(255, 128, 128)
  Public ReadOnly WMS_Yellow As Color = Color.FromArgb(255, 255, 128)

  ' Unit of the list-view column widths: one unit is one character of the list font
  Public Const CColW As Integer = 10
  Private Const CHAR_WIDTH As Integer = 6

  ' Field labels of the user's language: original caption -> user-defined caption
  Private m_FieldLabels As New Dictionary(Of String, String)

  ' Forms already scaled by InitFormSize
  Private m_ScaledForms As New List(Of Form)

#Region "Message boxes"

  Public Sub ErrorMsgBox(ByVal InMessage As String, Optional ByVal InTitle As String = "Error!")
    HideWaitCursor()
    MsgBox(InMessage, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, InTitle)
  End Sub

  Public Sub InfoMsgBox(ByVal InMessage As String, Optional ByVal InTitle As String = "Information")
    HideWaitCursor()
    MsgBox(InMessage, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, InTitle)
  End Sub

  Public Sub WarningMsgBox(ByVal InMessage As String, Optional ByVal InTitle As String = "Warning!")
    HideWaitCursor()
    MsgBox(InMessage, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, InTitle)
  End Sub

  ''' <summary>
  ''' Asks a Yes/No question. InDefaultButton 2 makes No the default answer.
  ''' </summary>
  Public Function YesNoMsgBox(ByVal InMessage As String, ByVal InTitle As String, Optional ByVal InDefaultButton As Integer = eMsgBoxDefaultButton.FIRST_BUTTON) As MsgBoxResult
    Dim Style As MsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
    If InDefaultButton = eMsgBoxDefaultButton.SECOND_BUTTON Then
      Style = Style Or MsgBoxStyle.DefaultButton2
    End If
    HideWaitCursor()
    Return MsgBox(InMessage, Style, InTitle)
  End Function

  ''' <summary>
  ''' The text frmError shows for an exception: the title, the messages and, for a stored
  ''' procedure call, its name and every parameter with its value.
  ''' </summary>
  Public Function ExceptionMessage(ByVal InTitle As String, ByVal InException As Exception, Optional ByVal InCommand As SqlCommand = Nothing) As String
    Dim sb As New StringBuilder

    sb.AppendLine(InTitle)
    sb.AppendLine()
    If InException IsNot Nothing Then
      sb.AppendLine(InException.Message)
      If TypeOf InException Is SqlException Then
        For Each oError As SqlError In CType(InException, SqlException).Errors
          If oError.Message <> InException.Message Then sb.AppendLine(oError.Message)
        Next
      End If
      If InException.InnerException IsNot Nothing Then
        sb.AppendLine(InException.InnerException.Message)
      End If
    End If
    If InCommand IsNot Nothing Then
      sb.AppendLine()
      sb.Append("CommandText = ")
      sb.AppendLine(InCommand.CommandText)
      For Each p As SqlParameter In InCommand.Parameters
        sb.Append(p.ParameterName)
        sb.Append(" = ")
        If p.Value Is Nothing Then
          sb.AppendLine("")
        Else
          sb.AppendLine(p.Value.ToString)
        End If
      Next
    End If

    Return sb.ToString
  End Function

#End Region

#Region "Cursor and focus"

  Public Sub ShowWaitCursor()
    Cursor.Current = Cursors.WaitCursor
  End Sub

  Public Sub HideWaitCursor()
    Cursor.Current = Cursors.Default
  End Sub

  ''' <summary>
  ''' Puts the focus in the textbox with the caret after its text; InSelectAll selects the text
  ''' instead, so the next scan replaces it.
  ''' </summary>
  Public Sub SetFocusTextbox(ByVal InTextbox As TextBox, Optional ByVal InSelectAll As Boolean = False)
    InTextbox.Focus()
    If InSelectAll Then
      InTextbox.SelectAll()
    Else
      InTextbox.SelectionStart = InTextbox.TextLength
    End If
  End Sub

  Public Sub SetFocusComboBox(ByVal InComboBox As ComboBox, Optional ByVal InSelectAll As Boolean = False)
    InComboBox.Focus()
    If InSelectAll Then
      InComboBox.SelectAll()
    Else
      InComboBox.SelectionStart = InComboBox.Text.Length
    End If
  End Sub

  ''' <summary>
  ''' An enabled textbox takes input; a disabled one is read-only and greyed.
  ''' </summary>
  Public Sub EnableTextbox(ByVal InTextbox As TextBox, ByVal InEnabled As Boolean)
    InTextbox.Enabled = InEnabled
    If InEnabled Then
      InTextbox.BackColor = SystemColors.Window
    Else
      InTextbox.BackColor = SystemColors.Control
    End If
  End Sub

  Public Sub BoldOn(ByVal InControl As Control)
    InControl.Font = New Font(InControl.Font, FontStyle.Bold)
  End Sub

  Public Sub BoldOff(ByVal InControl As Control)
    If InControl.Font.Bold Then
      InControl.Font = New Font(InControl.Font, FontStyle.Regular)
    End If
  End Sub

#End Region

#Region "Forms and menus"

  ''' <summary>
  ''' Scales the form's designed handheld layout once by the device's X and Y scaling and puts it
  ''' at the top left of the screen, as on the handheld.
  ''' </summary>
  Public Sub InitFormSize(ByVal InForm As Form)
    m_ScaledForms.RemoveAll(Function(f As Form) f.IsDisposed)
    If Not m_ScaledForms.Contains(InForm) Then
      m_ScaledForms.Add(InForm)
      If g_DeviceInfo.XScaling <> 1.0# Or g_DeviceInfo.YScaling <> 1.0# Then
        InForm.Scale(New SizeF(CSng(g_DeviceInfo.XScaling), CSng(g_DeviceInfo.YScaling)))
      End If
    End If
    InForm.StartPosition = FormStartPosition.Manual
    InForm.Location = New Point(0, 0)
  End Sub

  ''' <summary>
  ''' Panels A and B stand in for the two soft keys of the menu bar; they are shown only when the
  ''' form has no menu to show.
  ''' </summary>
  Public Sub InitMainMenu1(ByVal InMainMenu As MainMenu, ByVal InPanelA As Panel, ByVal InPanelB As Panel)
    Dim HasMenu As Boolean = InMainMenu IsNot Nothing AndAlso InMainMenu.MenuItems.Count > 0
    If InPanelA IsNot Nothing Then InPanelA.Visible = Not HasMenu
    If InPanelB IsNot Nothing Then InPanelB.Visible = Not HasMenu
  End Sub

  ''' <summary>
  ''' A form that really closes is dropped from g_OpenedForms, so OpenForm builds it afresh.
  ''' </summary>
  Public Sub CloseForm(ByVal InForm As Form)
    If g_OpenedForms.Contains(InForm) Then
      g_OpenedForms.Remove(InForm)
    End If
  End Sub

  ''' <summary>
  ''' Closing a form with a minimize box only hides it, so OpenForm shows the same instance again
  ''' with its state. Forms without one, and every form while the application exits, close.
  ''' </summary>
  Public Sub ClosingForm(ByVal InForm As Form, ByVal e As EventArgs)
    Dim CancelArgs As System.ComponentModel.CancelEventArgs = TryCast(e, System.ComponentModel.CancelEventArgs)
    If CancelArgs Is Nothing Then Exit Sub
    If g_ExitingApplication = False And InForm.MinimizeBox Then
      CancelArgs.Cancel = True
      InForm.Hide()
    End If
  End Sub

  ''' <summary>
  ''' A menu key's label shows its key (the last character of its name) above the caption; "||" in
  ''' a caption is a line break. A key without a caption shows nothing.
  ''' </summary>
  Public Sub MakeLabelCaption(ByRef InLabel As Label, ByVal InCaption As String)
    If InCaption Is Nothing OrElse InCaption = "" Then
      InLabel.Text = ""
    Else
      InLabel.Text = Right(InLabel.Name, 1) & vbNewLine & Replace(ML_Text(InCaption), "||", vbNewLine)
    End If
  End Sub

  ''' <summary>
  ''' Opens the setup form modally on the given tab (0 connection, 1 activation, ...).
  ''' </summary>
  Public Sub ShowSetupForm(ByVal InTabIndex As Integer)
    Dim SetupForm As New frmSetup
    SetupForm.InitialTabIndex = InTabIndex
    HideWaitCursor()
    SetupForm.ShowDialog()
    SetupForm.Dispose()
  End Sub

  Public Sub ShowAboutForm()
    Dim AboutForm As New frmAbout
    AboutForm.ShowDialog()
    AboutForm.Dispose()
  End Sub

#End Region

#Region "List views"

  ''' <summary>
  ''' A column header. InWidth is in characters (CColW = 10 characters), 0 hides the column and -1
  ''' sizes it to its caption. InAlign "R" or "C" aligns right or centred.
  ''' </summary>
  Public Function LV_GridColumnHeader(ByVal InText As String, Optional ByVal InWidth As Double = -1, Optional ByVal InAlign As String = "") As ColumnHeader
    Dim Column As New ColumnHeader
    Column.Text = ML_Text(InText)
    If InWidth < 0 Then
      Column.Width = CInt((Len(Column.Text) + 2) * CHAR_WIDTH * g_DeviceInfo.XScaling)
    Else
      Column.Width = CInt(InWidth * CHAR_WIDTH * g_DeviceInfo.XScaling)
    End If
    Select Case UCase(Left(InAlign, 1))
      Case "R"
        Column.TextAlign = HorizontalAlignment.Right
      Case "C"
        Column.TextAlign = HorizontalAlignment.Center
      Case Else
        Column.TextAlign = HorizontalAlignment.Left
    End Select
    Return Column
  End Function

  Public Function LVSortable_GridColumnHeader(ByVal InText As String, Optional ByVal InWidth As Double = -1) As ColumnHeader
    Return LV_GridColumnHeader(InText, InWidth, "")
  End Function

  ''' <summary>
  ''' Index of the first row whose first column holds InKey, or -1.
  ''' </summary>
  Public Function LV_IndexOfKey(ByVal InListView As ListView, ByVal InKey As String) As Integer
    For i As Integer = 0 To InListView.Items.Count - 1
      If InListView.Items(i).Text = InKey Then Return i
    Next
    Return -1
  End Function

#End Region

#Region "Client validation"

  ''' <summary>
  ''' On load, fills the client textbox with the last client used (g_Client) and loads it; a client
  ''' that is no longer on file is cleared.
  ''' </summary>
  Public Sub Process_frm_Load_ClientValidation(ByVal InClientTextbox As TextBox, ByVal InClientInfo As clsClientInfo)
    InClientTextbox.Text = g_Client
    InClientInfo.Client = g_Client
    If g_Client <> "" And InClientInfo.ClientExists = False Then
      InClientTextbox.Text = ""
      InClientInfo.Client = ""
    End If
  End Sub

  ''' <summary>
  ''' On return from the client popup: a newly chosen client goes into the textbox, is loaded and
  ''' remembered, and True is returned so the form clears what belonged to the old client. Focus
  ''' goes to the next field once a client is set.
  ''' </summary>
  Public Function Process_frm_Activated_btnClient(ByVal InClientTextbox As TextBox, ByVal InNextTextbox As TextBox, ByVal InClientInfo As clsClientInfo, ByVal InForm As Form) As Boolean
    Dim Changed As Boolean = False

    If g_frmPopup.IsSelected Then
      If g_frmPopup.SelectedResult <> InClientTextbox.Text Then
        InClientTextbox.Text = g_frmPopup.SelectedResult
        InClientInfo.Client = InClientTextbox.Text
        RememberClient(InClientTextbox.Text)
        Changed = True
      End If
    End If

    If InClientTextbox.Text <> "" Then
      g_FocusControl = InNextTextbox
    Else
      g_FocusControl = InClientTextbox
    End If

    Return Changed
  End Function

  ''' <summary>
  ''' Before a popup that needs the client: the client must be given and be on file.
  ''' </summary>
  Public Function Process_btn_Click_ClientInfoValidation(ByVal InClientTextbox As TextBox, ByVal InClientInfo As clsClientInfo, ByVal InForm As Form) As Boolean
    If InClientTextbox.Text = "" Then
      Sound_Error()
      ErrorMsgBox("Client must be specified.", InForm.Text)
      SetFocusTextbox(InClientTextbox, False)
      Return False
    End If

    If InClientInfo.Client <> InClientTextbox.Text Then
      InClientInfo.Client = InClientTextbox.Text
    End If

    If InClientInfo.ClientExists = False Then
      Sound_Error()
      ErrorMsgBox("Client " & InClientTextbox.Text & " does not exist.", InForm.Text)
      SetFocusTextbox(InClientTextbox, False)
      Return False
    End If

    RememberClient(InClientTextbox.Text)
    Return True
  End Function

  ''' <summary>
  ''' Enter in the client textbox: loads the client; an unknown client is reported and keeps the
  ''' focus, a known one is remembered and the focus moves to the next field.
  ''' </summary>
  Public Sub Process_txtClient_KeyUp_Event(ByVal InClientTextbox As TextBox, ByVal InNextTextbox As TextBox, ByVal InClientInfo As clsClientInfo, ByVal InForm As Form)
    InClientInfo.Client = InClientTextbox.Text
    If InClientTextbox.Text = "" Then Exit Sub

    If InClientInfo.ClientExists = False Then
      Sound_Error()
      ErrorMsgBox("Client " & InClientTextbox.Text & " does not exist.", InForm.Text)
      SetFocusTextbox(InClientTextbox, True)
      Exit Sub
    End If

    RememberClient(InClientTextbox.Text)
    SetFocusTextbox(InNextTextbox, False)
  End Sub

#End Region

#Region "Data identifiers"

  ''' <summary>
  ''' With data identifiers enabled, a scan must start with InDI, which is then taken off the text.
  ''' False when it does not start with it.
  ''' </summary>
  Public Function DI_ProcessText(ByVal InControl As Control, ByVal InDI As String, ByVal InDIEnabled As Boolean) As Boolean
    If Not InDIEnabled Or InDI = "" Or InControl.Text = "" Then Return True
    If InControl.Text.StartsWith(InDI) = False Then Return False
    InControl.Text = InControl.Text.Substring(InDI.Length)
    Return True
  End Function

  ''' <summary>
  ''' 0 OK, -1 the identifier is missing, -2 no numeric quantity follows it.
  ''' </summary>
  Public Function DI_ProcessQtyText(ByVal InTextbox As TextBox, ByVal InDI As String, ByVal InDIEnabled As Boolean, Optional ByVal InCustomisationCode As String = "") As Integer
    If DI_ProcessText(InTextbox, InDI, InDIEnabled) = False Then Return -1
    If InTextbox.Text <> "" And IsValidNumeric(InTextbox.Text) = False Then Return -2
    Return 0
  End Function

  ''' <summary>
  ''' 0 OK, -1 the identifier is missing, -2 no item number follows it.
  ''' </summary>
  Public Function DI_ProcessProductText(ByVal InTextbox As TextBox, ByVal InDI As String, ByVal InDIEnabled As Boolean, Optional ByVal InCustomisationCode As String = "", Optional ByVal InClient As String = "") As Integer
    Dim HadText As Boolean = InTextbox.Text <> ""
    If DI_ProcessText(InTextbox, InDI, InDIEnabled) = False Then Return -1
    If HadText And InTextbox.Text.Trim = "" Then Return -2
    Return 0
  End Function

  ''' <summary>
  ''' 0 OK, -1 the identifier is missing, -2 no SKU number follows it.
  ''' </summary>
  Public Function DI_ProcessSKUText(ByVal InTextbox As TextBox, ByVal InDI As String, ByVal InDIEnabled As Boolean, Optional ByVal InCustomisationCode As String = "", Optional ByVal InClient As String = "") As Integer
    Return DI_ProcessProductText(InTextbox, InDI, InDIEnabled, InCustomisationCode, InClient)
  End Function

  ''' <summary>
  ''' 0 OK, -1 the identifier is missing, -2 the rest is not a date in the user's date format.
  ''' </summary>
  Public Function DI_ProcessDateText(ByVal InTextbox As TextBox, ByVal InDI As String, ByVal InDIEnabled As Boolean) As Integer
    Dim DateValue As Date
    If DI_ProcessText(InTextbox, InDI, InDIEnabled) = False Then Return -1
    If InTextbox.Text = "" Then Return 0
    If Date.TryParseExact(InTextbox.Text, g_UserProfile.DateFormat, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, DateValue) = False Then Return -2
    Return 0
  End Function

  ''' <summary>
  ''' How a SKU is named in messages: with its item when the two differ.
  ''' </summary>
  Public Function SKU_Text(ByVal InSKU As String, ByVal InItemNo As String) As String
    If InSKU = InItemNo Or InItemNo = "" Then Return "Item " & InSKU
    Return "SKU " & InSKU & " (Item " & InItemNo & ")"
  End Function

#End Region

#Region "Field labels"

  ''' <summary>
  ''' The user's caption for a field label, or the label itself when none is defined.
  ''' </summary>
  Public Function ML_Text(ByVal InText As String) As String
    Dim Label As String = ""
    If InText Is Nothing Then Return ""
    If m_FieldLabels.TryGetValue(InText, Label) Then
      If Label <> "" Then Return Label
    End If
    Return InText
  End Function

  ''' <summary>
  ''' Replaces the form's caption, control captions and menu texts by the user's field labels.
  ''' </summary>
  Public Sub ML_InitCaptions(ByVal InForm As Form)
    If m_FieldLabels.Count = 0 Then Exit Sub
    InForm.Text = ML_Text(InForm.Text)
    ML_InitControlCaptions(InForm.Controls)
    If InForm.Menu IsNot Nothing Then ML_InitMenuCaptions(InForm.Menu.MenuItems)
  End Sub

  Private Sub ML_InitControlCaptions(ByVal InControls As Control.ControlCollection)
    For Each c As Control In InControls
      If TypeOf c Is Label Or TypeOf c Is ButtonBase Or TypeOf c Is TabPage Then
        c.Text = ML_Text(c.Text)
      End If
      If c.HasChildren Then ML_InitControlCaptions(c.Controls)
    Next
  End Sub

  Private Sub ML_InitMenuCaptions(ByVal InItems As Menu.MenuItemCollection)
    For Each m As MenuItem In InItems
      m.Text = ML_Text(m.Text)
      ML_InitMenuCaptions(m.MenuItems)
    Next
  End Sub

  Friend Sub ML_ClearLabels()
    m_FieldLabels.Clear()
  End Sub

  Friend Sub ML_AddLabel(ByVal InOriginalName As String, ByVal InUserName As String)
    m_FieldLabels(InOriginalName) = InUserName
  End Sub

#End Region

End Module
