' Lets an operator repack despatched cartons from one despatch pallet to another on a tabbed
' handheld form. On the source tab, a client and a source pallet are chosen, and the stored
' procedure rf3_query_pallet fills lvwS_Listview with that pallet's cartons. On the destination
' tab, the same query fills lvwD_Listview for the destination pallet. Each add or remove calls
' rf3_despatch_repack_carton and, on success, moves the row between the two lists locally instead
' of querying again. Popup buttons store their name in m_LastActiveControlName, and the Activated
' handler applies the popup's choice once the form regains focus. SwitchTabPage rebuilds the two
' menu items for each tab and keeps m_CurrentTabControlPage and m_PreviousTabControlPage in step
' with TabControl1.
Option Explicit On

Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary


Public Class frmDespatchRepack

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region " Constants "

    ''' <summary>
    ''' Tab indexes match the page order in TabControl1, and TAB_LAST is the highest index
    ''' SwitchTabPage will accept.
    ''' </summary>
    Const TAB_SOURCE As Integer = 0
    Const TAB_DESTINATION As Integer = 1
    ''' <summary>
    ''' SwitchTabPage sets no menu items for TAB_OTHER, and InitTabCaptions blanks its caption
    ''' because its index is not below TAB_LAST.
    ''' </summary>
    Const TAB_OTHER As Integer = 2
    ' Make this equal to TAB_DESTINATION if there are no other tabs
    Const TAB_LAST As Integer = 2

#End Region

#Region " Global Variables "

    ' Listview subitem index
    Dim S_LV_SN As Integer = 0
    ''' <summary>
    ''' Subitem 0 is the item text (the row number), so the carton number is subitem 1.
    ''' ListviewPosition and ListviewDelete use this index for both lists, which works only while
    ''' both lists keep the same column order.
    ''' </summary>
    Dim S_LV_CARTON_NO As Integer = 1

    ''' <summary>
    ''' Used by lvwD_Listview_SelectedIndexChanged; these match the source indexes because
    ''' InitListView builds the same two columns in both lists.
    ''' </summary>
    Dim D_LV_SN As Integer = 0
    Dim D_LV_CARTON_NO As Integer = 1

    ' TabIndex
    Dim m_CurrentTabControlPage As Integer = TAB_SOURCE
    ''' <summary>
    ''' The page SwitchTabPage falls back to when asked for an index above TAB_LAST. Callers copy
    ''' the current page into it before each programmatic switch.
    ''' </summary>
    Dim m_PreviousTabControlPage As Integer = TAB_SOURCE

    ''' <summary>
    ''' Loaded by the shared client helpers; its DataIdentifier.DI_PalletNo and DIEnabledFlag drive
    ''' the pallet-number prefix checks in both pallet KeyUp handlers.
    ''' </summary>
    Dim m_ClientInfo As New clsClientInfo
    Dim m_PalletInfo As New clsPalletInfo("")
    ''' <summary>
    ''' btnD_PalletTo_Click loads the source list only while this is False. GetSourcePalletContents
    ''' sets it True even when the query failed, Load and ClearAll reset it.
    ''' </summary>
    Dim m_TrxEnabled As Boolean = False

    ' Tracks the last active control
    Dim m_LastActiveControlName As String

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Popup buttons record their own name and then show a popup; when the popup closes and this
    ''' form is activated again, the matching case below applies the result. Each case clears the
    ''' name first, so a later Activated event, for example after an error box raised by the reload,
    ''' does not apply the same popup result twice.
    ''' </summary>
    Private Sub frmDespatchRepack_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Control triggered the form_activated event 
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnS_Client"
                    m_LastActiveControlName = ""
                    ' A True result from the client helper clears both pallets and both lists, so
                    ' cartons loaded under a previous client do not stay on screen.
                    If Process_frm_Activated_btnClient(txtS_Client, txtS_PalletNoFrom, m_ClientInfo, Me) Then ClearAll()

                Case "btnS_PalletFrom"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' Reloads only when the choice differs from the current box text, so
                        ' picking the pallet already shown keeps the list as it is.
                        If g_frmPopup.SelectedResult <> txtS_PalletNoFrom.Text Then
                            txtS_PalletNoFrom.Text = g_frmPopup.SelectedResult
                            GetSourcePalletContents()
                        End If
                    End If
                    ' Put focus back on control.
                    g_FocusControl = txtS_PalletNoFrom

                Case "btnD_PalletTo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtD_PalletNoTo.Text Then
                            txtD_PalletNoTo.Text = g_frmPopup.SelectedResult
                            GetDestPalletContents()
                        End If
                    End If
                    ' Put focus back on control.
                    g_FocusControl = txtD_PalletNoTo
            End Select
            m_LastActiveControlName = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets up the form in order: sizing and menu, the escape-code setting for each scan box, list
    ''' columns, tab captions, then the source-tab menu. ClearAll runs before the client is
    ''' validated, so the form starts with empty pallets and lists.
    ''' </summary>
    Private Sub frmDespatchRepack_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)

        txtS_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS_PalletNoFrom.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtD_PalletNoTo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtD_CartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        InitListView()
        InitTabCaptions()

        MenuItem1.Text = ML_Text("Clear")
        MenuItem2.Text = ML_Text("Get")
        MenuItem1.Enabled = True
        MenuItem2.Enabled = True
        ClearAll()
        Process_frm_Load_ClientValidation(txtS_Client, m_ClientInfo)

        ' Reset again after client validation, so the first destination-pallet popup still loads
        ' the source pallet.
        m_TrxEnabled = False
        ' Place this command at the end of load event
        ML_InitCaptions(Me)
    End Sub

    ''' <summary>
    ''' Both lists get the same two columns, row number then carton number; the S_LV_ and D_LV_
    ''' index fields depend on this order.
    ''' </summary>
    Private Sub InitListView()
        ' Source listview
        With lvwS_Listview
            With .Columns
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Carton No", -1, ""))
            End With
            .FullRowSelect = True    ' Highlight whole row.
            .View = View.Details     ' Use this for multiline.
        End With

        ' Destination listview
        With lvwD_Listview
            With .Columns
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Carton No", -1, ""))
            End With
            .FullRowSelect = True    ' Highlight whole row.
            .View = View.Details     ' Use this for multiline.
        End With

    End Sub

    ''' <summary>
    ''' Blanks the caption of every page whose zero-based index is TAB_LAST or more. With TAB_LAST =
    ''' 2, pages 0 and 1 keep their text, and page 2 and any later page show an empty caption.
    ''' </summary>
    Private Sub InitTabCaptions()
        With TabControl1
            Dim Ctrl As Integer = -1
            For Each page As TabPage In .TabPages
                Ctrl = Ctrl + 1
                If Ctrl >= TAB_LAST Then
                    page.Text = ""
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' A tap by the user has already changed SelectedIndex, so SwitchTabPage is told not to set it
    ''' again.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(TabControl1.SelectedIndex, False)
    End Sub

    ''' <summary>
    ''' Called with the flag True from code that wants to change page, and with False from the
    ''' SelectedIndexChanged handler. With True, setting SelectedIndex raises SelectedIndexChanged,
    ''' which re-enters here with False. Both passes set the same menu state and leave
    ''' m_CurrentTabControlPage equal to the selected page.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        ' This function builds the menu dynamically according to the tab page displayed.

        ' Disallow switching to tabpage beyond limit of 3 tabpages
        ' But allow < 3 tabpages.
        If InTargetTabPage > TAB_LAST Then
            ' Revert back to previous tabpage.
            TabControl1.SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage
            Exit Function
        End If

        Select Case InTargetTabPage
            Case TAB_SOURCE
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

            Case TAB_DESTINATION
                MenuItem1.Text = ML_Text("Remove")
                MenuItem2.Text = ML_Text("Get")
                ' Remove stays disabled until a row in lvwD_Listview is selected; both transfer
                ' routines disable it again after each move.
                MenuItem1.Enabled = False
                MenuItem2.enabled = True

            ' The menu items keep whatever text and state the previous page left.
            Case TAB_OTHER
        End Select

        If InSetSelectedIndexFlag Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If

        ' Read back from the control rather than taken from the argument, so it matches the page
        ' actually shown, including when the flag was False.
        m_CurrentTabControlPage = TabControl1.SelectedIndex

    End Function

    ''' <summary>
    ''' The first menu item is Clear on the source tab and Remove on the destination tab, as set by
    ''' SwitchTabPage.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Select Case TabControl1.SelectedIndex
            Case TAB_SOURCE
                ClearAll()
                SetFocusTextbox(txtS_PalletNoFrom, False)
            Case TAB_DESTINATION
                TransferCartonRemove()
        End Select
    End Sub

    ''' <summary>
    ''' The second menu item reloads whichever pallet belongs to the tab on screen.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Select Case TabControl1.SelectedIndex
            Case TAB_SOURCE
                GetSourcePalletContents()
            Case TAB_DESTINATION
                GetDestPalletContents()
        End Select
    End Sub

    ''' <summary>
    ''' Leaves the client box and m_ClientInfo untouched. Resetting m_TrxEnabled makes the next
    ''' destination-pallet popup reload the source list first.
    ''' </summary>
    Private Sub ClearAll()
        m_TrxEnabled = False
        txtS_PalletNoFrom.Text = ""
        lvwS_Listview.Items.Clear()

        txtD_PalletNoTo.Text = ""
        txtD_CartonNo.Text = ""
        lvwD_Listview.Items.Clear()
    End Sub

#End Region

#Region " Source Pallet "

    ''' <summary>
    ''' The name is stored before the popup opens so the Activated handler knows which result to
    ''' apply.
    ''' </summary>
    Private Sub btnS_Client_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnS_Client.Click
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtS_Client, txtS_PalletNoFrom, g_UserProfile.UserID, "D")
    End Sub

    ''' <summary>
    ''' The name is stored only after the client check passes, so a failed check leaves the
    ''' Activated handler nothing to process.
    ''' </summary>
    Private Sub btnS_PalletFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnS_PalletFrom.Click
        If Not Process_btn_Click_ClientInfoValidation(txtS_Client, m_ClientInfo, Me) Then Exit Sub

        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupPalletsPendingDespatch(Me, txtS_PalletNoFrom, txtS_Client.Text, g_UserProfile.Warehouse)
    End Sub

    ''' <summary>
    ''' Checks the client and source pallet, then lists the pallet's cartons in lvwS_Listview as
    ''' numbered rows; for example, three cartons become rows "1", "2" and "3". Query and read
    ''' errors appear as a single row in the list rather than as a message box. TransferCartonAdd
    ''' checks cartons against this list only.
    ''' </summary>
    Private Sub GetSourcePalletContents()

        If txtS_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            ' Moves to the source tab only when another page is showing, so a check raised from
            ' the destination tab brings the user to the missing field.
            If m_CurrentTabControlPage <> TAB_SOURCE Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_Client, False)
            Exit Sub
        End If

        If txtS_PalletNoFrom.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Source Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_SOURCE Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_PalletNoFrom, False)
            Exit Sub
        End If

        Dim cmd As New SqlCommand
        Dim MyDataReader As SqlDataReader = Nothing   ' Initialize to Nothing
        TestConnection(cmd)
        ShowWaitCursor()

        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_query_pallet"
            .Parameters.Add(New SqlParameter("@client", CType(txtS_Client.Text, String)))
            .Parameters.Add(New SqlParameter("@pallet_no", CType(txtS_PalletNoFrom.Text, String)))
            .Parameters.Add(New SqlParameter("@mode", "DESPATCHED_CARTON_NO"))
            'Execute the query
            lvwS_Listview.Items.Clear()
            Dim Ctr As Integer = 0
            Try
                MyDataReader = .ExecuteReader()
            Catch ex As SqlException
                ' The error row is numbered "1". MyDataReader stays Nothing, so the read block
                ' below is skipped.
                Ctr = Ctr + 1
                lvwS_Listview.Items.Add(New ListViewItem(New String() {CType(Ctr, String), ExceptionMessage("SQL Exception", ex, cmd)}))
            Catch ex As Exception
                Ctr = Ctr + 1
                ' Any exception other than SqlException is shown with the "Timeout Error" label.
                lvwS_Listview.Items.Add(New ListViewItem(New String() {CType(Ctr, String), ExceptionMessage("Timeout Error", ex, cmd)}))
            End Try

            If Not MyDataReader Is Nothing Then
                Try
                    While MyDataReader.Read
                        Ctr = Ctr + 1
                        Dim Item As New ListViewItem
                        With Item
                            .Text = CType(Ctr, String)
                            .SubItems.Add(MyDataReader.Item("carton_no").ToString)
                        End With
                        lvwS_Listview.Items.Add(Item)
                    End While
                Catch ex As Exception
                    ' A failure part-way through reading drops the rows already added and leaves
                    ' one error row numbered "1".
                    lvwS_Listview.Items.Clear()
                    lvwS_Listview.Items.Add(New ListViewItem(New String() {"1", ExceptionMessage("Visual Basic error", ex)}))
                End Try

                ' Only a SqlException from Close is ignored; any other exception from Close is not
                ' caught here.
                Try
                    MyDataReader.Close()
                Catch ex As SqlException
                End Try
            End If

        End With

        HideWaitCursor()
        m_TrxEnabled = True
    End Sub

    ''' <summary>
    ''' Works like GetSourcePalletContents but fills lvwD_Listview for the destination pallet and
    ''' leaves m_TrxEnabled unchanged. The client always comes from txtS_Client, so a missing client
    ''' sends the user to the source tab.
    ''' </summary>
    Private Sub GetDestPalletContents()

        If txtS_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_SOURCE Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_Client, False)
            Exit Sub
        End If

        If txtD_PalletNoTo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Destination Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_DESTINATION Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_PalletNoTo, False)
            Exit Sub
        End If

        Dim cmd As New SqlCommand
        Dim MyDataReader As SqlDataReader = Nothing   ' Initialize to Nothing
        TestConnection(cmd)
        ShowWaitCursor()

        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_query_pallet"
            .Parameters.Add(New SqlParameter("@client", CType(txtS_Client.Text, String)))
            .Parameters.Add(New SqlParameter("@pallet_no", CType(txtD_PalletNoTo.Text, String)))
            .Parameters.Add(New SqlParameter("@mode", "DESPATCHED_CARTON_NO"))
            'Execute the query
            lvwD_Listview.Items.Clear()
            Dim Ctr As Integer = 0
            Try
                MyDataReader = .ExecuteReader()
            Catch ex As SqlException
                Ctr = Ctr + 1
                lvwD_Listview.Items.Add(New ListViewItem(New String() {CType(Ctr, String), ExceptionMessage("SQL Exception", ex, cmd)}))
            Catch ex As Exception
                Ctr = Ctr + 1
                lvwD_Listview.Items.Add(New ListViewItem(New String() {CType(Ctr, String), ExceptionMessage("Timeout Error", ex, cmd)}))
            End Try

            If Not MyDataReader Is Nothing Then
                Try
                    While MyDataReader.Read
                        Ctr = Ctr + 1
                        Dim Item As New ListViewItem
                        With Item
                            .Text = CType(Ctr, String)
                            .SubItems.Add(MyDataReader.Item("carton_no").ToString)
                        End With
                        lvwD_Listview.Items.Add(Item)
                    End While
                Catch ex As Exception
                    lvwD_Listview.Items.Clear()
                    lvwD_Listview.Items.Add(New ListViewItem(New String() {"1", ExceptionMessage("Visual Basic error", ex)}))
                End Try

                Try
                    MyDataReader.Close()
                Catch ex As SqlException
                End Try
            End If

        End With

        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' On Enter, the scanned text is processed and must pass the pallet data-identifier check
    ''' before the source pallet loads. On a failed check, focus stays on the box and nothing loads.
    ''' </summary>
    Private Sub txtS_PalletNoFrom_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS_PalletNoFrom.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS_PalletNoFrom)

            ' Compare Data Identifier
            If Not DI_ProcessText(txtS_PalletNoFrom, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) Then
                Sound_Error()
                ErrorMsgBox("""" + txtS_PalletNoFrom.Text + """ must start with Data Identifier """ + _
                            m_ClientInfo.DataIdentifier.DI_PalletNo + """!", Me.Text)
                SetFocusTextbox(txtS_PalletNoFrom, False)
                Exit Sub
            End If

            GetSourcePalletContents()
        End If
    End Sub

#End Region

#Region " Destination Pallet "

    ''' <summary>
    ''' Needs both the client and the source pallet before a destination can be picked. Unlike the
    ''' other checks, this one switches to the source tab without first checking which page is
    ''' showing.
    ''' </summary>
    Private Sub btnD_PalletTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD_PalletTo.Click
        If txtS_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TAB_SOURCE)
            SetFocusTextbox(txtS_Client, False)
            Exit Sub
        End If

        If txtS_PalletNoFrom.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Source Despatch Pallet No must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TAB_SOURCE)
            SetFocusTextbox(txtS_PalletNoFrom, False)
            Exit Sub
        End If

        ' Load the contents of the source pallet
        If m_TrxEnabled = False Then GetSourcePalletContents()

        ' Recorded after the optional source load, so the Activated handler applies only the
        ' destination popup's result.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupPalletsPendingDespatch(Me, txtD_PalletNoTo, txtS_Client.Text, g_UserProfile.Warehouse)
    End Sub

    ''' <summary>
    ''' Needs only a client. The new number comes from SP_RF3_GET_NEW_PALLET_NO with an empty second
    ''' argument. Focus moves to the carton box before the destination loads; if the returned number
    ''' is empty, the check in GetDestPalletContents shows an error and moves focus back to the
    ''' pallet box.
    ''' </summary>
    Private Sub btnD_NewPalletNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD_NewPalletNo.Click
        If txtS_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TAB_SOURCE)
            SetFocusTextbox(txtS_Client, False)
            Exit Sub
        End If

        txtD_PalletNoTo.Text = SP_RF3_GET_NEW_PALLET_NO(txtS_Client.Text, "")
        SetFocusTextbox(txtD_CartonNo, False)

        ' Load the contents of the destination pallet
        GetDestPalletContents()
    End Sub

    ''' <summary>
    ''' Same Enter handling as the source pallet box, but loads the destination pallet.
    ''' </summary>
    Private Sub txtD_PalletNoTo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtD_PalletNoTo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtD_PalletNoTo)

            ' Compare Data Identifier
            If Not DI_ProcessText(txtD_PalletNoTo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) Then
                Sound_Error()
                ErrorMsgBox("""" + txtD_PalletNoTo.Text + """ must start with Data Identifier """ + _
                            m_ClientInfo.DataIdentifier.DI_PalletNo + """!", Me.Text)
                SetFocusTextbox(txtD_PalletNoTo, False)
                Exit Sub
            End If

            GetDestPalletContents()
        End If
    End Sub

#End Region

#Region " Transfer "

    ''' <summary>
    ''' The carton box has no data-identifier check; Enter goes straight to the add routine after
    ''' the text is processed.
    ''' </summary>
    Private Sub txtD_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtD_CartonNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtD_CartonNo)
            TransferCartonAdd()
        End If
    End Sub

    ''' <summary>
    ''' Moves the carton in txtD_CartonNo from the source pallet to the destination pallet. The
    ''' checks run in order (client, source pallet, destination pallet, carton, carton listed in the
    ''' source list), and the first failure shows an error, switches to the relevant tab and focuses
    ''' the field. Only then is the database updated, followed by both lists.
    ''' </summary>
    Private Sub TransferCartonAdd()
        If txtS_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_SOURCE Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_Client, False)
            Exit Sub
        End If

        If txtS_PalletNoFrom.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Source Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_SOURCE Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_PalletNoFrom, False)
            Exit Sub
        End If

        If txtD_PalletNoTo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Destination Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_DESTINATION Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_PalletNoTo, False)
            Exit Sub
        End If

        If txtD_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_DESTINATION Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_CartonNo, False)
            Exit Sub
        End If

        ' See if carton exists.
        If ListviewPosition(lvwS_Listview, txtD_CartonNo.Text) < 0 Then
            Sound_Error()
            ErrorMsgBox("Carton No does not exist in the source despatch pallet " + txtS_PalletNoFrom.Text + ".", Me.Text)
            If m_CurrentTabControlPage <> TAB_DESTINATION Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_CartonNo, False)
            Exit Sub
        End If

        ' Do it
        Dim nRetVal As Integer = TransferCarton(txtS_Client.Text, txtS_PalletNoFrom.Text, txtD_PalletNoTo.Text, txtD_CartonNo.Text)
        ' TransferCarton has already shown its own error with the code and server message, so the
        ' user sees this second message as well.
        If nRetVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Carton " + txtD_CartonNo.Text + " cannot be repacked into pallet " + txtD_PalletNoTo.Text + ".", Me.Text)
            Exit Sub
        End If

        ' Both lists are updated locally instead of being queried again, so the screen shows the
        ' result without another round trip.
        ListviewInsert(lvwD_Listview, txtD_CartonNo.Text)
        ListviewDelete(lvwS_Listview, txtD_CartonNo.Text)

        txtD_CartonNo.Text = ""
        ' Remove is disabled because the carton it would act on has just been cleared from the
        ' box.
        If m_CurrentTabControlPage = TAB_DESTINATION Then
            MenuItem1.Enabled = False
            SetFocusTextbox(txtD_CartonNo, False)
        End If
    End Sub

    ''' <summary>
    ''' Moves a carton back from the destination pallet to the source pallet. It uses the same
    ''' checks as TransferCartonAdd, except that the carton must be listed in lvwD_Listview.
    ''' </summary>
    Private Sub TransferCartonRemove()
        If txtS_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_SOURCE Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_Client, False)
            Exit Sub
        End If

        If txtS_PalletNoFrom.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Source Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_SOURCE Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_PalletNoFrom, False)
            Exit Sub
        End If

        If txtD_PalletNoTo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Destination Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_DESTINATION Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_PalletNoTo, False)
            Exit Sub
        End If

        If txtD_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> TAB_DESTINATION Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_CartonNo, False)
            Exit Sub
        End If

        ' See if carton exists.
        If ListviewPosition(lvwD_Listview, txtD_CartonNo.Text) < 0 Then
            Sound_Error()
            ErrorMsgBox("Carton No does not exist in the despatch pallet " + txtD_PalletNoTo.Text + ".", Me.Text)
            If m_CurrentTabControlPage <> TAB_DESTINATION Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_CartonNo, False)
            Exit Sub
        End If

        ' Do it
        Dim nRetVal As Integer = TransferCarton(txtS_Client.Text, txtD_PalletNoTo.Text, txtS_PalletNoFrom.Text, txtD_CartonNo.Text)
        If nRetVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Carton " + txtD_CartonNo.Text + " cannot be reverted back to pallet " + txtS_PalletNoFrom.Text + ".", Me.Text)
            Exit Sub
        End If

        ListviewInsert(lvwS_Listview, txtD_CartonNo.Text)
        ListviewDelete(lvwD_Listview, txtD_CartonNo.Text)

        txtD_CartonNo.Text = ""
        If m_CurrentTabControlPage = TAB_DESTINATION Then
            MenuItem1.Enabled = False
            SetFocusTextbox(txtD_CartonNo, False)
        End If
    End Sub

    ''' <summary>
    ''' Returns the zero-based index of the first row whose carton subitem equals the given text, or
    ''' -1 when none matches or the list is empty. For rows "A1", "B2", "C3", asking for "B2"
    ''' returns 1.
    ''' </summary>
    Private Function ListviewPosition(ByRef InListview As ListView, ByVal InCartonNo As String) As Integer
        ' Return the position of the listitem whose Carton No equals the purposed value.
        Dim I As Integer = -1
        Dim Item As ListViewItem
        ListviewPosition = -1
        For Each Item In InListview.Items
            I = I + 1
            If Item.SubItems(S_LV_CARTON_NO).Text = InCartonNo Then
                ListviewPosition = I
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Adds the row at the top and numbers it Count + 1. The existing rows are not renumbered, so a
    ''' list showing 1, 2 reads 3, 1, 2 after an insert.
    ''' </summary>
    Private Sub ListviewInsert(ByRef InListview As ListView, ByVal InCartonNo As String)

        ' Insert
        Dim Item As New ListViewItem
        With Item
            .Text = CType(InListview.Items.Count + 1, String)
            .SubItems.Add(InCartonNo)
        End With
        InListview.Items.Insert(0, Item)

    End Sub

    ''' <summary>
    ''' Removes only the first matching row. The loop exits straight after Remove, so enumeration
    ''' does not continue over a collection that has just changed. All remaining rows are then
    ''' renumbered 1 to n in display order, even when nothing matched.
    ''' </summary>
    Private Sub ListviewDelete(ByRef InListview As ListView, ByVal InCartonNo As String)

        Dim Item As ListViewItem

        'Delete listitem when Carton No equals the purposed value.
        For Each Item In InListview.Items
            If Item.SubItems(S_LV_CARTON_NO).Text = InCartonNo Then
                InListview.Items.Remove(Item)
                Exit For
            End If
        Next

        ' Re-calculate SN.
        Dim Ctr As Integer = 0
        For Each Item In InListview.Items
            Ctr = Ctr + 1
            Item.Text = CType(Ctr, String)
        Next

    End Sub

    ''' <summary>
    ''' Runs rf3_despatch_repack_carton and returns its RETURN_VALUE. Local failures return fixed
    ''' negative codes instead: -996 or -997 when execution throws a SqlException or another
    ''' exception, and -999 or -998 when reading the results does. Any negative result is reported
    ''' here with its message.
    ''' </summary>
    Private Function TransferCarton(ByVal InClient As String, ByVal InSourcePalletNo As String, ByVal InDestPalletNo As String, ByVal InCartonNo As String) As Integer
        Dim cmd As New SqlCommand
        Dim MyDataReader As SqlDataReader = Nothing   ' Initialize to Nothing
        Dim sSQLMsg As String = ""
        TestConnection(cmd)
        ShowWaitCursor()

        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_despatch_repack_carton"

            .Parameters.Add(New SqlParameter("@client", CType(InClient, String)))
            .Parameters.Add(New SqlParameter("@operator", CType(g_UserProfile.UserID, String)))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@source_pallet_no", CType(InSourcePalletNo, String)))
            .Parameters.Add(New SqlParameter("@dest_pallet_no", CType(InDestPalletNo, String)))
            .Parameters.Add(New SqlParameter("@carton_no", CType(InCartonNo, String)))
            ' Return value
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            'Execute the query
            Try
                MyDataReader = .ExecuteReader()
            Catch ex As SqlException
                sSQLMsg = ExceptionMessage("SQL Exception", ex, cmd)
                TransferCarton = -996
            Catch ex As Exception
                sSQLMsg = ExceptionMessage("Timeout Error", ex, cmd)
                TransferCarton = -997
            End Try

            If Not MyDataReader Is Nothing Then
                Try
                    ' The reader is closed in Finally before the parameters are read, because
                    ' ADO.NET fills output parameters and the return value only after the reader
                    ' is closed.
                    Try
                        MyDataReader.Read()
                    Finally
                        MyDataReader.Close()
                    End Try

                    ' @sqlmsg supplies the text shown with any negative return code from the
                    ' procedure.
                    sSQLMsg = .Parameters("@sqlmsg").Value.ToString
                    TransferCarton = CType(.Parameters("RETURN_VALUE").Value, Integer)

                Catch ex As SqlException
                    sSQLMsg = ExceptionMessage("SQL Exception", ex, cmd)
                    TransferCarton = -999
                Catch ex As Exception
                    sSQLMsg = ExceptionMessage("Visual Basic error", ex)
                    TransferCarton = -998
                End Try
            End If

        End With

        HideWaitCursor()
        ' For example, a SqlException during execution shows "Error : -996", then a blank line,
        ' then the exception text.
        If TransferCarton < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + TransferCarton.ToString + vbNewLine + vbNewLine + sSQLMsg, Me.Text)
        End If

    End Function

    ''' <summary>
    ''' The Add button does the same as pressing Enter in the carton box.
    ''' </summary>
    Private Sub btnD_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Add.Click
        TransferCartonAdd()
    End Sub

    ''' <summary>
    ''' Copies the selected carton into the carton box and enables Remove. With several rows
    ''' selected, the last one in SelectedIndices ends up in the box.
    ''' </summary>
    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        For Each Idx As Integer In lvwD_Listview.SelectedIndices
            txtD_CartonNo.Text = lvwD_Listview.Items(Idx).SubItems(D_LV_CARTON_NO).Text
            If txtD_CartonNo.Text <> "" Then
                MenuItem1.Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the source tab so a carton can be picked from the source list.
    ''' </summary>
    Private Sub btnD_CartonNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnD_CartonNo.Click
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(TAB_SOURCE)
    End Sub

    ''' <summary>
    ''' Selecting a source row copies its carton number into the carton box, moves to the
    ''' destination tab and focuses the box, ready for Enter or Add. With several rows selected, the
    ''' last one wins.
    ''' </summary>
    Private Sub lvwS_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwS_Listview.SelectedIndexChanged
        For Each Idx As Integer In lvwS_Listview.SelectedIndices
            txtD_CartonNo.Text = lvwS_Listview.Items(Idx).SubItems(S_LV_CARTON_NO).Text
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TAB_DESTINATION)
            SetFocusTextbox(txtD_CartonNo, False)
        Next
    End Sub

#End Region

#Region " SIP "

    ''' <summary>
    ''' Resizes the tab control when the input panel is shown or hidden, except on the WINCE
    ''' platform or when YScaling is 2.5 or more. At a YScaling of 2.0, the height becomes 370 with
    ''' the panel on and 530 with it off.
    ''' </summary>
    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        If g_Platform <> "WINCE" Then
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    TabControl1.Height = CInt(185 * g_DeviceInfo.YScaling)
                Else
                    TabControl1.Height = CInt(265 * g_DeviceInfo.YScaling)
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' BoldOff runs on every key release, not only on Enter.
    ''' </summary>
    Private Sub txtS_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS_Client.KeyUp
        BoldOff(txtS_Client)
        If e.KeyCode = Keys.Enter Then
            ' The client is processed again only when the typed text differs from the client
            ' already loaded or that client does not exist. Pressing Enter on the same valid client
            ' just moves focus on.
            If m_ClientInfo.Client <> txtS_Client.Text Or Not m_ClientInfo.ClientExists Then
                ProcessText2(txtS_Client)
                Process_txtClient_KeyUp_Event(txtS_Client, txtS_PalletNoFrom, m_ClientInfo, Me)
            End If
            ' Focus moves to the pallet box whenever the client box is not empty, whether or not
            ' the client was processed again.
            If txtS_Client.Text <> "" Then SetFocusTextbox(txtS_PalletNoFrom, False)
        End If
    End Sub

End Class
