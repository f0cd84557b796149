' Moves single cartons between two despatch pallets of one client, using a form with a Source page
' and a Destination page. The Source page loads the source pallet's cartons into lvwS_Listview,
' and the Destination page loads the destination pallet into lvwD_Listview, both through the
' rf3_query_pallet procedure. Add checks the scanned carton against the source list, repacks it
' with rf3_despatch_repack_carton and moves its row; Remove runs the same procedure with the two
' pallets swapped. Each lookup button records its own name in m_LastActiveControlName before
' opening a shared popup, and the Activated handler uses that name to apply the selection when the
' form returns. SwitchTabPage keeps the soft menu captions and the current and previous page
' numbers in step with the tab control.
Imports System.Data.SqlClient

Public Class frmDespatchSerial
    ''' <summary>
    ''' Tab indices used by SwitchTabPage and the menu handlers: SwitchTabPage refuses any index
    ''' above TAB_OTHER, and InitTabCaptions blanks the captions of pages after TAB_DESTINATION.
    ''' </summary>
    Private Const TAB_SOURCE As Integer = 1
    Private Const TAB_DESTINATION As Integer = 2
    Private Const TAB_OTHER As Integer = 3
    Private Const TAB_LAST As Integer = 3
    ''' <summary>
    ''' Column positions in both list views: column 0 holds the running number shown as the item
    ''' text, and column 1 holds the carton number, matching the two headers added in InitListView.
    ''' ListviewPosition and ListviewDelete read S_LV_CARTON_NO for either list, which works because
    ''' D_LV_CARTON_NO has the same value.
    ''' </summary>
    Dim S_LV_SN As Integer = 0
    Dim S_LV_CARTON_NO As Integer = 1
    Dim D_LV_SN As Integer = 0
    Dim D_LV_CARTON_NO As Integer = 1
    ''' <summary>
    ''' Page bookkeeping kept by SwitchTabPage: the current page is read back from the tab control
    ''' after every switch, and the previous page is where SwitchTabPage returns when asked for a
    ''' page above TAB_OTHER.
    ''' </summary>
    Dim m_CurrentTabControlPage As Integer = 0
    Dim m_PreviousTabControlPage As Integer = 0
    ''' <summary>
    ''' Client details shared by every client helper on this form; the Source client box and the
    ''' header client box both work against this one object.
    ''' </summary>
    Dim m_ClientInfo As New clsClientInfo
    Dim m_PalletInfo As New clsPalletInfo("")
    ''' <summary>
    ''' False until GetSourcePalletContents has run for the current pallets. ClearAll and Load reset
    ''' it, and btnD_PalletTo_Click loads the source list first while it is False, so Add has a
    ''' source list to check cartons against.
    ''' </summary>
    Dim m_TrxEnabled As Boolean = False
    ''' <summary>
    ''' Name of the button whose popup is open. It is set just before the popup is shown and read by
    ''' the Activated handler, which clears it before acting so a later activation does not apply
    ''' the same selection twice.
    ''' </summary>
    Dim m_LastActiveControlName As String

    ''' <summary>
    ''' Runs each time the form becomes active, including when a popup closes; it does something
    ''' only when m_LastActiveControlName holds a name.
    ''' </summary>
    Private Sub frmDespatchSerial_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnH_Client"
                    m_LastActiveControlName = ""
                    ' When the helper returns True for the header client, the SO and DO boxes are
                    ' emptied and any selected destination row is deselected.
                    If Process_frm_Activated_btnClient(txtH_Client, txtH_SONo, m_ClientInfo, Me) = True Then
                        ClearHeaderPage()
                        ClearDetailPage()
                    End If
                Case "btnS_Client"
                    m_LastActiveControlName = ""
                    ' A True result for the Source client discards both pallets and their lists,
                    ' since they were loaded for the earlier client.
                    If Process_frm_Activated_btnClient(txtS_Client, txtS_PalletNoFrom, m_ClientInfo, Me) = True Then
                        ClearAll()
                    End If
                Case "btnS_PalletFrom"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' The pallet list is reloaded only when the popup returns a different
                        ' number, so reselecting the same pallet keeps the current list. Focus
                        ' goes back to the pallet box either way.
                        If g_frmPopup.SelectedResult <> txtS_PalletNoFrom.Text Then
                            txtS_PalletNoFrom.Text = g_frmPopup.SelectedResult
                            Call GetSourcePalletContents()
                        End If
                    End If
                    g_FocusControl = txtS_PalletNoFrom
                Case "btnD_PalletTo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' Same rule for the destination pallet: only a changed number reloads
                        ' lvwD_Listview through GetDestPalletContents.
                        If g_frmPopup.SelectedResult <> txtD_PalletNoTo.Text Then
                            txtD_PalletNoTo.Text = g_frmPopup.SelectedResult
                            Call GetDestPalletContents()
                        End If
                    End If
                    g_FocusControl = txtD_PalletNoTo
            End Select
            ' Also clears names that have no case above, such as btnH_SONo and btnH_DONo; those
            ' buttons set the name, but this handler does not act on it.
            m_LastActiveControlName = ""
        End If
    End Sub

    Private Sub frmDespatchSerial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtS_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtS_PalletNoFrom.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtD_PalletNoTo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtD_CartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        Call InitListView()
        Call InitTabCaptions()

        ' Menus start with the Source page captions, the same ones SwitchTabPage sets for
        ' TAB_SOURCE.
        MenuItem1.Text = ML_Text("Clear")
        MenuItem2.Text = ML_Text("Get")
        MenuItem1.Enabled = True
        MenuItem2.Enabled = True

        ClearAll()

        Call Process_frm_Load_ClientValidation(txtS_Client, m_ClientInfo)

        ' ClearAll has already set this to False; the assignment repeats it after the client
        ' validation call.
        m_TrxEnabled = False

        ML_InitCaptions(Me)
    End Sub

    Private Sub InitListView()
        ' Both lists get the same two columns, in the order that S_LV_SN and S_LV_CARTON_NO index;
        ' adding or moving a column here shifts those indices.
        With lvwS_Listview
            With .Columns
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Carton No", -1, ""))
            End With
            .FullRowSelect = True
            .View = Windows.Forms.View.Details
        End With

        With lvwD_Listview
            With .Columns
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Carton No", -1, ""))
            End With
            .FullRowSelect = True
            .View = Windows.Forms.View.Details
        End With
    End Sub

    ''' <summary>
    ''' li_count starts at -1 so the first page counts as 0; every page after the Destination page
    ''' loses its caption.
    ''' </summary>
    Private Sub InitTabCaptions()
        Dim li_count As Integer = -1
        Dim td As TabPage

        '-- blank off page captions
        For Each td In TabControl1.TabPages
            li_count = li_count + 1
            ' Example with five pages at indices 0 to 4: only counts 3 and 4 exceed
            ' TAB_DESTINATION, so only those two captions are blanked.
            If li_count > TAB_DESTINATION Then
                td.Text = ""
            End If
        Next
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The page being left is recorded first. Passing False tells SwitchTabPage not to set
        ' SelectedIndex again, so it only updates the menus and m_CurrentTabControlPage and keeps
        ' the previous page just stored.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(TabControl1.SelectedIndex, False)
    End Sub

#Region "Right Soft Menu Button Click"
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        ' A page above TAB_OTHER is refused and the control is set back to the previous page.
        ' Setting SelectedIndex here raises SelectedIndexChanged, which calls back into this
        ' function with that earlier index.
        If InTargetTabPage > TAB_OTHER Then
            TabControl1.SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage
            Exit Function
        End If

        ' Only the Source and Destination pages change the menus; on any other page the captions
        ' and enabled states stay as they were. On Destination, Remove starts disabled, and
        ' lvwD_Listview_SelectedIndexChanged enables it when a row is picked.
        Select Case InTargetTabPage
            Case TAB_SOURCE
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

            Case TAB_DESTINATION
                MenuItem1.Text = ML_Text("Remove")
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = False
                MenuItem2.Enabled = True
        End Select

        ' With the flag True the call comes from code, so the previous page is recorded here.
        ' Setting SelectedIndex then raises SelectedIndexChanged when the index changes, and that
        ' handler reruns the menu update with the flag False. Example: on page 2, SwitchTabPage(1)
        ' stores 2 as previous, the event reruns with 1, and m_CurrentTabControlPage ends at 1.
        If InSetSelectedIndexFlag = True Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If
        ' The current page is read back from the control rather than taken from the argument, so
        ' it holds the page the control actually ended on.
        m_CurrentTabControlPage = TabControl1.SelectedIndex
    End Function

    ''' <summary>
    ''' The Source page clears both pallets; the Destination page removes the carton in the box from the destination
    ''' pallet.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Select Case TabControl1.SelectedIndex
            Case TAB_SOURCE
                Call ClearAll()
                SetFocusTextbox(txtS_PalletNoFrom)

            Case TAB_DESTINATION
                Call TransferCartonRemove()
        End Select
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Get reloads the list that belongs to the visible page; on any other page the button does
        ' nothing.
        Select Case TabControl1.SelectedIndex
            Case TAB_SOURCE
                Call GetSourcePalletContents()

            Case TAB_DESTINATION
                Call GetDestPalletContents()
        End Select
    End Sub
#End Region

#Region "Clear Pallets"
    ''' <summary>
    ''' The client is kept; m_TrxEnabled is reset, so the next Pallet To click reloads the source list.
    ''' </summary>
    Private Sub ClearAll()
        m_TrxEnabled = False
        txtS_PalletNoFrom.Text = ""
        lvwS_Listview.Items.Clear()

        ' The carton box is emptied along with the destination pallet. Add and Remove then stop at
        ' their empty-field checks until new values are entered.
        txtD_PalletNoTo.Text = ""
        txtD_CartonNo.Text = ""
        lvwD_Listview.Items.Clear()
    End Sub
#End Region

#Region "Source Tab - Client Button and Textbox Code"
    Private Sub btnS_Client_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_Client.Click
        ' set text focus into text box so that we can catch activated event when form is loading back
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        ' txtS_PalletNoFrom is passed along with the client box. When the popup closes, the
        ' btnS_Client branch of the Activated handler discards both pallets if the client helper
        ' returns True.
        g_frmPopup.PopupClient(Me, txtS_Client, txtS_PalletNoFrom, g_UserProfile.UserID, "D")
    End Sub

#Region "Source Tab - Pallet Button and Textbox Code"
    Private Sub btnS_PalletFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_PalletFrom.Click
        ' The client is validated before the name is recorded, so a failed check leaves
        ' m_LastActiveControlName empty and the Activated handler does nothing.
        If Process_btn_Click_ClientInfoValidation(txtS_Client, m_ClientInfo, Me) = False Then Exit Sub

        ' set text focus into text box so that we can catch activated event when form is loading back
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        ' Lists pallets pending despatch for the client and the user's warehouse; the choice is
        ' applied in the btnS_PalletFrom branch of the Activated handler.
        g_frmPopup.PopupPalletsPendingDespatch(Me, txtS_PalletNoFrom, txtS_Client.Text, g_UserProfile.Warehouse)
    End Sub

    ''' <summary>
    ''' Fills lvwS_Listview with the cartons of the source pallet, numbering rows from 1. Errors are
    ''' not raised: each appears as an extra numbered row holding the message, and the method still
    ''' marks the source as loaded.
    ''' </summary>
    Private Sub GetSourcePalletContents()
        Dim cmdTemp As New SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader = Nothing
        Dim li_sn As Integer
        Dim lvItem As ListViewItem

        ' These input checks stop before any query and leave the list and m_TrxEnabled unchanged.
        ' Unless m_CurrentTabControlPage is 0, the Source page is brought forward before focus
        ' moves to the empty box.
        If txtS_Client.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 0 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_Client)
            Exit Sub

        ElseIf txtS_PalletNoFrom.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Source Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 0 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_PalletNoFrom)
            Exit Sub
        End If

        Call TestConnection(cmdTemp)
        Call ShowWaitCursor()

        ' The procedure is called in DESPATCHED_CARTON_NO mode, and carton_no is the only column
        ' read from its rows.
        cmdTemp.CommandType = CommandType.StoredProcedure
        cmdTemp.CommandText = "rf3_query_pallet"
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@client", txtS_Client.Text))
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", txtS_PalletNoFrom.Text))
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@mode", "DESPATCHED_CARTON_NO"))

        ' The old list is cleared before execution, so a failed query leaves only the error row.
        lvwS_Listview.Items.Clear()

        li_sn = 0
        ' A failed ExecuteReader adds row 1 with the message and jumps to DONE, skipping the read
        ' and the close because myReader is still Nothing. Exceptions other than SqlException are
        ' labelled as a timeout.
        Try
            myReader = cmdTemp.ExecuteReader()
        Catch Exp As SqlClient.SqlException
            li_sn = li_sn + 1
            lvwS_Listview.Items.Add(New ListViewItem(New String() {CStr(li_sn), ExceptionMessage("SQL Exception", Exp, cmdTemp)}))
            GoTo DONE
        Catch ex As Exception
            li_sn = li_sn + 1
            lvwS_Listview.Items.Add(New ListViewItem(New String() {CStr(li_sn), ExceptionMessage("Timeout Error", ex, cmdTemp)}))
            GoTo DONE
        End Try

        Try
            ' A read error stops the loop, keeps the rows already added and adds a row with the error.
            Do While myReader.Read()
                ' li_sn gives the next row number. For example, with three cartons read, a read
                ' error on the fourth call adds its message as row 4.
                li_sn = li_sn + 1
                lvItem = New ListViewItem
                With lvItem
                    .Text = li_sn
                    .SubItems.Add(myReader.Item("carton_no").ToString)
                End With
                lvwS_Listview.Items.Add(lvItem)
            Loop
        Catch Exp As Exception
            li_sn = li_sn + 1
            lvwS_Listview.Items.Add(New ListViewItem(New String() {CStr(li_sn), ExceptionMessage("Visual Basic error", Exp)}))
        End Try

        ' A SqlException from Close is ignored, so the wait cursor is still hidden below.
        Try
            myReader.Close()
        Catch Exp As SqlClient.SqlException
        End Try

' Also reached after query failures, so m_TrxEnabled becomes True whenever a query was attempted,
' including when the list holds only an error row.
DONE:
        HideWaitCursor()
        m_TrxEnabled = True
    End Sub
#End Region
#End Region

#Region "Destination Tab - Client Button and Textbox Code"
    ''' <summary>
    ''' Loads the destination pallet into lvwD_Listview the same way GetSourcePalletContents loads
    ''' the source, with the same error rows, but leaves m_TrxEnabled alone.
    ''' </summary>
    Private Sub GetDestPalletContents()
        Dim cmdTemp As New SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader = Nothing
        Dim li_sn As Integer
        Dim lvItem As ListViewItem

        ' The client is always taken from the Source page box. A missing client therefore sends
        ' the user to the Source page, while a missing destination pallet goes to the Destination
        ' page.
        If txtS_Client.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 0 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_Client)
            Exit Sub

        ElseIf txtD_PalletNoTo.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Destination Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 1 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_PalletNoTo)
            Exit Sub
        End If

        Call TestConnection(cmdTemp)
        Call ShowWaitCursor()

        cmdTemp.CommandType = CommandType.StoredProcedure
        cmdTemp.CommandText = "rf3_query_pallet"
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@client", txtS_Client.Text))
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", txtD_PalletNoTo.Text))
        cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@mode", "DESPATCHED_CARTON_NO"))

        lvwD_Listview.Items.Clear()

        li_sn = 0
        Try
            myReader = cmdTemp.ExecuteReader()
        Catch Exp As SqlClient.SqlException
            li_sn = li_sn + 1
            lvwD_Listview.Items.Add(New ListViewItem(New String() {CStr(li_sn), ExceptionMessage("SQL Exception", Exp, cmdTemp)}))
            GoTo DONE
        Catch ex As Exception
            li_sn = li_sn + 1
            lvwD_Listview.Items.Add(New ListViewItem(New String() {CStr(li_sn), ExceptionMessage("Timeout Error", ex, cmdTemp)}))
            GoTo DONE
        End Try

        Try
            Do While myReader.Read()
                li_sn = li_sn + 1
                lvItem = New ListViewItem
                With lvItem
                    .Text = li_sn
                    .SubItems.Add(myReader.Item("carton_no").ToString)
                End With
                lvwD_Listview.Items.Add(lvItem)
            Loop
        Catch Exp As Exception
            li_sn = li_sn + 1
            lvwD_Listview.Items.Add(New ListViewItem(New String() {CStr(li_sn), ExceptionMessage("Visual Basic error", Exp)}))
        End Try

        Try
            myReader.Close()
        Catch Exp As SqlClient.SqlException
        End Try

DONE:
        HideWaitCursor()
    End Sub
#End Region

#Region "Destination Tab - Pallet Button and Textbox Code"
    Private Sub txtS_PalletNoFrom_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS_PalletNoFrom.KeyUp
        ' Only Enter acts; every other key returns at once.
        If e.KeyCode <> System.Windows.Forms.Keys.Enter Then
            Exit Sub
        End If

        ProcessText2(txtS_PalletNoFrom)

        ' The text must pass the client's data identifier check for pallet numbers, driven by
        ' m_ClientInfo.DIEnabledFlag, before the list is loaded. On failure the box keeps focus
        ' and nothing is queried.
        If DI_ProcessText(txtS_PalletNoFrom, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
            Call Sound_Error()
            ErrorMsgBox("""" & txtS_PalletNoFrom.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
            SetFocusTextbox(txtS_PalletNoFrom)
            Exit Sub
        End If

        Call GetSourcePalletContents()
    End Sub

    Private Sub btnD_PalletTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_PalletTo.Click
        ' Opening the destination lookup requires a client and a source pallet. These checks
        ' always switch to the Source page, without the page test the loaders use.
        If txtS_Client.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TAB_SOURCE)
            SetFocusTextbox(txtS_Client)
            Exit Sub

        ElseIf txtS_PalletNoFrom.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Source Despatch Pallet No must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TAB_SOURCE)
            SetFocusTextbox(txtS_PalletNoFrom)
            Exit Sub
        End If

        '-- if go to destination tab and didn't click get button on source tab, do it here
        If m_TrxEnabled = False Then
            ' Loading the source list here means Add can check cartons even when Get was never
            ' pressed on the Source page.
            Call GetSourcePalletContents()
        End If

        ' set text focus into text box so that we can catch activated event when form is loading back
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        ' The destination pallet is chosen from the same pending-despatch list as the source; the
        ' btnD_PalletTo branch of the Activated handler applies the choice.
        g_frmPopup.PopupPalletsPendingDespatch(Me, txtD_PalletNoTo, txtS_Client.Text, g_UserProfile.Warehouse)
    End Sub

    Private Sub btnD_NewPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_NewPalletNo.Click
        If txtS_Client.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TAB_SOURCE)
            SetFocusTextbox(txtS_Client)
            Exit Sub
        End If

        ' A new pallet number is requested for the client. If it comes back empty,
        ' GetDestPalletContents reports the missing pallet and moves focus from the carton box to
        ' the pallet box.
        txtD_PalletNoTo.Text = SP_RF3_GET_NEW_PALLET_NO(txtS_Client.Text, "")

        ' Focus goes to the carton box first, so scanning can continue as soon as the list is
        ' loaded.
        SetFocusTextbox(txtD_CartonNo)

        Call GetDestPalletContents()
    End Sub

    Private Sub txtD_PalletNoTo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtD_PalletNoTo.KeyUp
        If e.KeyCode <> System.Windows.Forms.Keys.Enter Then
            Exit Sub
        End If

        ProcessText2(txtD_PalletNoTo)

        If DI_ProcessText(txtD_PalletNoTo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
            Call Sound_Error()
            ErrorMsgBox("""" & txtD_PalletNoTo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
            SetFocusTextbox(txtD_PalletNoTo)
            Exit Sub
        End If

        Call GetDestPalletContents()
    End Sub

    Private Sub txtD_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtD_CartonNo.KeyUp
        If e.KeyCode <> System.Windows.Forms.Keys.Enter Then
            Exit Sub
        End If

        ' Enter in the carton box does the same as Add; carton numbers get no data identifier
        ' check.
        ProcessText2(txtD_CartonNo)

        Call TransferCartonAdd()
    End Sub
#End Region

#Region "Destination Tab - Carton Button and Textbox Code"
    Private Sub TransferCartonAdd()
        Dim li_ret As Integer

        ' The four boxes are checked in the order client, source pallet, destination pallet,
        ' carton. The first empty one stops the move and receives focus.
        If txtS_Client.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 0 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_Client)
            Exit Sub

        ElseIf txtS_PalletNoFrom.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Source Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 0 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_PalletNoFrom)
            Exit Sub

        ElseIf txtD_PalletNoTo.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Destination Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 1 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_PalletNoTo)
            Exit Sub

        ElseIf txtD_CartonNo.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 1 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_CartonNo)
            Exit Sub
        End If

        ' The carton must appear in lvwS_Listview, so the source list has to be loaded first; the
        ' box text is compared with the carton column of each row.
        If ListviewPosition(lvwS_Listview, txtD_CartonNo.Text) < 0 Then
            Call Sound_Error()
            ErrorMsgBox("Carton No does not exist in the source despatch pallet " & txtS_PalletNoFrom.Text & ".", Me.Text)
            If m_CurrentTabControlPage <> 1 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_CartonNo)
            Exit Sub
        End If

        ' TransferCarton shows its own message with the error code when the result is negative. A
        ' failed repack therefore shows that message and then this one, and the lists and the
        ' carton box are left unchanged.
        li_ret = TransferCarton(txtS_Client.Text, txtS_PalletNoFrom.Text, txtD_PalletNoTo.Text, txtD_CartonNo.Text)
        If li_ret < 0 Then
            Call Sound_Error()
            ErrorMsgBox("Carton " & txtD_CartonNo.Text & " cannot be repacked into pallet " & txtD_PalletNoTo.Text & ".", Me.Text)
            Exit Sub
        End If

        ' The lists change only after the database move succeeds: the carton is added at the top
        ' of the destination list and removed from the source list, which renumbers the source
        ' rows.
        ListviewInsert(lvwD_Listview, txtD_CartonNo.Text)
        ListviewDelete(lvwS_Listview, txtD_CartonNo.Text)
        txtD_CartonNo.Text = ""

        ' Remove stays disabled after each move until another destination row is selected.
        If m_CurrentTabControlPage = 1 Then
            MenuItem1.Enabled = False
            SetFocusTextbox(txtD_CartonNo)
        End If

    End Sub

    Private Sub TransferCartonRemove()
        Dim li_ret As Integer

        If txtS_Client.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 0 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_Client)
            Exit Sub

        ElseIf txtS_PalletNoFrom.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Source Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 0 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_SOURCE)
            End If
            SetFocusTextbox(txtS_PalletNoFrom)
            Exit Sub

        ElseIf txtD_PalletNoTo.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Destination Despatch Pallet No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 1 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_PalletNoTo)
            Exit Sub

        ElseIf txtD_CartonNo.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            If m_CurrentTabControlPage <> 1 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_CartonNo)
            Exit Sub
        End If

        ' Reverses an Add, so the carton must already be in lvwD_Listview rather than in the
        ' source list.
        If ListviewPosition(lvwD_Listview, txtD_CartonNo.Text) < 0 Then
            Call Sound_Error()
            ErrorMsgBox("Carton No does not exist in the despatch pallet " & txtD_PalletNoTo.Text & ".", Me.Text)
            If m_CurrentTabControlPage <> 1 Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                SwitchTabPage(TAB_DESTINATION)
            End If
            SetFocusTextbox(txtD_CartonNo)
            Exit Sub
        End If

        ' Same procedure as Add, with the destination pallet passed as source and the source
        ' pallet as destination. On success the row moves back to the top of lvwS_Listview.
        li_ret = TransferCarton(txtS_Client.Text, txtD_PalletNoTo.Text, txtS_PalletNoFrom.Text, txtD_CartonNo.Text)
        If li_ret < 0 Then
            Call Sound_Error()
            ErrorMsgBox("Carton " & txtD_CartonNo.Text & " cannot be reverted back to pallet " & txtS_PalletNoFrom.Text & ".", Me.Text)
            Exit Sub
        End If

        ListviewInsert(lvwS_Listview, txtD_CartonNo.Text)
        ListviewDelete(lvwD_Listview, txtD_CartonNo.Text)
        txtD_CartonNo.Text = ""

        If m_CurrentTabControlPage = 1 Then
            MenuItem1.Enabled = False
            SetFocusTextbox(txtD_CartonNo)
        End If

    End Sub


#End Region

#Region "Listview Housekeeping Methods"
    ''' <summary>
    ''' Returns the zero-based position of the first row whose carton column equals InCartonNo, or
    ''' -1 when there is none, including for an empty list. Example: rows holding A, B, C and a
    ''' search for C give 2.
    ''' </summary>
    Private Function ListviewPosition(ByRef InListview As Windows.Forms.ListView, ByVal InCartonNo As String) As Integer
        Dim li_sn As Integer = -1
        Dim lvitem As ListViewItem
        ListviewPosition = -1

        For Each lvitem In InListview.Items
            li_sn = li_sn + 1
            If lvitem.SubItems.Item(S_LV_CARTON_NO).Text = InCartonNo Then
                ListviewPosition = li_sn
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' The new row goes to the top and is numbered one more than the row count before the insert;
    ''' the other rows keep their numbers. Example: rows numbered 1, 2, 3 become 4, 1, 2, 3 from top
    ''' to bottom.
    ''' </summary>
    Private Sub ListviewInsert(ByRef InListview As Windows.Forms.ListView, ByVal InCartonNo As String)
        Dim lvItem As New ListViewItem
        With lvItem
            .Text = InListview.Items.Count + 1
            .SubItems.Add(InCartonNo)
        End With
        InListview.Items.Insert(0, lvItem)
    End Sub

    Private Sub ListviewDelete(ByRef InListview As Windows.Forms.ListView, ByVal InCartonNo As String)
        Dim lvitem As ListViewItem
        Dim li_sn As Integer

        For Each lvitem In InListview.Items
            ' Only the first matching row is removed, and the loop exits at once because the Items
            ' collection has just changed under the For Each.
            If lvitem.SubItems.Item(S_LV_CARTON_NO).Text = InCartonNo Then
                InListview.Items.Remove(lvitem)
                Exit For
            End If
        Next

        'renumber sn field
        li_sn = 0
        ' Every row is renumbered from 1 down the list, even when nothing was removed. Example:
        ' after an insert the list reads 4, 1, 2, 3; deleting the row numbered 1 leaves 4, 2, 3,
        ' which is renumbered to 1, 2, 3.
        For Each lvitem In InListview.Items
            li_sn = li_sn + 1
            lvitem.Text = li_sn
        Next

    End Sub
#End Region

#Region "Carton Transfer"
    Private Function TransferCarton(ByVal InClient As String, ByVal InSourcePalletNo As String, ByVal InDestPalletNo As String, ByVal InCartonNo As String) As Integer
        Dim cmdToExecute As New SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader = Nothing

        Dim custom_exception_msg As String = ""

        Call TestConnection(cmdToExecute)

        Call ShowWaitCursor()

        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.CommandText = "rf3_despatch_repack_carton"

        '-- mandatory parameters
        cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@client", InClient))
        cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        ' @sqlstatus and @sqlmsg are output parameters sized 50 and 255; @sqlmsg supplies the text
        ' shown when the procedure itself returns a negative value.
        cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmdToExecute.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmdToExecute.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        '-- form input parameters
        cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@source_pallet_no", InSourcePalletNo))
        cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@dest_pallet_no", InDestPalletNo))
        cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@carton_no", InCartonNo))

        ' Carries the procedure's RETURN value, which becomes this function's result when no
        ' exception occurs.
        cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdToExecute.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            myReader = cmdToExecute.ExecuteReader()
        Catch Exp As SqlClient.SqlException
            custom_exception_msg = ExceptionMessage("SQL Exception", Exp, cmdToExecute)
            TransferCarton = -996
            GoTo CLOSE_CONNECTION
        Catch ex As Exception
            custom_exception_msg = ExceptionMessage("Timeout Error", ex, cmdToExecute)
            TransferCarton = -997
            GoTo CLOSE_CONNECTION
        End Try

        ' Output and return parameters are filled only after the reader is closed, so Close must
        ' come before @sqlmsg and RETURN_VALUE are read. A null return value fails CInt and is
        ' reported as -998.
        Try
            myReader.Read()
            myReader.Close()

            custom_exception_msg = cmdToExecute.Parameters("@sqlmsg").Value.ToString

            TransferCarton = CInt(cmdToExecute.Parameters("RETURN_VALUE").Value)
        Catch Exp As SqlClient.SqlException
            custom_exception_msg = ExceptionMessage("SQL Exception", Exp, cmdToExecute)
            TransferCarton = -999
        Catch Exp As Exception
            custom_exception_msg = ExceptionMessage("Visual Basic error", Exp)
            TransferCarton = -998
        End Try

CLOSE_CONNECTION:
        ' Closes the reader if Read threw before Close ran. After an execute failure, myReader is
        ' still Nothing and this step is skipped.
        If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then myReader.Close()
        Call HideWaitCursor()

        If TransferCarton < 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Error : " & TransferCarton.ToString & vbCrLf & vbCrLf & custom_exception_msg, Me.Text)
        End If

    End Function
#End Region

    Private Sub btnD_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Add.Click
        ' The Add button takes the same path as Enter in the carton box.
        Call TransferCartonAdd()
    End Sub

    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        Dim ind As Integer

        ' Copies the selected destination carton into the carton box and enables Remove; with
        ' several rows selected, the last one ends up in the box. A change to no selection runs no
        ' iterations and leaves both unchanged.
        For Each ind In lvwD_Listview.SelectedIndices
            txtD_CartonNo.Text = lvwD_Listview.Items(ind).SubItems(D_LV_CARTON_NO).Text
            If txtD_CartonNo.Text <> "" Then
                MenuItem1.Enabled = True
            End If
        Next
    End Sub

    Private Sub btnD_CartonNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_CartonNo.Click
        ' Goes back to the Source page, where picking a row in lvwS_Listview fills the carton box
        ' and returns to the Destination page.
        m_PreviousTabControlPage = m_CurrentTabControlPage
        SwitchTabPage(TAB_SOURCE)
    End Sub

    Private Sub lvwS_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwS_Listview.SelectedIndexChanged
        Dim ind As Integer

        ' Picking a source row only fills the carton box and moves to the Destination page; the move itself
        ' waits for Add or Enter. With several rows selected the last one wins.
        For Each ind In lvwS_Listview.SelectedIndices
            txtD_CartonNo.Text = lvwS_Listview.Items(ind).SubItems(S_LV_CARTON_NO).Text
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(TAB_DESTINATION)
            SetFocusTextbox(txtD_CartonNo)
        Next
    End Sub

#Region "SIP Adjust"

    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        ' On platforms other than WINCE with YScaling under 2.5, the tab control is shorter while
        ' SIP.Enabled is true. Example: a YScaling of 2 gives a height of 370 with SIP enabled and
        ' 530 without; a scaling of 2.5 or more leaves the height alone.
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

    Private Sub txtS_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS_Client.KeyUp
        ' BoldOff runs on every key, before the Enter test.
        BoldOff(txtS_Client)
        If e.KeyCode <> System.Windows.Forms.Keys.Enter Then
            Exit Sub
        End If

        ' Client is reloaded only when the text differs from the one already loaded or that one
        ' does not exist, so pressing Enter again on a valid client keeps the pallet state.
        If m_ClientInfo.Client <> txtS_Client.Text Or Not m_ClientInfo.ClientExists Then
            ProcessText2(txtS_Client)
            Process_txtClient_KeyUp_Event(txtS_Client, txtS_PalletNoFrom, m_ClientInfo, Me)
        End If

        ' Focus moves to the source pallet box whenever the client box is not empty, whether or
        ' not the client was reloaded.
        If txtS_Client.Text <> "" Then
            SetFocusTextbox(txtS_PalletNoFrom)
        End If
    End Sub


    Private Sub btnH_Client_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Client.Click
        ' set text focus into text box so that we can catch activated event when form is loading back
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        ' The header lookup passes txtH_DONo as the second box. On return, the btnH_Client branch
        ' of the Activated handler empties the SO and DO boxes when the client helper returns
        ' True.
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_DONo, g_UserProfile.UserID, "D")
    End Sub


    Private Sub ClearHeaderPage()
        txtH_SONo.Text = ""
        txtH_DONo.Text = ""
    End Sub

    Private Sub ClearDetailPage()
        ' Only the first selected destination row is deselected; the carton box keeps its text.
        If lvwD_Listview.SelectedIndices.Count > 0 Then
            lvwD_Listview.Items(lvwD_Listview.SelectedIndices(0)).Selected = False
        End If
    End Sub

    Private Sub btnH_SONo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_SONo.Click
        ' The header client is validated before the name is recorded. The open-SO popup writes its
        ' choice into txtH_SONo, and since the Activated handler has no branch for this button, it
        ' only clears the name.
        If Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, Me) = False Then Exit Sub


        ' set text focus into text box so that we can catch activated event when form is loading back
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name

        g_frmPopup.PopupOpenSOs(Me, txtH_SONo, txtH_Client.Text, "", False, False)

    End Sub

    Private Sub btnH_DONo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_DONo.Click
        If Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, Me) = False Then Exit Sub


        ' set text focus into text box so that we can catch activated event when form is loading back
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name

    End Sub
End Class
